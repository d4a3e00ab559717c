Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class Messages
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Messages", GetType(Messages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Active log dont exists.
        '''</summary>
        Friend Shared ReadOnly Property ActiveLogDontExists() As String
            Get
                Return ResourceManager.GetString("ActiveLogDontExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Adjust meters.
        '''</summary>
        Friend Shared ReadOnly Property AdjustMeters() As String
            Get
                Return ResourceManager.GetString("AdjustMeters", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac altitude.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacAltitude() As String
            Get
                Return ResourceManager.GetString("AlmanacAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac coordinates.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacCoordinates() As String
            Get
                Return ResourceManager.GetString("AlmanacCoordinates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac DEM not found.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacDemNotFound() As String
            Get
                Return ResourceManager.GetString("AlmanacDemNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac first quarter.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacFirstQuarter() As String
            Get
                Return ResourceManager.GetString("AlmanacFirstQuarter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac full moon.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacFullMoon() As String
            Get
                Return ResourceManager.GetString("AlmanacFullMoon", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac hours sunlight.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacHoursSunlight() As String
            Get
                Return ResourceManager.GetString("AlmanacHoursSunlight", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac last quarter.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacLastQuarter() As String
            Get
                Return ResourceManager.GetString("AlmanacLastQuarter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoon() As String
            Get
                Return ResourceManager.GetString("AlmanacMoon", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon altitude.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonAltitude() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon azimuth.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonAzimuth() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonAzimuth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon illumination.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonIllumination() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonIllumination", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon phase.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonPhase() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonPhase", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moon phase angle.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonPhaseAngle() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonPhaseAngle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moonrise.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonrise() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonrise", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac moonset.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacMoonset() As String
            Get
                Return ResourceManager.GetString("AlmanacMoonset", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac new moon.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacNewMoon() As String
            Get
                Return ResourceManager.GetString("AlmanacNewMoon", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac position.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacPosition() As String
            Get
                Return ResourceManager.GetString("AlmanacPosition", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac sun.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacSun() As String
            Get
                Return ResourceManager.GetString("AlmanacSun", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac sun altitude.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacSunAltitude() As String
            Get
                Return ResourceManager.GetString("AlmanacSunAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac sun azimuth.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacSunAzimuth() As String
            Get
                Return ResourceManager.GetString("AlmanacSunAzimuth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac sunrise.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacSunrise() As String
            Get
                Return ResourceManager.GetString("AlmanacSunrise", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac sunset.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacSunset() As String
            Get
                Return ResourceManager.GetString("AlmanacSunset", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac utc date time.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacUtcDateTime() As String
            Get
                Return ResourceManager.GetString("AlmanacUtcDateTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac waning crescent.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacWaningCrescent() As String
            Get
                Return ResourceManager.GetString("AlmanacWaningCrescent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac waning gibbous.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacWaningGibbous() As String
            Get
                Return ResourceManager.GetString("AlmanacWaningGibbous", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac waxing crescent.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacWaxingCrescent() As String
            Get
                Return ResourceManager.GetString("AlmanacWaxingCrescent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Almanac waxing gibbous.
        '''</summary>
        Friend Shared ReadOnly Property AlmanacWaxingGibbous() As String
            Get
                Return ResourceManager.GetString("AlmanacWaxingGibbous", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude minimum maximum: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property AltitudeMinMax() As String
            Get
                Return ResourceManager.GetString("AltitudeMinMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude not all specified.
        '''</summary>
        Friend Shared ReadOnly Property AltitudeNotAllSpecified() As String
            Get
                Return ResourceManager.GetString("AltitudeNotAllSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude smoothing: {0}.
        '''</summary>
        Friend Shared ReadOnly Property AltitudeSmoothing() As String
            Get
                Return ResourceManager.GetString("AltitudeSmoothing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitudes times track.
        '''</summary>
        Friend Shared ReadOnly Property AltitudesTimesTrack() As String
            Get
                Return ResourceManager.GetString("AltitudesTimesTrack", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Api key duplicated.
        '''</summary>
        Friend Shared ReadOnly Property ApiKeyDuplicated() As String
            Get
                Return ResourceManager.GetString("ApiKeyDuplicated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Auto info off.
        '''</summary>
        Friend Shared ReadOnly Property AutoInfoOff() As String
            Get
                Return ResourceManager.GetString("AutoInfoOff", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Auto info on.
        '''</summary>
        Friend Shared ReadOnly Property AutoInfoOn() As String
            Get
                Return ResourceManager.GetString("AutoInfoOn", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Autonomous PSM.
        '''</summary>
        Friend Shared ReadOnly Property AutonomousPSM() As String
            Get
                Return ResourceManager.GetString("AutonomousPSM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Available.
        '''</summary>
        Friend Shared ReadOnly Property Available() As String
            Get
                Return ResourceManager.GetString("Available", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Begin track.
        '''</summary>
        Friend Shared ReadOnly Property BeginTrack() As String
            Get
                Return ResourceManager.GetString("BeginTrack", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Begin track seg.
        '''</summary>
        Friend Shared ReadOnly Property BeginTrackSeg() As String
            Get
                Return ResourceManager.GetString("BeginTrackSeg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Browser not found.
        '''</summary>
        Friend Shared ReadOnly Property BrowserNotFound() As String
            Get
                Return ResourceManager.GetString("BrowserNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Center.
        '''</summary>
        Friend Shared ReadOnly Property BtnCenter() As String
            Get
                Return ResourceManager.GetString("BtnCenter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Restore.
        '''</summary>
        Friend Shared ReadOnly Property BtnRestore() As String
            Get
                Return ResourceManager.GetString("BtnRestore", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cancel downloading.
        '''</summary>
        Friend Shared ReadOnly Property CancelDownloading() As String
            Get
                Return ResourceManager.GetString("CancelDownloading", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot add to itself.
        '''</summary>
        Friend Shared ReadOnly Property CannotAddToItself() As String
            Get
                Return ResourceManager.GetString("CannotAddToItself", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open compe gps file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenCompeGpsFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenCompeGpsFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open ECW map: {0}.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenEcwMap() As String
            Get
                Return ResourceManager.GetString("CannotOpenEcwMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open gps tuner file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenGpsTunerFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenGpsTunerFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open GPX file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenGpxFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenGpxFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open img file: {0}.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenImgFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenImgFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open JNX file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenJnxFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenJnxFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open KML file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenKmlFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenKmlFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open OziExplorer file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenOziFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenOziFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open photo file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenPhotoFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenPhotoFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open project file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenProjectFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenProjectFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open track maker file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenTrackMakerFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenTrackMakerFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open world file.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenWorldFile() As String
            Get
                Return ResourceManager.GetString("CannotOpenWorldFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot open world file map: {0}.
        '''</summary>
        Friend Shared ReadOnly Property CannotOpenWorldFileMap() As String
            Get
                Return ResourceManager.GetString("CannotOpenWorldFileMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot send email: {0}.
        '''</summary>
        Friend Shared ReadOnly Property CannotSendEmail() As String
            Get
                Return ResourceManager.GetString("CannotSendEmail", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Capabilities.
        '''</summary>
        Friend Shared ReadOnly Property Capabilities() As String
            Get
                Return ResourceManager.GetString("Capabilities", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Check new version.
        '''</summary>
        Friend Shared ReadOnly Property CheckNewVersion() As String
            Get
                Return ResourceManager.GetString("CheckNewVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Choose map.
        '''</summary>
        Friend Shared ReadOnly Property ChooseMap() As String
            Get
                Return ResourceManager.GetString("ChooseMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cluster photos.
        '''</summary>
        Friend Shared ReadOnly Property ClusterPhotos() As String
            Get
                Return ResourceManager.GetString("ClusterPhotos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cluster waypoints.
        '''</summary>
        Friend Shared ReadOnly Property ClusterWaypoints() As String
            Get
                Return ResourceManager.GetString("ClusterWaypoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Combo user data.
        '''</summary>
        Friend Shared ReadOnly Property ComboUserData() As String
            Get
                Return ResourceManager.GetString("ComboUserData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Compass course.
        '''</summary>
        Friend Shared ReadOnly Property CompassCourse() As String
            Get
                Return ResourceManager.GetString("CompassCourse", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Compass heading m.
        '''</summary>
        Friend Shared ReadOnly Property CompassHeadingM() As String
            Get
                Return ResourceManager.GetString("CompassHeadingM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Compass heading t.
        '''</summary>
        Friend Shared ReadOnly Property CompassHeadingT() As String
            Get
                Return ResourceManager.GetString("CompassHeadingT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Completed with warnings.
        '''</summary>
        Friend Shared ReadOnly Property CompletedWithWarnings() As String
            Get
                Return ResourceManager.GetString("CompletedWithWarnings", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Confirm delete tile cache.
        '''</summary>
        Friend Shared ReadOnly Property ConfirmDeleteTileCache() As String
            Get
                Return ResourceManager.GetString("ConfirmDeleteTileCache", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connection error.
        '''</summary>
        Friend Shared ReadOnly Property ConnectionError() As String
            Get
                Return ResourceManager.GetString("ConnectionError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Context loc info.
        '''</summary>
        Friend Shared ReadOnly Property ContextLocInfo() As String
            Get
                Return ResourceManager.GetString("ContextLocInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Continue load.
        '''</summary>
        Friend Shared ReadOnly Property ContinueLoad() As String
            Get
                Return ResourceManager.GetString("ContinueLoad", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Convert OK.
        '''</summary>
        Friend Shared ReadOnly Property ConvertOk() As String
            Get
                Return ResourceManager.GetString("ConvertOk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Coordinates.
        '''</summary>
        Friend Shared ReadOnly Property Coordinates() As String
            Get
                Return ResourceManager.GetString("Coordinates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Data modified continue.
        '''</summary>
        Friend Shared ReadOnly Property DataModifiedContinue() As String
            Get
                Return ResourceManager.GetString("DataModifiedContinue", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Date time not valid.
        '''</summary>
        Friend Shared ReadOnly Property DateTimeNotValid() As String
            Get
                Return ResourceManager.GetString("DateTimeNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datum area.
        '''</summary>
        Friend Shared ReadOnly Property DatumArea() As String
            Get
                Return ResourceManager.GetString("DatumArea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datum EPSG.
        '''</summary>
        Friend Shared ReadOnly Property DatumEPSG() As String
            Get
                Return ResourceManager.GetString("DatumEPSG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datum ellipsoid.
        '''</summary>
        Friend Shared ReadOnly Property DatumEllipsoid() As String
            Get
                Return ResourceManager.GetString("DatumEllipsoid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datum name.
        '''</summary>
        Friend Shared ReadOnly Property DatumName() As String
            Get
                Return ResourceManager.GetString("DatumName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datum not supported: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DatumNotSupp() As String
            Get
                Return ResourceManager.GetString("DatumNotSupp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Decompressing.
        '''</summary>
        Friend Shared ReadOnly Property Decompressing() As String
            Get
                Return ResourceManager.GetString("Decompressing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to DEM already available.
        '''</summary>
        Friend Shared ReadOnly Property DemAlreadyAvailable() As String
            Get
                Return ResourceManager.GetString("DemAlreadyAvailable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to DEM not all available: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DemNotAllAvailable() As String
            Get
                Return ResourceManager.GetString("DemNotAllAvailable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to DEM not available.
        '''</summary>
        Friend Shared ReadOnly Property DemNotAvailable() As String
            Get
                Return ResourceManager.GetString("DemNotAvailable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Densify track too many points: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DensifyTrackTooManyPoints() As String
            Get
                Return ResourceManager.GetString("DensifyTrackTooManyPoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Bearing.
        '''</summary>
        Friend Shared ReadOnly Property DescBearing() As String
            Get
                Return ResourceManager.GetString("DescBearing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Circles.
        '''</summary>
        Friend Shared ReadOnly Property DescCircles() As String
            Get
                Return ResourceManager.GetString("DescCircles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map comments.
        '''</summary>
        Friend Shared ReadOnly Property DescCom() As String
            Get
                Return ResourceManager.GetString("DescCom", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Course.
        '''</summary>
        Friend Shared ReadOnly Property DescCourse() As String
            Get
                Return ResourceManager.GetString("DescCourse", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to DEM.
        '''</summary>
        Friend Shared ReadOnly Property DescDem() As String
            Get
                Return ResourceManager.GetString("DescDem", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Folder.
        '''</summary>
        Friend Shared ReadOnly Property DescDir() As String
            Get
                Return ResourceManager.GetString("DescDir", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dist.
        '''</summary>
        Friend Shared ReadOnly Property DescDist() As String
            Get
                Return ResourceManager.GetString("DescDist", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to East.
        '''</summary>
        Friend Shared ReadOnly Property DescEast() As String
            Get
                Return ResourceManager.GetString("DescEast", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Elevation.
        '''</summary>
        Friend Shared ReadOnly Property DescEle() As String
            Get
                Return ResourceManager.GetString("DescEle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated effort.
        '''</summary>
        Friend Shared ReadOnly Property DescEstEffort() As String
            Get
                Return ResourceManager.GetString("DescEstEffort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated sun exposure.
        '''</summary>
        Friend Shared ReadOnly Property DescEstSunExposure() As String
            Get
                Return ResourceManager.GetString("DescEstSunExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated temperature.
        '''</summary>
        Friend Shared ReadOnly Property DescEstTemperature() As String
            Get
                Return ResourceManager.GetString("DescEstTemperature", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to GCP error.
        '''</summary>
        Friend Shared ReadOnly Property DescGCPError() As String
            Get
                Return ResourceManager.GetString("DescGCPError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo ref.
        '''</summary>
        Friend Shared ReadOnly Property DescGeoRef() As String
            Get
                Return ResourceManager.GetString("DescGeoRef", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to GPX.
        '''</summary>
        Friend Shared ReadOnly Property DescGpx() As String
            Get
                Return ResourceManager.GetString("DescGpx", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Heading m.
        '''</summary>
        Friend Shared ReadOnly Property DescHeadingM() As String
            Get
                Return ResourceManager.GetString("DescHeadingM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Heading t.
        '''</summary>
        Friend Shared ReadOnly Property DescHeadingT() As String
            Get
                Return ResourceManager.GetString("DescHeadingT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map icons.
        '''</summary>
        Friend Shared ReadOnly Property DescIco() As String
            Get
                Return ResourceManager.GetString("DescIco", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Inst vel.
        '''</summary>
        Friend Shared ReadOnly Property DescInstVel() As String
            Get
                Return ResourceManager.GetString("DescInstVel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Latitude.
        '''</summary>
        Friend Shared ReadOnly Property DescLat() As String
            Get
                Return ResourceManager.GetString("DescLat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Link.
        '''</summary>
        Friend Shared ReadOnly Property DescLink() As String
            Get
                Return ResourceManager.GetString("DescLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Longitude.
        '''</summary>
        Friend Shared ReadOnly Property DescLon() As String
            Get
                Return ResourceManager.GetString("DescLon", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to M point.
        '''</summary>
        Friend Shared ReadOnly Property DescMPoint() As String
            Get
                Return ResourceManager.GetString("DescMPoint", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map.
        '''</summary>
        Friend Shared ReadOnly Property DescMap() As String
            Get
                Return ResourceManager.GetString("DescMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to North.
        '''</summary>
        Friend Shared ReadOnly Property DescNorth() As String
            Get
                Return ResourceManager.GetString("DescNorth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number of route.
        '''</summary>
        Friend Shared ReadOnly Property DescNumOfRte() As String
            Get
                Return ResourceManager.GetString("DescNumOfRte", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number of track.
        '''</summary>
        Friend Shared ReadOnly Property DescNumOfTrk() As String
            Get
                Return ResourceManager.GetString("DescNumOfTrk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number of waypoint.
        '''</summary>
        Friend Shared ReadOnly Property DescNumOfWpt() As String
            Get
                Return ResourceManager.GetString("DescNumOfWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number photo.
        '''</summary>
        Friend Shared ReadOnly Property DescNumPho() As String
            Get
                Return ResourceManager.GetString("DescNumPho", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number selected photo.
        '''</summary>
        Friend Shared ReadOnly Property DescNumSelPho() As String
            Get
                Return ResourceManager.GetString("DescNumSelPho", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number selected waypoint.
        '''</summary>
        Friend Shared ReadOnly Property DescNumSelWpt() As String
            Get
                Return ResourceManager.GetString("DescNumSelWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Number waypoint.
        '''</summary>
        Friend Shared ReadOnly Property DescNumWpt() As String
            Get
                Return ResourceManager.GetString("DescNumWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Part.
        '''</summary>
        Friend Shared ReadOnly Property DescPart() As String
            Get
                Return ResourceManager.GetString("DescPart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Parts.
        '''</summary>
        Friend Shared ReadOnly Property DescParts() As String
            Get
                Return ResourceManager.GetString("DescParts", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Photo.
        '''</summary>
        Friend Shared ReadOnly Property DescPho() As String
            Get
                Return ResourceManager.GetString("DescPho", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Photo folder.
        '''</summary>
        Friend Shared ReadOnly Property DescPhoDir() As String
            Get
                Return ResourceManager.GetString("DescPhoDir", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pies.
        '''</summary>
        Friend Shared ReadOnly Property DescPie() As String
            Get
                Return ResourceManager.GetString("DescPie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Pixel.
        '''</summary>
        Friend Shared ReadOnly Property DescPixel() As String
            Get
                Return ResourceManager.GetString("DescPixel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Point.
        '''</summary>
        Friend Shared ReadOnly Property DescPoint() As String
            Get
                Return ResourceManager.GetString("DescPoint", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Polygon.
        '''</summary>
        Friend Shared ReadOnly Property DescPolygon() As String
            Get
                Return ResourceManager.GetString("DescPolygon", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Polyline.
        '''</summary>
        Friend Shared ReadOnly Property DescPolyline() As String
            Get
                Return ResourceManager.GetString("DescPolyline", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Radius.
        '''</summary>
        Friend Shared ReadOnly Property DescRadius() As String
            Get
                Return ResourceManager.GetString("DescRadius", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Routing end.
        '''</summary>
        Friend Shared ReadOnly Property DescRoutingEnd() As String
            Get
                Return ResourceManager.GetString("DescRoutingEnd", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Routing inter: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DescRoutingInter() As String
            Get
                Return ResourceManager.GetString("DescRoutingInter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Routing start.
        '''</summary>
        Friend Shared ReadOnly Property DescRoutingStart() As String
            Get
                Return ResourceManager.GetString("DescRoutingStart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Route.
        '''</summary>
        Friend Shared ReadOnly Property DescRte() As String
            Get
                Return ResourceManager.GetString("DescRte", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Route waypoint.
        '''</summary>
        Friend Shared ReadOnly Property DescRteWpt() As String
            Get
                Return ResourceManager.GetString("DescRteWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slope perc.
        '''</summary>
        Friend Shared ReadOnly Property DescSlopePerc() As String
            Get
                Return ResourceManager.GetString("DescSlopePerc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Start angle.
        '''</summary>
        Friend Shared ReadOnly Property DescStartAngle() As String
            Get
                Return ResourceManager.GetString("DescStartAngle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Toponym.
        '''</summary>
        Friend Shared ReadOnly Property DescTop() As String
            Get
                Return ResourceManager.GetString("DescTop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Total angle.
        '''</summary>
        Friend Shared ReadOnly Property DescTotAngle() As String
            Get
                Return ResourceManager.GetString("DescTotAngle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track.
        '''</summary>
        Friend Shared ReadOnly Property DescTrk() As String
            Get
                Return ResourceManager.GetString("DescTrk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track points.
        '''</summary>
        Friend Shared ReadOnly Property DescTrkPnt() As String
            Get
                Return ResourceManager.GetString("DescTrkPnt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track seg.
        '''</summary>
        Friend Shared ReadOnly Property DescTrkSeg() As String
            Get
                Return ResourceManager.GetString("DescTrkSeg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to UTM east.
        '''</summary>
        Friend Shared ReadOnly Property DescUTMEast() As String
            Get
                Return ResourceManager.GetString("DescUTMEast", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to UTM north.
        '''</summary>
        Friend Shared ReadOnly Property DescUTMNorth() As String
            Get
                Return ResourceManager.GetString("DescUTMNorth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to UTM zone.
        '''</summary>
        Friend Shared ReadOnly Property DescUTMZone() As String
            Get
                Return ResourceManager.GetString("DescUTMZone", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint.
        '''</summary>
        Friend Shared ReadOnly Property DescWpt() As String
            Get
                Return ResourceManager.GetString("DescWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint number.
        '''</summary>
        Friend Shared ReadOnly Property DescWptNum() As String
            Get
                Return ResourceManager.GetString("DescWptNum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Differential PSM.
        '''</summary>
        Friend Shared ReadOnly Property DifferentialPSM() As String
            Get
                Return ResourceManager.GetString("DifferentialPSM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Folder exists.
        '''</summary>
        Friend Shared ReadOnly Property DirExists() As String
            Get
                Return ResourceManager.GetString("DirExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Folder no exists: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DirNoExists() As String
            Get
                Return ResourceManager.GetString("DirNoExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Folder not valid: {0}.
        '''</summary>
        Friend Shared ReadOnly Property DirNotValid() As String
            Get
                Return ResourceManager.GetString("DirNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Downloading.
        '''</summary>
        Friend Shared ReadOnly Property Downloading() As String
            Get
                Return ResourceManager.GetString("Downloading", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error coordinate.
        '''</summary>
        Friend Shared ReadOnly Property ErrCoordinate() As String
            Get
                Return ResourceManager.GetString("ErrCoordinate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error DB sqlite extension.
        '''</summary>
        Friend Shared ReadOnly Property ErrDBSqliteExt() As String
            Get
                Return ResourceManager.GetString("ErrDBSqliteExt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error DB sqlite no tiles.
        '''</summary>
        Friend Shared ReadOnly Property ErrDBSqliteNoTiles() As String
            Get
                Return ResourceManager.GetString("ErrDBSqliteNoTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error DB sqlite open.
        '''</summary>
        Friend Shared ReadOnly Property ErrDBSqliteOpen() As String
            Get
                Return ResourceManager.GetString("ErrDBSqliteOpen", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error DB sqlite table.
        '''</summary>
        Friend Shared ReadOnly Property ErrDBSqliteTable() As String
            Get
                Return ResourceManager.GetString("ErrDBSqliteTable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error DB sqlite too much tiles.
        '''</summary>
        Friend Shared ReadOnly Property ErrDBSqliteTooMuchTiles() As String
            Get
                Return ResourceManager.GetString("ErrDBSqliteTooMuchTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error grid geo.
        '''</summary>
        Friend Shared ReadOnly Property ErrGridGeo() As String
            Get
                Return ResourceManager.GetString("ErrGridGeo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error grid met.
        '''</summary>
        Friend Shared ReadOnly Property ErrGridMet() As String
            Get
                Return ResourceManager.GetString("ErrGridMet", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error range latitude.
        '''</summary>
        Friend Shared ReadOnly Property ErrRangeLatitude() As String
            Get
                Return ResourceManager.GetString("ErrRangeLatitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error range longitude.
        '''</summary>
        Friend Shared ReadOnly Property ErrRangeLongitude() As String
            Get
                Return ResourceManager.GetString("ErrRangeLongitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error un zip.
        '''</summary>
        Friend Shared ReadOnly Property ErrUnZip() As String
            Get
                Return ResourceManager.GetString("ErrUnZip", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error zip.
        '''</summary>
        Friend Shared ReadOnly Property ErrZip() As String
            Get
                Return ResourceManager.GetString("ErrZip", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error decompressing.
        '''</summary>
        Friend Shared ReadOnly Property ErrorDecompressing() As String
            Get
                Return ResourceManager.GetString("ErrorDecompressing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error downloading.
        '''</summary>
        Friend Shared ReadOnly Property ErrorDownloading() As String
            Get
                Return ResourceManager.GetString("ErrorDownloading", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error opening file: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ErrorOpeningFile() As String
            Get
                Return ResourceManager.GetString("ErrorOpeningFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS name table.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNameTable() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNameTable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no capabilities tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoCapabilitiesTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoCapabilitiesTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no get map tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoGetMapTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoGetMapTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no layer tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoLayerTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoLayerTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no request tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoRequestTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoRequestTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no service tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoServiceTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoServiceTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMS no version attribute.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMSNoVersionAttribute() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMSNoVersionAttribute", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMTS name table.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMTSNameTable() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMTSNameTable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMTS no content tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMTSNoContentTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMTSNoContentTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMTS no service identification tag.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMTSNoServiceIdentificationTag() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMTSNoServiceIdentificationTag", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error parsing WMTS no version attribute.
        '''</summary>
        Friend Shared ReadOnly Property ErrorParsingWMTSNoVersionAttribute() As String
            Get
                Return ResourceManager.GetString("ErrorParsingWMTSNoVersionAttribute", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Azimuth from previous.
        '''</summary>
        Friend Shared ReadOnly Property ExpAzimuthFromPrevious() As String
            Get
                Return ResourceManager.GetString("ExpAzimuthFromPrevious", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Comment.
        '''</summary>
        Friend Shared ReadOnly Property ExpComment() As String
            Get
                Return ResourceManager.GetString("ExpComment", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Coordinates.
        '''</summary>
        Friend Shared ReadOnly Property ExpCoordinates() As String
            Get
                Return ResourceManager.GetString("ExpCoordinates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Date time.
        '''</summary>
        Friend Shared ReadOnly Property ExpDateTime() As String
            Get
                Return ResourceManager.GetString("ExpDateTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Description.
        '''</summary>
        Friend Shared ReadOnly Property ExpDescription() As String
            Get
                Return ResourceManager.GetString("ExpDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance from previous.
        '''</summary>
        Friend Shared ReadOnly Property ExpDistanceFromPrevious() As String
            Get
                Return ResourceManager.GetString("ExpDistanceFromPrevious", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance from start.
        '''</summary>
        Friend Shared ReadOnly Property ExpDistanceFromStart() As String
            Get
                Return ResourceManager.GetString("ExpDistanceFromStart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Elevation.
        '''</summary>
        Friend Shared ReadOnly Property ExpElevation() As String
            Get
                Return ResourceManager.GetString("ExpElevation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Elevation DEM.
        '''</summary>
        Friend Shared ReadOnly Property ExpElevationDEM() As String
            Get
                Return ResourceManager.GetString("ExpElevationDEM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated effort.
        '''</summary>
        Friend Shared ReadOnly Property ExpEstEffort() As String
            Get
                Return ResourceManager.GetString("ExpEstEffort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated sun exposure.
        '''</summary>
        Friend Shared ReadOnly Property ExpEstSunExposure() As String
            Get
                Return ResourceManager.GetString("ExpEstSunExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated temperature.
        '''</summary>
        Friend Shared ReadOnly Property ExpEstTemperature() As String
            Get
                Return ResourceManager.GetString("ExpEstTemperature", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension a temp.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtATemp() As String
            Get
                Return ResourceManager.GetString("ExpExtATemp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension bearing.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtBearing() As String
            Get
                Return ResourceManager.GetString("ExpExtBearing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension cad.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtCad() As String
            Get
                Return ResourceManager.GetString("ExpExtCad", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension course.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtCourse() As String
            Get
                Return ResourceManager.GetString("ExpExtCourse", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension depth.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtDepth() As String
            Get
                Return ResourceManager.GetString("ExpExtDepth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension HR.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtHR() As String
            Get
                Return ResourceManager.GetString("ExpExtHR", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension speed.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtSpeed() As String
            Get
                Return ResourceManager.GetString("ExpExtSpeed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension w temp.
        '''</summary>
        Friend Shared ReadOnly Property ExpExtWTemp() As String
            Get
                Return ResourceManager.GetString("ExpExtWTemp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Link.
        '''</summary>
        Friend Shared ReadOnly Property ExpLink() As String
            Get
                Return ResourceManager.GetString("ExpLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Name.
        '''</summary>
        Friend Shared ReadOnly Property ExpName() As String
            Get
                Return ResourceManager.GetString("ExpName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Point number.
        '''</summary>
        Friend Shared ReadOnly Property ExpPointNumber() As String
            Get
                Return ResourceManager.GetString("ExpPointNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rate hill.
        '''</summary>
        Friend Shared ReadOnly Property ExpRateHill() As String
            Get
                Return ResourceManager.GetString("ExpRateHill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Segment number.
        '''</summary>
        Friend Shared ReadOnly Property ExpSegmentNumber() As String
            Get
                Return ResourceManager.GetString("ExpSegmentNumber", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slope degrees.
        '''</summary>
        Friend Shared ReadOnly Property ExpSlopeDegrees() As String
            Get
                Return ResourceManager.GetString("ExpSlopeDegrees", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slope perc.
        '''</summary>
        Friend Shared ReadOnly Property ExpSlopePerc() As String
            Get
                Return ResourceManager.GetString("ExpSlopePerc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Source.
        '''</summary>
        Friend Shared ReadOnly Property ExpSource() As String
            Get
                Return ResourceManager.GetString("ExpSource", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed.
        '''</summary>
        Friend Shared ReadOnly Property ExpSpeed() As String
            Get
                Return ResourceManager.GetString("ExpSpeed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Symbol.
        '''</summary>
        Friend Shared ReadOnly Property ExpSymbol() As String
            Get
                Return ResourceManager.GetString("ExpSymbol", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time from previous.
        '''</summary>
        Friend Shared ReadOnly Property ExpTimeFromPrevious() As String
            Get
                Return ResourceManager.GetString("ExpTimeFromPrevious", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time from start.
        '''</summary>
        Friend Shared ReadOnly Property ExpTimeFromStart() As String
            Get
                Return ResourceManager.GetString("ExpTimeFromStart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Toponym.
        '''</summary>
        Friend Shared ReadOnly Property ExpToponym() As String
            Get
                Return ResourceManager.GetString("ExpToponym", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Type.
        '''</summary>
        Friend Shared ReadOnly Property ExpType() As String
            Get
                Return ResourceManager.GetString("ExpType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint cmt.
        '''</summary>
        Friend Shared ReadOnly Property ExpWaypointCmt() As String
            Get
                Return ResourceManager.GetString("ExpWaypointCmt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint.
        '''</summary>
        Friend Shared ReadOnly Property ExpWaypointDesc() As String
            Get
                Return ResourceManager.GetString("ExpWaypointDesc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint name.
        '''</summary>
        Friend Shared ReadOnly Property ExpWaypointName() As String
            Get
                Return ResourceManager.GetString("ExpWaypointName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field coordinate required.
        '''</summary>
        Friend Shared ReadOnly Property FieldCoordRequired() As String
            Get
                Return ResourceManager.GetString("FieldCoordRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field coverage required.
        '''</summary>
        Friend Shared ReadOnly Property FieldCoverageRequired() As String
            Get
                Return ResourceManager.GetString("FieldCoverageRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field group required.
        '''</summary>
        Friend Shared ReadOnly Property FieldGroupRequired() As String
            Get
                Return ResourceManager.GetString("FieldGroupRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field layers must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldLayersMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldLayersMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field layers required.
        '''</summary>
        Friend Shared ReadOnly Property FieldLayersRequired() As String
            Get
                Return ResourceManager.GetString("FieldLayersRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field map format must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldMapFormatMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldMapFormatMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field matrix set must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldMatrixSetMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldMatrixSetMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field matrix set required.
        '''</summary>
        Friend Shared ReadOnly Property FieldMatrixSetRequired() As String
            Get
                Return ResourceManager.GetString("FieldMatrixSetRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field maximum zoom required.
        '''</summary>
        Friend Shared ReadOnly Property FieldMaxZoomRequired() As String
            Get
                Return ResourceManager.GetString("FieldMaxZoomRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field minimum zoom required.
        '''</summary>
        Friend Shared ReadOnly Property FieldMinZoomRequired() As String
            Get
                Return ResourceManager.GetString("FieldMinZoomRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field name required.
        '''</summary>
        Friend Shared ReadOnly Property FieldNameRequired() As String
            Get
                Return ResourceManager.GetString("FieldNameRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field projection must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldProjectionMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldProjectionMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field required.
        '''</summary>
        Friend Shared ReadOnly Property FieldRequired() As String
            Get
                Return ResourceManager.GetString("FieldRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field style must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldStyleMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldStyleMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field style required.
        '''</summary>
        Friend Shared ReadOnly Property FieldStyleRequired() As String
            Get
                Return ResourceManager.GetString("FieldStyleRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field type required.
        '''</summary>
        Friend Shared ReadOnly Property FieldTypeRequired() As String
            Get
                Return ResourceManager.GetString("FieldTypeRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field url required.
        '''</summary>
        Friend Shared ReadOnly Property FieldUrlRequired() As String
            Get
                Return ResourceManager.GetString("FieldUrlRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field version must not be specified.
        '''</summary>
        Friend Shared ReadOnly Property FieldVersionMustNotBeSpecified() As String
            Get
                Return ResourceManager.GetString("FieldVersionMustNotBeSpecified", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field version required.
        '''</summary>
        Friend Shared ReadOnly Property FieldVersionRequired() As String
            Get
                Return ResourceManager.GetString("FieldVersionRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File already loaded: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileAlreadyLoaded() As String
            Get
                Return ResourceManager.GetString("FileAlreadyLoaded", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File created: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileCreated() As String
            Get
                Return ResourceManager.GetString("FileCreated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File error copy: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property FileErrCopy() As String
            Get
                Return ResourceManager.GetString("FileErrCopy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File error delete: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileErrDelete() As String
            Get
                Return ResourceManager.GetString("FileErrDelete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File error saving wkt: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileErrSavingWkt() As String
            Get
                Return ResourceManager.GetString("FileErrSavingWkt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File exists: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileExists() As String
            Get
                Return ResourceManager.GetString("FileExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File GPX not valid: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileGpxNotValid() As String
            Get
                Return ResourceManager.GetString("FileGpxNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File must have extension: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileMustHaveExtension() As String
            Get
                Return ResourceManager.GetString("FileMustHaveExtension", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File no exists: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileNoExists() As String
            Get
                Return ResourceManager.GetString("FileNoExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File no exists remove recent.
        '''</summary>
        Friend Shared ReadOnly Property FileNoExistsRemoveRecent() As String
            Get
                Return ResourceManager.GetString("FileNoExistsRemoveRecent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File not valid: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileNotValid() As String
            Get
                Return ResourceManager.GetString("FileNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File photo not valid: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FilePhoNotValid() As String
            Get
                Return ResourceManager.GetString("FilePhoNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File replaced.
        '''</summary>
        Friend Shared ReadOnly Property FileReplaced() As String
            Get
                Return ResourceManager.GetString("FileReplaced", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File toponym not valid: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileTopNotValid() As String
            Get
                Return ResourceManager.GetString("FileTopNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File unable to open: {0}.
        '''</summary>
        Friend Shared ReadOnly Property FileUnableToOpen() As String
            Get
                Return ResourceManager.GetString("FileUnableToOpen", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Folder does not exists.
        '''</summary>
        Friend Shared ReadOnly Property FolderDoesNotExists() As String
            Get
                Return ResourceManager.GetString("FolderDoesNotExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Font no underline strikeout.
        '''</summary>
        Friend Shared ReadOnly Property FontNoUnderlineStrikeout() As String
            Get
                Return ResourceManager.GetString("FontNoUnderlineStrikeout", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to GPS stopped.
        '''</summary>
        Friend Shared ReadOnly Property GPSStopped() As String
            Get
                Return ResourceManager.GetString("GPSStopped", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff error decoding tags.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffErrorDecodingTags() As String
            Get
                Return ResourceManager.GetString("GeoTiffErrorDecodingTags", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff few geocentric points.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffFewGeocentricPoints() As String
            Get
                Return ResourceManager.GetString("GeoTiffFewGeocentricPoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff geocentric not supported.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffGeocentricNotSupp() As String
            Get
                Return ResourceManager.GetString("GeoTiffGeocentricNotSupp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff no points no model transf.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffNoPointsNoModelTransf() As String
            Get
                Return ResourceManager.GetString("GeoTiffNoPointsNoModelTransf", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff not supported angular unit.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffNotSuppAngularUnit() As String
            Get
                Return ResourceManager.GetString("GeoTiffNotSuppAngularUnit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Geo tiff wrong model type.
        '''</summary>
        Friend Shared ReadOnly Property GeoTiffWrongModelType() As String
            Get
                Return ResourceManager.GetString("GeoTiffWrongModelType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Google earth KMZ not found.
        '''</summary>
        Friend Shared ReadOnly Property GoogleEarthKMZNotFound() As String
            Get
                Return ResourceManager.GetString("GoogleEarthKMZNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps comm failed.
        '''</summary>
        Friend Shared ReadOnly Property GpsCommFailed() As String
            Get
                Return ResourceManager.GetString("GpsCommFailed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps direction not allowed.
        '''</summary>
        Friend Shared ReadOnly Property GpsDirectionNotAllowed() As String
            Get
                Return ResourceManager.GetString("GpsDirectionNotAllowed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps disabled.
        '''</summary>
        Friend Shared ReadOnly Property GpsDisabled() As String
            Get
                Return ResourceManager.GetString("GpsDisabled", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps initializing.
        '''</summary>
        Friend Shared ReadOnly Property GpsInitializing() As String
            Get
                Return ResourceManager.GetString("GpsInitializing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps no fix.
        '''</summary>
        Friend Shared ReadOnly Property GpsNoFix() As String
            Get
                Return ResourceManager.GetString("GpsNoFix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps satellites fix.
        '''</summary>
        Friend Shared ReadOnly Property GpsSatellitesFix() As String
            Get
                Return ResourceManager.GetString("GpsSatellitesFix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image OkMap created.
        '''</summary>
        Friend Shared ReadOnly Property ImageOkmCreated() As String
            Get
                Return ResourceManager.GetString("ImageOkmCreated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image too big.
        '''</summary>
        Friend Shared ReadOnly Property ImageTooBig() As String
            Get
                Return ResourceManager.GetString("ImageTooBig", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image will be too big: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ImageWillBeTooBig() As String
            Get
                Return ResourceManager.GetString("ImageWillBeTooBig", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Image will be too small: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ImageWillBeTooSmall() As String
            Get
                Return ResourceManager.GetString("ImageWillBeTooSmall", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Img large long time.
        '''</summary>
        Friend Shared ReadOnly Property ImgLargeLongTime() As String
            Get
                Return ResourceManager.GetString("ImgLargeLongTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Img no exists: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ImgNoExists() As String
            Get
                Return ResourceManager.GetString("ImgNoExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Index replaced.
        '''</summary>
        Friend Shared ReadOnly Property IndexReplaced() As String
            Get
                Return ResourceManager.GetString("IndexReplaced", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Indexed files found: {0}, {1}, {2}, {3}.
        '''</summary>
        Friend Shared ReadOnly Property IndexedFilesFound() As String
            Get
                Return ResourceManager.GetString("IndexedFilesFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Initializing.
        '''</summary>
        Friend Shared ReadOnly Property Initializing() As String
            Get
                Return ResourceManager.GetString("Initializing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Initializing DEM.
        '''</summary>
        Friend Shared ReadOnly Property InitializingDem() As String
            Get
                Return ResourceManager.GetString("InitializingDem", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Initializing gdal.
        '''</summary>
        Friend Shared ReadOnly Property InitializingGdal() As String
            Get
                Return ResourceManager.GetString("InitializingGdal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid coordinate.
        '''</summary>
        Friend Shared ReadOnly Property InvalidCoord() As String
            Get
                Return ResourceManager.GetString("InvalidCoord", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid href: {0}.
        '''</summary>
        Friend Shared ReadOnly Property InvalidHref() As String
            Get
                Return ResourceManager.GetString("InvalidHref", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid link: {0}.
        '''</summary>
        Friend Shared ReadOnly Property InvalidLink() As String
            Get
                Return ResourceManager.GetString("InvalidLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid shp type.
        '''</summary>
        Friend Shared ReadOnly Property InvalidShpType() As String
            Get
                Return ResourceManager.GetString("InvalidShpType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML altitude.
        '''</summary>
        Friend Shared ReadOnly Property KmlAltitude() As String
            Get
                Return ResourceManager.GetString("KmlAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML camera.
        '''</summary>
        Friend Shared ReadOnly Property KmlCamera() As String
            Get
                Return ResourceManager.GetString("KmlCamera", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML date.
        '''</summary>
        Friend Shared ReadOnly Property KmlDate() As String
            Get
                Return ResourceManager.GetString("KmlDate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML photos.
        '''</summary>
        Friend Shared ReadOnly Property KmlPhotos() As String
            Get
                Return ResourceManager.GetString("KmlPhotos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML points.
        '''</summary>
        Friend Shared ReadOnly Property KmlPoints() As String
            Get
                Return ResourceManager.GetString("KmlPoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML routes.
        '''</summary>
        Friend Shared ReadOnly Property KmlRoutes() As String
            Get
                Return ResourceManager.GetString("KmlRoutes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML shooting direction.
        '''</summary>
        Friend Shared ReadOnly Property KmlShootingDirection() As String
            Get
                Return ResourceManager.GetString("KmlShootingDirection", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML tracks.
        '''</summary>
        Friend Shared ReadOnly Property KmlTracks() As String
            Get
                Return ResourceManager.GetString("KmlTracks", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KML waypoints.
        '''</summary>
        Friend Shared ReadOnly Property KmlWaypoints() As String
            Get
                Return ResourceManager.GetString("KmlWaypoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Listener missing data.
        '''</summary>
        Friend Shared ReadOnly Property ListenerMissingData() As String
            Get
                Return ResourceManager.GetString("ListenerMissingData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Load GPX data.
        '''</summary>
        Friend Shared ReadOnly Property LoadGpxData() As String
            Get
                Return ResourceManager.GetString("LoadGpxData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Load map.
        '''</summary>
        Friend Shared ReadOnly Property LoadMap() As String
            Get
                Return ResourceManager.GetString("LoadMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Load photos.
        '''</summary>
        Friend Shared ReadOnly Property LoadPhotos() As String
            Get
                Return ResourceManager.GetString("LoadPhotos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Load project.
        '''</summary>
        Friend Shared ReadOnly Property LoadProject() As String
            Get
                Return ResourceManager.GetString("LoadProject", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Load toponyms.
        '''</summary>
        Friend Shared ReadOnly Property LoadToponyms() As String
            Get
                Return ResourceManager.GetString("LoadToponyms", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading conversion units.
        '''</summary>
        Friend Shared ReadOnly Property LoadingConversionUnits() As String
            Get
                Return ResourceManager.GetString("LoadingConversionUnits", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading datum.
        '''</summary>
        Friend Shared ReadOnly Property LoadingDatum() As String
            Get
                Return ResourceManager.GetString("LoadingDatum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading delete temp folders.
        '''</summary>
        Friend Shared ReadOnly Property LoadingDeleteTempFolders() As String
            Get
                Return ResourceManager.GetString("LoadingDeleteTempFolders", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading DEM ftp files.
        '''</summary>
        Friend Shared ReadOnly Property LoadingDemFtpFiles() As String
            Get
                Return ResourceManager.GetString("LoadingDemFtpFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading gdal loads.
        '''</summary>
        Friend Shared ReadOnly Property LoadingGdalLoads() As String
            Get
                Return ResourceManager.GetString("LoadingGdalLoads", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading gdal saves.
        '''</summary>
        Friend Shared ReadOnly Property LoadingGdalSaves() As String
            Get
                Return ResourceManager.GetString("LoadingGdalSaves", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading gpss.
        '''</summary>
        Friend Shared ReadOnly Property LoadingGpss() As String
            Get
                Return ResourceManager.GetString("LoadingGpss", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading GPX loads.
        '''</summary>
        Friend Shared ReadOnly Property LoadingGpxLoads() As String
            Get
                Return ResourceManager.GetString("LoadingGpxLoads", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading GPX saves.
        '''</summary>
        Friend Shared ReadOnly Property LoadingGpxSaves() As String
            Get
                Return ResourceManager.GetString("LoadingGpxSaves", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading indexed gpxs.
        '''</summary>
        Friend Shared ReadOnly Property LoadingIndexedGpxs() As String
            Get
                Return ResourceManager.GetString("LoadingIndexedGpxs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading indexed maps.
        '''</summary>
        Friend Shared ReadOnly Property LoadingIndexedMaps() As String
            Get
                Return ResourceManager.GetString("LoadingIndexedMaps", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading map.
        '''</summary>
        Friend Shared ReadOnly Property LoadingMap() As String
            Get
                Return ResourceManager.GetString("LoadingMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading map 1.
        '''</summary>
        Friend Shared ReadOnly Property LoadingMap1() As String
            Get
                Return ResourceManager.GetString("LoadingMap1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading map 2.
        '''</summary>
        Friend Shared ReadOnly Property LoadingMap2() As String
            Get
                Return ResourceManager.GetString("LoadingMap2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading maps servers.
        '''</summary>
        Friend Shared ReadOnly Property LoadingMapsServers() As String
            Get
                Return ResourceManager.GetString("LoadingMapsServers", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading presets datum.
        '''</summary>
        Friend Shared ReadOnly Property LoadingPresetsDatum() As String
            Get
                Return ResourceManager.GetString("LoadingPresetsDatum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading projections.
        '''</summary>
        Friend Shared ReadOnly Property LoadingProjections() As String
            Get
                Return ResourceManager.GetString("LoadingProjections", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading recent files.
        '''</summary>
        Friend Shared ReadOnly Property LoadingRecentFiles() As String
            Get
                Return ResourceManager.GetString("LoadingRecentFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading symbols.
        '''</summary>
        Friend Shared ReadOnly Property LoadingSymbols() As String
            Get
                Return ResourceManager.GetString("LoadingSymbols", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maker not spec.
        '''</summary>
        Friend Shared ReadOnly Property MakerNotSpec() As String
            Get
                Return ResourceManager.GetString("MakerNotSpec", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map autorouting no results.
        '''</summary>
        Friend Shared ReadOnly Property MapAutoroutingNoResults() As String
            Get
                Return ResourceManager.GetString("MapAutoroutingNoResults", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map name.
        '''</summary>
        Friend Shared ReadOnly Property MapName() As String
            Get
                Return ResourceManager.GetString("MapName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Map not north oriented: {0}.
        '''</summary>
        Friend Shared ReadOnly Property MapNotNorthOriented() As String
            Get
                Return ResourceManager.GetString("MapNotNorthOriented", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maps converted: {0}.
        '''</summary>
        Friend Shared ReadOnly Property MapsConverted() As String
            Get
                Return ResourceManager.GetString("MapsConverted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maps diff datum.
        '''</summary>
        Friend Shared ReadOnly Property MapsDiffDatum() As String
            Get
                Return ResourceManager.GetString("MapsDiffDatum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maps diff projection.
        '''</summary>
        Friend Shared ReadOnly Property MapsDiffProjection() As String
            Get
                Return ResourceManager.GetString("MapsDiffProjection", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maps not converted: {0}.
        '''</summary>
        Friend Shared ReadOnly Property MapsNotConverted() As String
            Get
                Return ResourceManager.GetString("MapsNotConverted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu delete.
        '''</summary>
        Friend Shared ReadOnly Property MenuDelete() As String
            Get
                Return ResourceManager.GetString("MenuDelete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu generate.
        '''</summary>
        Friend Shared ReadOnly Property MenuGenerate() As String
            Get
                Return ResourceManager.GetString("MenuGenerate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu hide.
        '''</summary>
        Friend Shared ReadOnly Property MenuHide() As String
            Get
                Return ResourceManager.GetString("MenuHide", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu info.
        '''</summary>
        Friend Shared ReadOnly Property MenuInfo() As String
            Get
                Return ResourceManager.GetString("MenuInfo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu modify.
        '''</summary>
        Friend Shared ReadOnly Property MenuModify() As String
            Get
                Return ResourceManager.GetString("MenuModify", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu move.
        '''</summary>
        Friend Shared ReadOnly Property MenuMove() As String
            Get
                Return ResourceManager.GetString("MenuMove", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu move lab.
        '''</summary>
        Friend Shared ReadOnly Property MenuMoveLab() As String
            Get
                Return ResourceManager.GetString("MenuMoveLab", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu navigate.
        '''</summary>
        Friend Shared ReadOnly Property MenuNavigate() As String
            Get
                Return ResourceManager.GetString("MenuNavigate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu open file or visit link.
        '''</summary>
        Friend Shared ReadOnly Property MenuOpenFileOrVisitLink() As String
            Get
                Return ResourceManager.GetString("MenuOpenFileOrVisitLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu select.
        '''</summary>
        Friend Shared ReadOnly Property MenuSelect() As String
            Get
                Return ResourceManager.GetString("MenuSelect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu send position OK map.
        '''</summary>
        Friend Shared ReadOnly Property MenuSendPositionOkMap() As String
            Get
                Return ResourceManager.GetString("MenuSendPositionOkMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu send position web.
        '''</summary>
        Friend Shared ReadOnly Property MenuSendPositionWeb() As String
            Get
                Return ResourceManager.GetString("MenuSendPositionWeb", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu set DEM altitude.
        '''</summary>
        Friend Shared ReadOnly Property MenuSetDemAltitude() As String
            Get
                Return ResourceManager.GetString("MenuSetDemAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Menu set description.
        '''</summary>
        Friend Shared ReadOnly Property MenuSetDescription() As String
            Get
                Return ResourceManager.GetString("MenuSetDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Merge segments: {0}.
        '''</summary>
        Friend Shared ReadOnly Property MergeSegments() As String
            Get
                Return ResourceManager.GetString("MergeSegments", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Metric coordinate not available.
        '''</summary>
        Friend Shared ReadOnly Property MetricCoordNotAvailable() As String
            Get
                Return ResourceManager.GetString("MetricCoordNotAvailable", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Missing routing apikey.
        '''</summary>
        Friend Shared ReadOnly Property MissingRoutingApikey() As String
            Get
                Return ResourceManager.GetString("MissingRoutingApikey", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maps server duplicated.
        '''</summary>
        Friend Shared ReadOnly Property MsvDuplicated() As String
            Get
                Return ResourceManager.GetString("MsvDuplicated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Must numeric.
        '''</summary>
        Friend Shared ReadOnly Property MustNumeric() As String
            Get
                Return ResourceManager.GetString("MustNumeric", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to New map.
        '''</summary>
        Friend Shared ReadOnly Property NewMap() As String
            Get
                Return ResourceManager.GetString("NewMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to New map comment.
        '''</summary>
        Friend Shared ReadOnly Property NewMapComment() As String
            Get
                Return ResourceManager.GetString("NewMapComment", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to New vect map.
        '''</summary>
        Friend Shared ReadOnly Property NewVectMap() As String
            Get
                Return ResourceManager.GetString("NewVectMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No features selected.
        '''</summary>
        Friend Shared ReadOnly Property NoFeaturesSelected() As String
            Get
                Return ResourceManager.GetString("NoFeaturesSelected", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No GPX indexed.
        '''</summary>
        Friend Shared ReadOnly Property NoGpxIndexed() As String
            Get
                Return ResourceManager.GetString("NoGpxIndexed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No image in file.
        '''</summary>
        Friend Shared ReadOnly Property NoImageInFile() As String
            Get
                Return ResourceManager.GetString("NoImageInFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No map indexed.
        '''</summary>
        Friend Shared ReadOnly Property NoMapIndexed() As String
            Get
                Return ResourceManager.GetString("NoMapIndexed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No name.
        '''</summary>
        Friend Shared ReadOnly Property NoName() As String
            Get
                Return ResourceManager.GetString("NoName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No objects copied.
        '''</summary>
        Friend Shared ReadOnly Property NoObjectsCopied() As String
            Get
                Return ResourceManager.GetString("NoObjectsCopied", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No objects moved.
        '''</summary>
        Friend Shared ReadOnly Property NoObjectsMoved() As String
            Get
                Return ResourceManager.GetString("NoObjectsMoved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No routes.
        '''</summary>
        Friend Shared ReadOnly Property NoRoutes() As String
            Get
                Return ResourceManager.GetString("NoRoutes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No selected tiles.
        '''</summary>
        Friend Shared ReadOnly Property NoSelectedTiles() As String
            Get
                Return ResourceManager.GetString("NoSelectedTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No supported image type: {0}.
        '''</summary>
        Friend Shared ReadOnly Property NoSuppImageType() As String
            Get
                Return ResourceManager.GetString("NoSuppImageType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No supported map type: {0}.
        '''</summary>
        Friend Shared ReadOnly Property NoSuppMapType() As String
            Get
                Return ResourceManager.GetString("NoSuppMapType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No tracks.
        '''</summary>
        Friend Shared ReadOnly Property NoTracks() As String
            Get
                Return ResourceManager.GetString("NoTracks", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No visible file.
        '''</summary>
        Friend Shared ReadOnly Property NoVisibleFile() As String
            Get
                Return ResourceManager.GetString("NoVisibleFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No waypoints.
        '''</summary>
        Friend Shared ReadOnly Property NoWaypoints() As String
            Get
                Return ResourceManager.GetString("NoWaypoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not available locally.
        '''</summary>
        Friend Shared ReadOnly Property NotAvailableLocally() As String
            Get
                Return ResourceManager.GetString("NotAvailableLocally", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not geo ref photo.
        '''</summary>
        Friend Shared ReadOnly Property NotGeoRefPhoto() As String
            Get
                Return ResourceManager.GetString("NotGeoRefPhoto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not listening.
        '''</summary>
        Friend Shared ReadOnly Property NotListening() As String
            Get
                Return ResourceManager.GetString("NotListening", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not supported extension.
        '''</summary>
        Friend Shared ReadOnly Property NotSuppExtension() As String
            Get
                Return ResourceManager.GetString("NotSuppExtension", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not supported file image: {0}.
        '''</summary>
        Friend Shared ReadOnly Property NotSuppFileImage() As String
            Get
                Return ResourceManager.GetString("NotSuppFileImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not supported format.
        '''</summary>
        Friend Shared ReadOnly Property NotSuppFormat() As String
            Get
                Return ResourceManager.GetString("NotSuppFormat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not supported shp type.
        '''</summary>
        Friend Shared ReadOnly Property NotSuppShpType() As String
            Get
                Return ResourceManager.GetString("NotSuppShpType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not supported zone.
        '''</summary>
        Friend Shared ReadOnly Property NotSuppZone() As String
            Get
                Return ResourceManager.GetString("NotSuppZone", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nothing to color.
        '''</summary>
        Friend Shared ReadOnly Property NothingToColor() As String
            Get
                Return ResourceManager.GetString("NothingToColor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nothing to convert.
        '''</summary>
        Friend Shared ReadOnly Property NothingToConvert() As String
            Get
                Return ResourceManager.GetString("NothingToConvert", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nothing to transf.
        '''</summary>
        Friend Shared ReadOnly Property NothingToTransf() As String
            Get
                Return ResourceManager.GetString("NothingToTransf", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects copied: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsCopied() As String
            Get
                Return ResourceManager.GetString("ObjectsCopied", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects copied 1: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsCopied1() As String
            Get
                Return ResourceManager.GetString("ObjectsCopied1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects locked.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsLocked() As String
            Get
                Return ResourceManager.GetString("ObjectsLocked", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects moved: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsMoved() As String
            Get
                Return ResourceManager.GetString("ObjectsMoved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects moved 1: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsMoved1() As String
            Get
                Return ResourceManager.GetString("ObjectsMoved1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects to convert: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsToConvert() As String
            Get
                Return ResourceManager.GetString("ObjectsToConvert", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Objects unlocked.
        '''</summary>
        Friend Shared ReadOnly Property ObjectsUnlocked() As String
            Get
                Return ResourceManager.GetString("ObjectsUnlocked", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear all.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearAll() As String
            Get
                Return ResourceManager.GetString("OkToClearAll", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear GPX.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearGpx() As String
            Get
                Return ResourceManager.GetString("OkToClearGpx", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear map map comments.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearMapCom() As String
            Get
                Return ResourceManager.GetString("OkToClearMapCom", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear map map icons.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearMapIco() As String
            Get
                Return ResourceManager.GetString("OkToClearMapIco", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear multipoints.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearMpnt() As String
            Get
                Return ResourceManager.GetString("OkToClearMpnt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear polygons.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearPgo() As String
            Get
                Return ResourceManager.GetString("OkToClearPgo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear photo.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearPho() As String
            Get
                Return ResourceManager.GetString("OkToClearPho", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear pies.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearPie() As String
            Get
                Return ResourceManager.GetString("OkToClearPie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear polylines.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearPli() As String
            Get
                Return ResourceManager.GetString("OkToClearPli", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear points.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearPnt() As String
            Get
                Return ResourceManager.GetString("OkToClearPnt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear route.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearRte() As String
            Get
                Return ResourceManager.GetString("OkToClearRte", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear toponym.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearTop() As String
            Get
                Return ResourceManager.GetString("OkToClearTop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear track.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearTrk() As String
            Get
                Return ResourceManager.GetString("OkToClearTrk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear vector data.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearVct() As String
            Get
                Return ResourceManager.GetString("OkToClearVct", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OK to clear waypoint.
        '''</summary>
        Friend Shared ReadOnly Property OkToClearWpt() As String
            Get
                Return ResourceManager.GetString("OkToClearWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Only custom code can delete.
        '''</summary>
        Friend Shared ReadOnly Property OnlyCustomCodeCanDelete() As String
            Get
                Return ResourceManager.GetString("OnlyCustomCodeCanDelete", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Open file.
        '''</summary>
        Friend Shared ReadOnly Property OpenFile() As String
            Get
                Return ResourceManager.GetString("OpenFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Operation aborted.
        '''</summary>
        Friend Shared ReadOnly Property OperationAborted() As String
            Get
                Return ResourceManager.GetString("OperationAborted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Operation OK.
        '''</summary>
        Friend Shared ReadOnly Property OperationOk() As String
            Get
                Return ResourceManager.GetString("OperationOk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Optimize track: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property OptimizeTrack() As String
            Get
                Return ResourceManager.GetString("OptimizeTrack", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Optimized track: {0}, {1}, {2}.
        '''</summary>
        Friend Shared ReadOnly Property OptimizedTrack() As String
            Get
                Return ResourceManager.GetString("OptimizedTrack", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Page.
        '''</summary>
        Friend Shared ReadOnly Property Page() As String
            Get
                Return ResourceManager.GetString("Page", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Photo out bounds.
        '''</summary>
        Friend Shared ReadOnly Property PhotoOutBounds() As String
            Get
                Return ResourceManager.GetString("PhotoOutBounds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Polygon zero area.
        '''</summary>
        Friend Shared ReadOnly Property PolygonZeroArea() As String
            Get
                Return ResourceManager.GetString("PolygonZeroArea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Port not spec.
        '''</summary>
        Friend Shared ReadOnly Property PortNotSpec() As String
            Get
                Return ResourceManager.GetString("PortNotSpec", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Predef projection not supported: {0}.
        '''</summary>
        Friend Shared ReadOnly Property PredefProjNotSupp() As String
            Get
                Return ResourceManager.GetString("PredefProjNotSupp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preferences saved.
        '''</summary>
        Friend Shared ReadOnly Property PreferencesSaved() As String
            Get
                Return ResourceManager.GetString("PreferencesSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preview.
        '''</summary>
        Friend Shared ReadOnly Property Preview() As String
            Get
                Return ResourceManager.GetString("Preview", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info file doesnt exist.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoFileDoesntExist() As String
            Get
                Return ResourceManager.GetString("PrjInfoFileDoesntExist", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info file name.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoFileName() As String
            Get
                Return ResourceManager.GetString("PrjInfoFileName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info GPX data.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoGpxData() As String
            Get
                Return ResourceManager.GetString("PrjInfoGpxData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info maps.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoMaps() As String
            Get
                Return ResourceManager.GetString("PrjInfoMaps", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info photos.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoPhotos() As String
            Get
                Return ResourceManager.GetString("PrjInfoPhotos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Project info toonyms.
        '''</summary>
        Friend Shared ReadOnly Property PrjInfoToonyms() As String
            Get
                Return ResourceManager.GetString("PrjInfoToonyms", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection not supported: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ProjNotSupp() As String
            Get
                Return ResourceManager.GetString("ProjNotSupp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection preset area.
        '''</summary>
        Friend Shared ReadOnly Property ProjPreArea() As String
            Get
                Return ResourceManager.GetString("ProjPreArea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection preset datum.
        '''</summary>
        Friend Shared ReadOnly Property ProjPreDatum() As String
            Get
                Return ResourceManager.GetString("ProjPreDatum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection preset EPSG.
        '''</summary>
        Friend Shared ReadOnly Property ProjPreEPSG() As String
            Get
                Return ResourceManager.GetString("ProjPreEPSG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection preset name.
        '''</summary>
        Friend Shared ReadOnly Property ProjPreName() As String
            Get
                Return ResourceManager.GetString("ProjPreName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Projection preset projection.
        '''</summary>
        Friend Shared ReadOnly Property ProjPreProjection() As String
            Get
                Return ResourceManager.GetString("ProjPreProjection", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ran valid: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property RanValid() As String
            Get
                Return ResourceManager.GetString("RanValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reading.
        '''</summary>
        Friend Shared ReadOnly Property Reading() As String
            Get
                Return ResourceManager.GetString("Reading", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reading image.
        '''</summary>
        Friend Shared ReadOnly Property ReadingImage() As String
            Get
                Return ResourceManager.GetString("ReadingImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registration code password wrong.
        '''</summary>
        Friend Shared ReadOnly Property RegCodePasswordWrong() As String
            Get
                Return ResourceManager.GetString("RegCodePasswordWrong", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registration code wrong.
        '''</summary>
        Friend Shared ReadOnly Property RegCodeWrong() As String
            Get
                Return ResourceManager.GetString("RegCodeWrong", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registration maximum instal reached.
        '''</summary>
        Friend Shared ReadOnly Property RegMaxInstalReached() As String
            Get
                Return ResourceManager.GetString("RegMaxInstalReached", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registered successfully.
        '''</summary>
        Friend Shared ReadOnly Property RegisteredSuccessfully() As String
            Get
                Return ResourceManager.GetString("RegisteredSuccessfully", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove point clusters: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property RemovePointClusters() As String
            Get
                Return ResourceManager.GetString("RemovePointClusters", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remove spikes: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property RemoveSpikes() As String
            Get
                Return ResourceManager.GetString("RemoveSpikes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Replace existing description.
        '''</summary>
        Friend Shared ReadOnly Property ReplaceExistingDescription() As String
            Get
                Return ResourceManager.GetString("ReplaceExistingDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Required.
        '''</summary>
        Friend Shared ReadOnly Property Required() As String
            Get
                Return ResourceManager.GetString("Required", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Required 3 or more points.
        '''</summary>
        Friend Shared ReadOnly Property Required3OrMorePoints() As String
            Get
                Return ResourceManager.GetString("Required3OrMorePoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reset preferences page.
        '''</summary>
        Friend Shared ReadOnly Property ResetPreferencesPage() As String
            Get
                Return ResourceManager.GetString("ResetPreferencesPage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reset to default sort.
        '''</summary>
        Friend Shared ReadOnly Property ResetToDefaultSort() As String
            Get
                Return ResourceManager.GetString("ResetToDefaultSort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Resize too low.
        '''</summary>
        Friend Shared ReadOnly Property ResizeTooLow() As String
            Get
                Return ResourceManager.GetString("ResizeTooLow", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rou exists.
        '''</summary>
        Friend Shared ReadOnly Property RouExists() As String
            Get
                Return ResourceManager.GetString("RouExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Route saved: {0}.
        '''</summary>
        Friend Shared ReadOnly Property RteSaved() As String
            Get
                Return ResourceManager.GetString("RteSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to S1f2t4m7op.
        '''</summary>
        Friend Shared ReadOnly Property S1f2t4m7op() As String
            Get
                Return ResourceManager.GetString("S1f2t4m7op", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save image.
        '''</summary>
        Friend Shared ReadOnly Property SaveImage() As String
            Get
                Return ResourceManager.GetString("SaveImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save map.
        '''</summary>
        Friend Shared ReadOnly Property SaveMap() As String
            Get
                Return ResourceManager.GetString("SaveMap", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save map image.
        '''</summary>
        Friend Shared ReadOnly Property SaveMapImage() As String
            Get
                Return ResourceManager.GetString("SaveMapImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save map new format.
        '''</summary>
        Friend Shared ReadOnly Property SaveMapNewFormat() As String
            Get
                Return ResourceManager.GetString("SaveMapNewFormat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Scale out range.
        '''</summary>
        Friend Shared ReadOnly Property ScaleOutRange() As String
            Get
                Return ResourceManager.GetString("ScaleOutRange", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Selected projection equal map projection.
        '''</summary>
        Friend Shared ReadOnly Property SelectedProjEqualMapProj() As String
            Get
                Return ResourceManager.GetString("SelectedProjEqualMapProj", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Set standard datum.
        '''</summary>
        Friend Shared ReadOnly Property SetStandardDatum() As String
            Get
                Return ResourceManager.GetString("SetStandardDatum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Set standard units.
        '''</summary>
        Friend Shared ReadOnly Property SetStandardUnits() As String
            Get
                Return ResourceManager.GetString("SetStandardUnits", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Software code registration.
        '''</summary>
        Friend Shared ReadOnly Property SoftCodReg() As String
            Get
                Return ResourceManager.GetString("SoftCodReg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Software not registration 0.
        '''</summary>
        Friend Shared ReadOnly Property SoftNotReg0() As String
            Get
                Return ResourceManager.GetString("SoftNotReg0", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Specify different formats.
        '''</summary>
        Friend Shared ReadOnly Property SpecifyDifferentFormats() As String
            Get
                Return ResourceManager.GetString("SpecifyDifferentFormats", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Specify one folder.
        '''</summary>
        Friend Shared ReadOnly Property SpecifyOneFolder() As String
            Get
                Return ResourceManager.GetString("SpecifyOneFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatAltMax() As String
            Get
                Return ResourceManager.GetString("StatAltMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatAltMin() As String
            Get
                Return ResourceManager.GetString("StatAltMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude start.
        '''</summary>
        Friend Shared ReadOnly Property StatAltStart() As String
            Get
                Return ResourceManager.GetString("StatAltStart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude stop.
        '''</summary>
        Friend Shared ReadOnly Property StatAltStop() As String
            Get
                Return ResourceManager.GetString("StatAltStop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude total downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatAltTotDownhill() As String
            Get
                Return ResourceManager.GetString("StatAltTotDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitude total uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatAltTotUphill() As String
            Get
                Return ResourceManager.GetString("StatAltTotUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatDisDownhill() As String
            Get
                Return ResourceManager.GetString("StatDisDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance flat.
        '''</summary>
        Friend Shared ReadOnly Property StatDisFlat() As String
            Get
                Return ResourceManager.GetString("StatDisFlat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance total.
        '''</summary>
        Friend Shared ReadOnly Property StatDisTotal() As String
            Get
                Return ResourceManager.GetString("StatDisTotal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distance uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatDisUphill() As String
            Get
                Return ResourceManager.GetString("StatDisUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effort challenging.
        '''</summary>
        Friend Shared ReadOnly Property StatEffortChallenging() As String
            Get
                Return ResourceManager.GetString("StatEffortChallenging", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effort easy.
        '''</summary>
        Friend Shared ReadOnly Property StatEffortEasy() As String
            Get
                Return ResourceManager.GetString("StatEffortEasy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effort extreme.
        '''</summary>
        Friend Shared ReadOnly Property StatEffortExtreme() As String
            Get
                Return ResourceManager.GetString("StatEffortExtreme", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effort medium.
        '''</summary>
        Friend Shared ReadOnly Property StatEffortMedium() As String
            Get
                Return ResourceManager.GetString("StatEffortMedium", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effort very easy.
        '''</summary>
        Friend Shared ReadOnly Property StatEffortVeryEasy() As String
            Get
                Return ResourceManager.GetString("StatEffortVeryEasy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated effort average.
        '''</summary>
        Friend Shared ReadOnly Property StatEstEffortAve() As String
            Get
                Return ResourceManager.GetString("StatEstEffortAve", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated effort maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstEffortMax() As String
            Get
                Return ResourceManager.GetString("StatEstEffortMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated sun exposure average.
        '''</summary>
        Friend Shared ReadOnly Property StatEstSunExposureAve() As String
            Get
                Return ResourceManager.GetString("StatEstSunExposureAve", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated sun exposure maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstSunExposureMax() As String
            Get
                Return ResourceManager.GetString("StatEstSunExposureMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated sun exposure minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstSunExposureMin() As String
            Get
                Return ResourceManager.GetString("StatEstSunExposureMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated temperature average.
        '''</summary>
        Friend Shared ReadOnly Property StatEstTemperatureAve() As String
            Get
                Return ResourceManager.GetString("StatEstTemperatureAve", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated temperature maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstTemperatureMax() As String
            Get
                Return ResourceManager.GetString("StatEstTemperatureMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated temperature minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstTemperatureMin() As String
            Get
                Return ResourceManager.GetString("StatEstTemperatureMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated water consumption maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstWaterConsumptionMax() As String
            Get
                Return ResourceManager.GetString("StatEstWaterConsumptionMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimated water consumption minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatEstWaterConsumptionMin() As String
            Get
                Return ResourceManager.GetString("StatEstWaterConsumptionMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension a temp maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtATempMax() As String
            Get
                Return ResourceManager.GetString("StatExtATempMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension a temp minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtATempMin() As String
            Get
                Return ResourceManager.GetString("StatExtATempMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension cad maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtCadMax() As String
            Get
                Return ResourceManager.GetString("StatExtCadMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension cad minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtCadMin() As String
            Get
                Return ResourceManager.GetString("StatExtCadMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension depth maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtDepthMax() As String
            Get
                Return ResourceManager.GetString("StatExtDepthMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension depth minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtDepthMin() As String
            Get
                Return ResourceManager.GetString("StatExtDepthMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension depth start.
        '''</summary>
        Friend Shared ReadOnly Property StatExtDepthStart() As String
            Get
                Return ResourceManager.GetString("StatExtDepthStart", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension depth stop.
        '''</summary>
        Friend Shared ReadOnly Property StatExtDepthStop() As String
            Get
                Return ResourceManager.GetString("StatExtDepthStop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension HR maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtHRMax() As String
            Get
                Return ResourceManager.GetString("StatExtHRMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension HR minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtHRMin() As String
            Get
                Return ResourceManager.GetString("StatExtHRMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension speed maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtSpeedMax() As String
            Get
                Return ResourceManager.GetString("StatExtSpeedMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension speed minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtSpeedMin() As String
            Get
                Return ResourceManager.GetString("StatExtSpeedMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension w temp maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtWTempMax() As String
            Get
                Return ResourceManager.GetString("StatExtWTempMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Extension w temp minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatExtWTempMin() As String
            Get
                Return ResourceManager.GetString("StatExtWTempMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Altitudes.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaAltitudes() As String
            Get
                Return ResourceManager.GetString("StatHeaAltitudes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Average values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaAverageValues() As String
            Get
                Return ResourceManager.GetString("StatHeaAverageValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cadences.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaCadences() As String
            Get
                Return ResourceManager.GetString("StatHeaCadences", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Depths.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaDepths() As String
            Get
                Return ResourceManager.GetString("StatHeaDepths", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Distances.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaDistances() As String
            Get
                Return ResourceManager.GetString("StatHeaDistances", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Estimates.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaEstimates() As String
            Get
                Return ResourceManager.GetString("StatHeaEstimates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Final values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaFinalValues() As String
            Get
                Return ResourceManager.GetString("StatHeaFinalValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Gps speeds.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaGpsSpeeds() As String
            Get
                Return ResourceManager.GetString("StatHeaGpsSpeeds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Heart rates.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaHeartRates() As String
            Get
                Return ResourceManager.GetString("StatHeaHeartRates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Initial values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaInitialValues() As String
            Get
                Return ResourceManager.GetString("StatHeaInitialValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maximum values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaMaxValues() As String
            Get
                Return ResourceManager.GetString("StatHeaMaxValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Minimum values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaMinValues() As String
            Get
                Return ResourceManager.GetString("StatHeaMinValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rates.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaRates() As String
            Get
                Return ResourceManager.GetString("StatHeaRates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slope degrees.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaSlopeDegrees() As String
            Get
                Return ResourceManager.GetString("StatHeaSlopeDegrees", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slope percentuals.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaSlopePercentuals() As String
            Get
                Return ResourceManager.GetString("StatHeaSlopePercentuals", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speeds.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaSpeeds() As String
            Get
                Return ResourceManager.GetString("StatHeaSpeeds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperatures.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaTemperatures() As String
            Get
                Return ResourceManager.GetString("StatHeaTemperatures", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Times.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaTimes() As String
            Get
                Return ResourceManager.GetString("StatHeaTimes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Times en route.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaTimesEnRoute() As String
            Get
                Return ResourceManager.GetString("StatHeaTimesEnRoute", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Total values.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaTotalValues() As String
            Get
                Return ResourceManager.GetString("StatHeaTotalValues", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track.
        '''</summary>
        Friend Shared ReadOnly Property StatHeaTrack() As String
            Get
                Return ResourceManager.GetString("StatHeaTrack", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hour start travel.
        '''</summary>
        Friend Shared ReadOnly Property StatHouStartTravel() As String
            Get
                Return ResourceManager.GetString("StatHouStartTravel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hour stop travel.
        '''</summary>
        Friend Shared ReadOnly Property StatHouStopTravel() As String
            Get
                Return ResourceManager.GetString("StatHouStopTravel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Kcal.
        '''</summary>
        Friend Shared ReadOnly Property StatKcal() As String
            Get
                Return ResourceManager.GetString("StatKcal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Name.
        '''</summary>
        Friend Shared ReadOnly Property StatName() As String
            Get
                Return ResourceManager.GetString("StatName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rat downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatRatDownhill() As String
            Get
                Return ResourceManager.GetString("StatRatDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rat uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatRatUphill() As String
            Get
                Return ResourceManager.GetString("StatRatUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slo g average downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatSloGAverageDownhill() As String
            Get
                Return ResourceManager.GetString("StatSloGAverageDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slo g average uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatSloGAverageUphill() As String
            Get
                Return ResourceManager.GetString("StatSloGAverageUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slo p average downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatSloPAverageDownhill() As String
            Get
                Return ResourceManager.GetString("StatSloPAverageDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Slo p average uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatSloPAverageUphill() As String
            Get
                Return ResourceManager.GetString("StatSloPAverageUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed average.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeAverage() As String
            Get
                Return ResourceManager.GetString("StatSpeAverage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed average downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeAverageDownhill() As String
            Get
                Return ResourceManager.GetString("StatSpeAverageDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed average flat.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeAverageFlat() As String
            Get
                Return ResourceManager.GetString("StatSpeAverageFlat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed average motion.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeAverageMotion() As String
            Get
                Return ResourceManager.GetString("StatSpeAverageMotion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed average uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeAverageUphill() As String
            Get
                Return ResourceManager.GetString("StatSpeAverageUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed maximum.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeMax() As String
            Get
                Return ResourceManager.GetString("StatSpeMax", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Speed minimum.
        '''</summary>
        Friend Shared ReadOnly Property StatSpeMin() As String
            Get
                Return ResourceManager.GetString("StatSpeMin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure full exposure.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureFullExposure() As String
            Get
                Return ResourceManager.GetString("StatSunExposureFullExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure high exposure.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureHighExposure() As String
            Get
                Return ResourceManager.GetString("StatSunExposureHighExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure low exposure.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureLowExposure() As String
            Get
                Return ResourceManager.GetString("StatSunExposureLowExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure moderate exposure.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureModerateExposure() As String
            Get
                Return ResourceManager.GetString("StatSunExposureModerateExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure shade.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureShade() As String
            Get
                Return ResourceManager.GetString("StatSunExposureShade", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sun exposure very low exposure.
        '''</summary>
        Friend Shared ReadOnly Property StatSunExposureVeryLowExposure() As String
            Get
                Return ResourceManager.GetString("StatSunExposureVeryLowExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature cold.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureCold() As String
            Get
                Return ResourceManager.GetString("StatTemperatureCold", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature cool.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureCool() As String
            Get
                Return ResourceManager.GetString("StatTemperatureCool", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature extreme cold.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureExtremeCold() As String
            Get
                Return ResourceManager.GetString("StatTemperatureExtremeCold", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature extreme heat.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureExtremeHeat() As String
            Get
                Return ResourceManager.GetString("StatTemperatureExtremeHeat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature moderately warm.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureModeratelyWarm() As String
            Get
                Return ResourceManager.GetString("StatTemperatureModeratelyWarm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature severe cold.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureSevereCold() As String
            Get
                Return ResourceManager.GetString("StatTemperatureSevereCold", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature temperate.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureTemperate() As String
            Get
                Return ResourceManager.GetString("StatTemperatureTemperate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature very cold.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureVeryCold() As String
            Get
                Return ResourceManager.GetString("StatTemperatureVeryCold", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature very warm.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureVeryWarm() As String
            Get
                Return ResourceManager.GetString("StatTemperatureVeryWarm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Temperature warm.
        '''</summary>
        Friend Shared ReadOnly Property StatTemperatureWarm() As String
            Get
                Return ResourceManager.GetString("StatTemperatureWarm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time downhill.
        '''</summary>
        Friend Shared ReadOnly Property StatTimDownhill() As String
            Get
                Return ResourceManager.GetString("StatTimDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time flat.
        '''</summary>
        Friend Shared ReadOnly Property StatTimFlat() As String
            Get
                Return ResourceManager.GetString("StatTimFlat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time motion.
        '''</summary>
        Friend Shared ReadOnly Property StatTimMotion() As String
            Get
                Return ResourceManager.GetString("StatTimMotion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time stop.
        '''</summary>
        Friend Shared ReadOnly Property StatTimStop() As String
            Get
                Return ResourceManager.GetString("StatTimStop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time total.
        '''</summary>
        Friend Shared ReadOnly Property StatTimTotal() As String
            Get
                Return ResourceManager.GetString("StatTimTotal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Time uphill.
        '''</summary>
        Friend Shared ReadOnly Property StatTimUphill() As String
            Get
                Return ResourceManager.GetString("StatTimUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track activity.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkActivity() As String
            Get
                Return ResourceManager.GetString("StatTrkActivity", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track comment.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkComment() As String
            Get
                Return ResourceManager.GetString("StatTrkComment", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track description.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkDescription() As String
            Get
                Return ResourceManager.GetString("StatTrkDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track name.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkName() As String
            Get
                Return ResourceManager.GetString("StatTrkName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track points.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkPoints() As String
            Get
                Return ResourceManager.GetString("StatTrkPoints", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track segments.
        '''</summary>
        Friend Shared ReadOnly Property StatTrkSegments() As String
            Get
                Return ResourceManager.GetString("StatTrkSegments", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Type.
        '''</summary>
        Friend Shared ReadOnly Property StatType() As String
            Get
                Return ResourceManager.GetString("StatType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Value.
        '''</summary>
        Friend Shared ReadOnly Property StatValue() As String
            Get
                Return ResourceManager.GetString("StatValue", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Weight lost kg.
        '''</summary>
        Friend Shared ReadOnly Property StatWeiLostKg() As String
            Get
                Return ResourceManager.GetString("StatWeiLostKg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Step number: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property StepNum() As String
            Get
                Return ResourceManager.GetString("StepNum", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Stop navigation.
        '''</summary>
        Friend Shared ReadOnly Property StopNavigation() As String
            Get
                Return ResourceManager.GetString("StopNavigation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Successfully completed.
        '''</summary>
        Friend Shared ReadOnly Property SuccessfullyCompleted() As String
            Get
                Return ResourceManager.GetString("SuccessfullyCompleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported compe gps two navigation images.
        '''</summary>
        Friend Shared ReadOnly Property SuppCompeGpsTwoNavImages() As String
            Get
                Return ResourceManager.GetString("SuppCompeGpsTwoNavImages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported compe gps two navigation tiles.
        '''</summary>
        Friend Shared ReadOnly Property SuppCompeGpsTwoNavTiles() As String
            Get
                Return ResourceManager.GetString("SuppCompeGpsTwoNavTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported handheld gps.
        '''</summary>
        Friend Shared ReadOnly Property SuppHandheldGps() As String
            Get
                Return ResourceManager.GetString("SuppHandheldGps", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported orux map images.
        '''</summary>
        Friend Shared ReadOnly Property SuppOruxMapImages() As String
            Get
                Return ResourceManager.GetString("SuppOruxMapImages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported orux map tiles.
        '''</summary>
        Friend Shared ReadOnly Property SuppOruxMapTiles() As String
            Get
                Return ResourceManager.GetString("SuppOruxMapTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported tom tom images.
        '''</summary>
        Friend Shared ReadOnly Property SuppTomTomImages() As String
            Get
                Return ResourceManager.GetString("SuppTomTomImages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Supported tom tom tiles.
        '''</summary>
        Friend Shared ReadOnly Property SuppTomTomTiles() As String
            Get
                Return ResourceManager.GetString("SuppTomTomTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Theme duplicated.
        '''</summary>
        Friend Shared ReadOnly Property ThmDuplicated() As String
            Get
                Return ResourceManager.GetString("ThmDuplicated", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tile cache deleted.
        '''</summary>
        Friend Shared ReadOnly Property TileCacheDeleted() As String
            Get
                Return ResourceManager.GetString("TileCacheDeleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Too many DEM bounds: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooManyDemBounds() As String
            Get
                Return ResourceManager.GetString("TooManyDemBounds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Too many DEM files: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooManyDemFiles() As String
            Get
                Return ResourceManager.GetString("TooManyDemFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Too many features selected: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooManyFeaturesSelected() As String
            Get
                Return ResourceManager.GetString("TooManyFeaturesSelected", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Too many tiles.
        '''</summary>
        Friend Shared ReadOnly Property TooManyTiles() As String
            Get
                Return ResourceManager.GetString("TooManyTiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Too much detail required.
        '''</summary>
        Friend Shared ReadOnly Property TooMuchDetailRequired() As String
            Get
                Return ResourceManager.GetString("TooMuchDetailRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip area: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooltipArea() As String
            Get
                Return ResourceManager.GetString("TooltipArea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip distance: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooltipDistance() As String
            Get
                Return ResourceManager.GetString("TooltipDistance", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip elevation: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TooltipElevation() As String
            Get
                Return ResourceManager.GetString("TooltipElevation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip photo.
        '''</summary>
        Friend Shared ReadOnly Property TooltipPho() As String
            Get
                Return ResourceManager.GetString("TooltipPho", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip route.
        '''</summary>
        Friend Shared ReadOnly Property TooltipRte() As String
            Get
                Return ResourceManager.GetString("TooltipRte", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip toponym.
        '''</summary>
        Friend Shared ReadOnly Property TooltipTop() As String
            Get
                Return ResourceManager.GetString("TooltipTop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip track.
        '''</summary>
        Friend Shared ReadOnly Property TooltipTrk() As String
            Get
                Return ResourceManager.GetString("TooltipTrk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tooltip waypoint.
        '''</summary>
        Friend Shared ReadOnly Property TooltipWpt() As String
            Get
                Return ResourceManager.GetString("TooltipWpt", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Toponym saved: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TopSaved() As String
            Get
                Return ResourceManager.GetString("TopSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track densify: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property TrackDensify() As String
            Get
                Return ResourceManager.GetString("TrackDensify", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track simplify: {0}, {1}.
        '''</summary>
        Friend Shared ReadOnly Property TrackSimplify() As String
            Get
                Return ResourceManager.GetString("TrackSimplify", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track smoothing: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TrackSmoothing() As String
            Get
                Return ResourceManager.GetString("TrackSmoothing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Trasf OK.
        '''</summary>
        Friend Shared ReadOnly Property TrasfOk() As String
            Get
                Return ResourceManager.GetString("TrasfOk", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track exists.
        '''</summary>
        Friend Shared ReadOnly Property TrkExists() As String
            Get
                Return ResourceManager.GetString("TrkExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph altitude total downhill.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraAltTotDownhill() As String
            Get
                Return ResourceManager.GetString("TrkGraAltTotDownhill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph altitude total uphill.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraAltTotUphill() As String
            Get
                Return ResourceManager.GetString("TrkGraAltTotUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph altitude.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraAltitude() As String
            Get
                Return ResourceManager.GetString("TrkGraAltitude", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph ascent.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraAscent() As String
            Get
                Return ResourceManager.GetString("TrkGraAscent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph descent.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraDescent() As String
            Get
                Return ResourceManager.GetString("TrkGraDescent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph distance total.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraDisTotal() As String
            Get
                Return ResourceManager.GetString("TrkGraDisTotal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph distance.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraDistance() As String
            Get
                Return ResourceManager.GetString("TrkGraDistance", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated effort.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstEffort() As String
            Get
                Return ResourceManager.GetString("TrkGraEstEffort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated effort average.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstEffortAve() As String
            Get
                Return ResourceManager.GetString("TrkGraEstEffortAve", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated kcal.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstKcal() As String
            Get
                Return ResourceManager.GetString("TrkGraEstKcal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated sun exposure.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstSunExposure() As String
            Get
                Return ResourceManager.GetString("TrkGraEstSunExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated temperature.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstTemperature() As String
            Get
                Return ResourceManager.GetString("TrkGraEstTemperature", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph estimated weight lost kg.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraEstWeiLostKg() As String
            Get
                Return ResourceManager.GetString("TrkGraEstWeiLostKg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension a temp.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtATemp() As String
            Get
                Return ResourceManager.GetString("TrkGraExtATemp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension cad.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtCad() As String
            Get
                Return ResourceManager.GetString("TrkGraExtCad", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension depth.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtDepth() As String
            Get
                Return ResourceManager.GetString("TrkGraExtDepth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension HR.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtHR() As String
            Get
                Return ResourceManager.GetString("TrkGraExtHR", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension speed.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtSpeed() As String
            Get
                Return ResourceManager.GetString("TrkGraExtSpeed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph extension w temp.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraExtWTemp() As String
            Get
                Return ResourceManager.GetString("TrkGraExtWTemp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph hour start travel.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraHouStartTravel() As String
            Get
                Return ResourceManager.GetString("TrkGraHouStartTravel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph rate uphill.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraRateUphill() As String
            Get
                Return ResourceManager.GetString("TrkGraRateUphill", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph slope.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraSlope() As String
            Get
                Return ResourceManager.GetString("TrkGraSlope", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph speed average.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraSpeAverage() As String
            Get
                Return ResourceManager.GetString("TrkGraSpeAverage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph speed.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraSpeed() As String
            Get
                Return ResourceManager.GetString("TrkGraSpeed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph time total.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraTimTotal() As String
            Get
                Return ResourceManager.GetString("TrkGraTimTotal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph time.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraTime() As String
            Get
                Return ResourceManager.GetString("TrkGraTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph track comment.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraTrkComment() As String
            Get
                Return ResourceManager.GetString("TrkGraTrkComment", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph track description.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraTrkDescription() As String
            Get
                Return ResourceManager.GetString("TrkGraTrkDescription", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track graph track name.
        '''</summary>
        Friend Shared ReadOnly Property TrkGraTrkName() As String
            Get
                Return ResourceManager.GetString("TrkGraTrkName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track performance.
        '''</summary>
        Friend Shared ReadOnly Property TrkPerformance() As String
            Get
                Return ResourceManager.GetString("TrkPerformance", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Track saved: {0}.
        '''</summary>
        Friend Shared ReadOnly Property TrkSaved() As String
            Get
                Return ResourceManager.GetString("TrkSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unit time.
        '''</summary>
        Friend Shared ReadOnly Property UMTime() As String
            Get
                Return ResourceManager.GetString("UMTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable compute map bounds.
        '''</summary>
        Friend Shared ReadOnly Property UnableComputeMapBounds() As String
            Get
                Return ResourceManager.GetString("UnableComputeMapBounds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable connect internet.
        '''</summary>
        Friend Shared ReadOnly Property UnableConnectInternet() As String
            Get
                Return ResourceManager.GetString("UnableConnectInternet", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable copy image.
        '''</summary>
        Friend Shared ReadOnly Property UnableCopyImage() As String
            Get
                Return ResourceManager.GetString("UnableCopyImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable print image.
        '''</summary>
        Friend Shared ReadOnly Property UnablePrintImage() As String
            Get
                Return ResourceManager.GetString("UnablePrintImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable save file: {0}.
        '''</summary>
        Friend Shared ReadOnly Property UnableSaveFile() As String
            Get
                Return ResourceManager.GetString("UnableSaveFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable save image: {0}.
        '''</summary>
        Friend Shared ReadOnly Property UnableSaveImage() As String
            Get
                Return ResourceManager.GetString("UnableSaveImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable to create TFW file.
        '''</summary>
        Friend Shared ReadOnly Property UnableToCreateTFWFile() As String
            Get
                Return ResourceManager.GetString("UnableToCreateTFWFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable to get image.
        '''</summary>
        Friend Shared ReadOnly Property UnableToGetImage() As String
            Get
                Return ResourceManager.GetString("UnableToGetImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unable to paste image.
        '''</summary>
        Friend Shared ReadOnly Property UnableToPasteImage() As String
            Get
                Return ResourceManager.GetString("UnableToPasteImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unavailable coordinate.
        '''</summary>
        Friend Shared ReadOnly Property UnavailableCoord() As String
            Get
                Return ResourceManager.GetString("UnavailableCoord", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Version.
        '''</summary>
        Friend Shared ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Versione demo dati dimostrativi.
        '''</summary>
        Friend Shared ReadOnly Property VersioneDemoDatiDimostrativi() As String
            Get
                Return ResourceManager.GetString("VersioneDemoDatiDimostrativi", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Visit link.
        '''</summary>
        Friend Shared ReadOnly Property VisitLink() As String
            Get
                Return ResourceManager.GetString("VisitLink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Web server missing data.
        '''</summary>
        Friend Shared ReadOnly Property WebServerMissingData() As String
            Get
                Return ResourceManager.GetString("WebServerMissingData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Waypoint saved: {0}.
        '''</summary>
        Friend Shared ReadOnly Property WptSaved() As String
            Get
                Return ResourceManager.GetString("WptSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Writing.
        '''</summary>
        Friend Shared ReadOnly Property Writing() As String
            Get
                Return ResourceManager.GetString("Writing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zoom limited in trial: {0}.
        '''</summary>
        Friend Shared ReadOnly Property ZoomLimitedInTrial() As String
            Get
                Return ResourceManager.GetString("ZoomLimitedInTrial", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zoom out range.
        '''</summary>
        Friend Shared ReadOnly Property ZoomOutRange() As String
            Get
                Return ResourceManager.GetString("ZoomOutRange", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
