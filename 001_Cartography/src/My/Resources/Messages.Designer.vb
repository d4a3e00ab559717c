Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Messages

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Cartography.Messages", GetType(Messages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property BrowserNotFound() As String
            Get
                Return ResourceManager.GetString("BrowserNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotGetCoordinates() As String
            Get
                Return ResourceManager.GetString("CannotGetCoordinates", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotGetPlace() As String
            Get
                Return ResourceManager.GetString("CannotGetPlace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CellHeightMustBeGreaterZero() As String
            Get
                Return ResourceManager.GetString("CellHeightMustBeGreaterZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CellWidthMustBeGreaterZero() As String
            Get
                Return ResourceManager.GetString("CellWidthMustBeGreaterZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConcavePolygonsAreNotSupported() As String
            Get
                Return ResourceManager.GetString("ConcavePolygonsAreNotSupported", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CoordDatum() As String
            Get
                Return ResourceManager.GetString("CoordDatum", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Coordinates() As String
            Get
                Return ResourceManager.GetString("Coordinates", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DataTableNoColumns() As String
            Get
                Return ResourceManager.GetString("DataTableNoColumns", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DataTypeUnsupportedForField() As String
            Get
                Return ResourceManager.GetString("DataTypeUnsupportedForField", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DatumNotSupp() As String
            Get
                Return ResourceManager.GetString("DatumNotSupp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldDescriptorIncomplete() As String
            Get
                Return ResourceManager.GetString("DbfFieldDescriptorIncomplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldLengthExceedsLimit() As String
            Get
                Return ResourceManager.GetString("DbfFieldLengthExceedsLimit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldLengthInvalid() As String
            Get
                Return ResourceManager.GetString("DbfFieldLengthInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldNameDuplicate() As String
            Get
                Return ResourceManager.GetString("DbfFieldNameDuplicate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldNameExceedsMaxLength() As String
            Get
                Return ResourceManager.GetString("DbfFieldNameExceedsMaxLength", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldNameInvalid() As String
            Get
                Return ResourceManager.GetString("DbfFieldNameInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldNameInvalidArgument() As String
            Get
                Return ResourceManager.GetString("DbfFieldNameInvalidArgument", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldNameNonAscii() As String
            Get
                Return ResourceManager.GetString("DbfFieldNameNonAscii", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldTypeUnsupported() As String
            Get
                Return ResourceManager.GetString("DbfFieldTypeUnsupported", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFieldValueExceedsLength() As String
            Get
                Return ResourceManager.GetString("DbfFieldValueExceedsLength", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfFloatingPointValueInvalid() As String
            Get
                Return ResourceManager.GetString("DbfFloatingPointValueInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfHeaderIncomplete() As String
            Get
                Return ResourceManager.GetString("DbfHeaderIncomplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfHeaderInvalid() As String
            Get
                Return ResourceManager.GetString("DbfHeaderInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfHeaderLengthInvalid() As String
            Get
                Return ResourceManager.GetString("DbfHeaderLengthInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfHeaderTooLarge() As String
            Get
                Return ResourceManager.GetString("DbfHeaderTooLarge", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfNumericFieldTooWide() As String
            Get
                Return ResourceManager.GetString("DbfNumericFieldTooWide", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfNumericFieldValueExceedsLength() As String
            Get
                Return ResourceManager.GetString("DbfNumericFieldValueExceedsLength", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfNumericValueInvalid() As String
            Get
                Return ResourceManager.GetString("DbfNumericValueInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfRecordIncomplete() As String
            Get
                Return ResourceManager.GetString("DbfRecordIncomplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfRecordLengthMismatch() As String
            Get
                Return ResourceManager.GetString("DbfRecordLengthMismatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfRecordsIncomplete() As String
            Get
                Return ResourceManager.GetString("DbfRecordsIncomplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfRecordTooLarge() As String
            Get
                Return ResourceManager.GetString("DbfRecordTooLarge", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfTimestampFieldLengthInvalid() As String
            Get
                Return ResourceManager.GetString("DbfTimestampFieldLengthInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DbfTooManyRecords() As String
            Get
                Return ResourceManager.GetString("DbfTooManyRecords", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DemFileIndexed() As String
            Get
                Return ResourceManager.GetString("DemFileIndexed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DemFileNotIndexed() As String
            Get
                Return ResourceManager.GetString("DemFileNotIndexed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DemFileNotOpened() As String
            Get
                Return ResourceManager.GetString("DemFileNotOpened", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DemUnableOpenFile() As String
            Get
                Return ResourceManager.GetString("DemUnableOpenFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DemUnableOpenFolder() As String
            Get
                Return ResourceManager.GetString("DemUnableOpenFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescEast() As String
            Get
                Return ResourceManager.GetString("DescEast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescLat() As String
            Get
                Return ResourceManager.GetString("DescLat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescLon() As String
            Get
                Return ResourceManager.GetString("DescLon", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescNorth() As String
            Get
                Return ResourceManager.GetString("DescNorth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DirMustStartWithSlash() As String
            Get
                Return ResourceManager.GetString("DirMustStartWithSlash", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrCoordinate() As String
            Get
                Return ResourceManager.GetString("ErrCoordinate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileNameInvalid() As String
            Get
                Return ResourceManager.GetString("FileNameInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileNotDem() As String
            Get
                Return ResourceManager.GetString("FileNotDem", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileNotFound() As String
            Get
                Return ResourceManager.GetString("FileNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileNotSpecified() As String
            Get
                Return ResourceManager.GetString("FileNotSpecified", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GarminPVTNavigationActive() As String
            Get
                Return ResourceManager.GetString("GarminPVTNavigationActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GenerationPointsExceedMaximum() As String
            Get
                Return ResourceManager.GetString("GenerationPointsExceedMaximum", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Geocoding() As String
            Get
                Return ResourceManager.GetString("Geocoding", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffConfigurationNotSupp() As String
            Get
                Return ResourceManager.GetString("GeoTiffConfigurationNotSupp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffErrorDecodingTags() As String
            Get
                Return ResourceManager.GetString("GeoTiffErrorDecodingTags", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffErrorEncodingTags() As String
            Get
                Return ResourceManager.GetString("GeoTiffErrorEncodingTags", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffFewGeocentricPoints() As String
            Get
                Return ResourceManager.GetString("GeoTiffFewGeocentricPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffGeocentricNotSupp() As String
            Get
                Return ResourceManager.GetString("GeoTiffGeocentricNotSupp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffNoPointsNoModelTransf() As String
            Get
                Return ResourceManager.GetString("GeoTiffNoPointsNoModelTransf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffNotSuppAngularUnit() As String
            Get
                Return ResourceManager.GetString("GeoTiffNotSuppAngularUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffNotSuppLengthUnit() As String
            Get
                Return ResourceManager.GetString("GeoTiffNotSuppLengthUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GeoTiffWrongModelType() As String
            Get
                Return ResourceManager.GetString("GeoTiffWrongModelType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GpsGarminPvtActive() As String
            Get
                Return ResourceManager.GetString("GpsGarminPvtActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GPSNavigationActive() As String
            Get
                Return ResourceManager.GetString("GPSNavigationActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IndexedFiles() As String
            Get
                Return ResourceManager.GetString("IndexedFiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidCoord() As String
            Get
                Return ResourceManager.GetString("InvalidCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidFile() As String
            Get
                Return ResourceManager.GetString("InvalidFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidFirstPolygonEdge() As String
            Get
                Return ResourceManager.GetString("InvalidFirstPolygonEdge", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidFtpUri() As String
            Get
                Return ResourceManager.GetString("InvalidFtpUri", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidHref() As String
            Get
                Return ResourceManager.GetString("InvalidHref", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNumberScanlineIntersection() As String
            Get
                Return ResourceManager.GetString("InvalidNumberScanlineIntersection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidOLC() As String
            Get
                Return ResourceManager.GetString("InvalidOLC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidOLCLenth() As String
            Get
                Return ResourceManager.GetString("InvalidOLCLenth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidZone() As String
            Get
                Return ResourceManager.GetString("InvalidZone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvProjName() As String
            Get
                Return ResourceManager.GetString("InvProjName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property KValSameRank() As String
            Get
                Return ResourceManager.GetString("KValSameRank", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManagedExtensions() As String
            Get
                Return ResourceManager.GetString("ManagedExtensions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapAddOns() As String
            Get
                Return ResourceManager.GetString("MapAddOns", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapAutoroutingNoResults() As String
            Get
                Return ResourceManager.GetString("MapAutoroutingNoResults", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapBounds() As String
            Get
                Return ResourceManager.GetString("MapBounds", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCenterCoord() As String
            Get
                Return ResourceManager.GetString("MapCenterCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCenterLat() As String
            Get
                Return ResourceManager.GetString("MapCenterLat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCenterLineAzimuth() As String
            Get
                Return ResourceManager.GetString("MapCenterLineAzimuth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCenterLineBearing() As String
            Get
                Return ResourceManager.GetString("MapCenterLineBearing", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCenterLon() As String
            Get
                Return ResourceManager.GetString("MapCenterLon", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCharacteristics() As String
            Get
                Return ResourceManager.GetString("MapCharacteristics", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCoeffDir() As String
            Get
                Return ResourceManager.GetString("MapCoeffDir", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCoeffInv() As String
            Get
                Return ResourceManager.GetString("MapCoeffInv", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapCRS() As String
            Get
                Return ResourceManager.GetString("MapCRS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapDatum() As String
            Get
                Return ResourceManager.GetString("MapDatum", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapDescription() As String
            Get
                Return ResourceManager.GetString("MapDescription", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapEllipsoid() As String
            Get
                Return ResourceManager.GetString("MapEllipsoid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapFalseEast() As String
            Get
                Return ResourceManager.GetString("MapFalseEast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapFalseNorth() As String
            Get
                Return ResourceManager.GetString("MapFalseNorth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapFileName() As String
            Get
                Return ResourceManager.GetString("MapFileName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapFirstStdLat() As String
            Get
                Return ResourceManager.GetString("MapFirstStdLat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGCPError() As String
            Get
                Return ResourceManager.GetString("MapGCPError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGCPErrorMax() As String
            Get
                Return ResourceManager.GetString("MapGCPErrorMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGCPErrorMin() As String
            Get
                Return ResourceManager.GetString("MapGCPErrorMin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGCPErrorRMS() As String
            Get
                Return ResourceManager.GetString("MapGCPErrorRMS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGeoRef() As String
            Get
                Return ResourceManager.GetString("MapGeoRef", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapGrid() As String
            Get
                Return ResourceManager.GetString("MapGrid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapIdentification() As String
            Get
                Return ResourceManager.GetString("MapIdentification", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapImage() As String
            Get
                Return ResourceManager.GetString("MapImage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapIncrEast() As String
            Get
                Return ResourceManager.GetString("MapIncrEast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapIncrLatitude() As String
            Get
                Return ResourceManager.GetString("MapIncrLatitude", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapIncrLongitude() As String
            Get
                Return ResourceManager.GetString("MapIncrLongitude", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapIncrNorth() As String
            Get
                Return ResourceManager.GetString("MapIncrNorth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapLatitude() As String
            Get
                Return ResourceManager.GetString("MapLatitude", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapLocalMap() As String
            Get
                Return ResourceManager.GetString("MapLocalMap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapLongitude() As String
            Get
                Return ResourceManager.GetString("MapLongitude", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapLowerLeftCoord() As String
            Get
                Return ResourceManager.GetString("MapLowerLeftCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapLowerRightCoord() As String
            Get
                Return ResourceManager.GetString("MapLowerRightCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapMeters() As String
            Get
                Return ResourceManager.GetString("MapMeters", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapMetGrid() As String
            Get
                Return ResourceManager.GetString("MapMetGrid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapName() As String
            Get
                Return ResourceManager.GetString("MapName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumComments() As String
            Get
                Return ResourceManager.GetString("MapNumComments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumIcons() As String
            Get
                Return ResourceManager.GetString("MapNumIcons", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumMultipoints() As String
            Get
                Return ResourceManager.GetString("MapNumMultipoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumPies() As String
            Get
                Return ResourceManager.GetString("MapNumPies", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumPoints() As String
            Get
                Return ResourceManager.GetString("MapNumPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumPolygons() As String
            Get
                Return ResourceManager.GetString("MapNumPolygons", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumPolylines() As String
            Get
                Return ResourceManager.GetString("MapNumPolylines", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapNumThemes() As String
            Get
                Return ResourceManager.GetString("MapNumThemes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapOpacity() As String
            Get
                Return ResourceManager.GetString("MapOpacity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapPixel() As String
            Get
                Return ResourceManager.GetString("MapPixel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapPrimeMeridian() As String
            Get
                Return ResourceManager.GetString("MapPrimeMeridian", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapProjEast() As String
            Get
                Return ResourceManager.GetString("MapProjEast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapProjection() As String
            Get
                Return ResourceManager.GetString("MapProjection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapProjNorth() As String
            Get
                Return ResourceManager.GetString("MapProjNorth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapRotationAngle() As String
            Get
                Return ResourceManager.GetString("MapRotationAngle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapScale() As String
            Get
                Return ResourceManager.GetString("MapScale", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapScaleX() As String
            Get
                Return ResourceManager.GetString("MapScaleX", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapScaleXMtPixel() As String
            Get
                Return ResourceManager.GetString("MapScaleXMtPixel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapScaleY() As String
            Get
                Return ResourceManager.GetString("MapScaleY", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapScaleYMtPixel() As String
            Get
                Return ResourceManager.GetString("MapScaleYMtPixel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapSecondStdLat() As String
            Get
                Return ResourceManager.GetString("MapSecondStdLat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapSize() As String
            Get
                Return ResourceManager.GetString("MapSize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapUpperLeftCoord() As String
            Get
                Return ResourceManager.GetString("MapUpperLeftCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapUpperRightCoord() As String
            Get
                Return ResourceManager.GetString("MapUpperRightCoord", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapUTMEast() As String
            Get
                Return ResourceManager.GetString("MapUTMEast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapUTMNorth() As String
            Get
                Return ResourceManager.GetString("MapUTMNorth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapUTMZone() As String
            Get
                Return ResourceManager.GetString("MapUTMZone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapVectorialData() As String
            Get
                Return ResourceManager.GetString("MapVectorialData", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapWeb() As String
            Get
                Return ResourceManager.GetString("MapWeb", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapWebMap() As String
            Get
                Return ResourceManager.GetString("MapWebMap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapZIndex() As String
            Get
                Return ResourceManager.GetString("MapZIndex", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapZoom() As String
            Get
                Return ResourceManager.GetString("MapZoom", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MatrixDet0() As String
            Get
                Return ResourceManager.GetString("MatrixDet0", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MatrixMustBeNxN() As String
            Get
                Return ResourceManager.GetString("MatrixMustBeNxN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MaxNumberOfCellsExceeded() As String
            Get
                Return ResourceManager.GetString("MaxNumberOfCellsExceeded", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MissingFile() As String
            Get
                Return ResourceManager.GetString("MissingFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MissingOLC() As String
            Get
                Return ResourceManager.GetString("MissingOLC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MissingPlaceOLC() As String
            Get
                Return ResourceManager.GetString("MissingPlaceOLC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MustNumeric() As String
            Get
                Return ResourceManager.GetString("MustNumeric", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NMEANavigationActive() As String
            Get
                Return ResourceManager.GetString("NMEANavigationActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NMEANotActive() As String
            Get
                Return ResourceManager.GetString("NMEANotActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NMEASimulationActive() As String
            Get
                Return ResourceManager.GetString("NMEASimulationActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NMEASimulationFileActive() As String
            Get
                Return ResourceManager.GetString("NMEASimulationFileActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoLevelFitsImageSize() As String
            Get
                Return ResourceManager.GetString("NoLevelFitsImageSize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoParentForRoot() As String
            Get
                Return ResourceManager.GetString("NoParentForRoot", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoValidScanline() As String
            Get
                Return ResourceManager.GetString("NoValidScanline", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NullOrEmptyPoints() As String
            Get
                Return ResourceManager.GetString("NullOrEmptyPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NumericValueInvalidForField() As String
            Get
                Return ResourceManager.GetString("NumericValueInvalidForField", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PassSpacingMustBeGreaterZero() As String
            Get
                Return ResourceManager.GetString("PassSpacingMustBeGreaterZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PerformGeocoding() As String
            Get
                Return ResourceManager.GetString("PerformGeocoding", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PlaceToGeocoding() As String
            Get
                Return ResourceManager.GetString("PlaceToGeocoding", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PointsNoGood() As String
            Get
                Return ResourceManager.GetString("PointsNoGood", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PolygonMustBeClosed() As String
            Get
                Return ResourceManager.GetString("PolygonMustBeClosed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PolygonMustContainAtLeast3Vertices() As String
            Get
                Return ResourceManager.GetString("PolygonMustContainAtLeast3Vertices", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Projection() As String
            Get
                Return ResourceManager.GetString("Projection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjectionNotAvailable() As String
            Get
                Return ResourceManager.GetString("ProjectionNotAvailable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjNotSupp() As String
            Get
                Return ResourceManager.GetString("ProjNotSupp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RangeValue() As String
            Get
                Return ResourceManager.GetString("RangeValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResolutionMustBeGreaterThanZero() As String
            Get
                Return ResourceManager.GetString("ResolutionMustBeGreaterThanZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResolutionMustBeGreaterZero() As String
            Get
                Return ResourceManager.GetString("ResolutionMustBeGreaterZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SourceError() As String
            Get
                Return ResourceManager.GetString("SourceError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SourceTargetSame() As String
            Get
                Return ResourceManager.GetString("SourceTargetSame", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TargetExists() As String
            Get
                Return ResourceManager.GetString("TargetExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TargetFileExists() As String
            Get
                Return ResourceManager.GetString("TargetFileExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TooFewPoints() As String
            Get
                Return ResourceManager.GetString("TooFewPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableAutoRouting() As String
            Get
                Return ResourceManager.GetString("UnableAutoRouting", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableComputeMapBounds() As String
            Get
                Return ResourceManager.GetString("UnableComputeMapBounds", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableDetermineScanDirection() As String
            Get
                Return ResourceManager.GetString("UnableDetermineScanDirection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableParseLine() As String
            Get
                Return ResourceManager.GetString("UnableParseLine", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableParseWktFile() As String
            Get
                Return ResourceManager.GetString("UnableParseWktFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnableToCalculateMapScale() As String
            Get
                Return ResourceManager.GetString("UnableToCalculateMapScale", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnitOfMeasure() As String
            Get
                Return ResourceManager.GetString("UnitOfMeasure", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnknownPlace() As String
            Get
                Return ResourceManager.GetString("UnknownPlace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnmanagedExtension() As String
            Get
                Return ResourceManager.GetString("UnmanagedExtension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UTMZoneRequired() As String
            Get
                Return ResourceManager.GetString("UTMZoneRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WktUnrecognizedDatum() As String
            Get
                Return ResourceManager.GetString("WktUnrecognizedDatum", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongCalibrationSection() As String
            Get
                Return ResourceManager.GetString("WrongCalibrationSection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongMainPolygonBitmapSection() As String
            Get
                Return ResourceManager.GetString("WrongMainPolygonBitmapSection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongMapCalibrationSection() As String
            Get
                Return ResourceManager.GetString("WrongMapCalibrationSection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongMapFormat() As String
            Get
                Return ResourceManager.GetString("WrongMapFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongMapImageFormat() As String
            Get
                Return ResourceManager.GetString("WrongMapImageFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WrongTwoNavTag() As String
            Get
                Return ResourceManager.GetString("WrongTwoNavTag", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileErrSavingWkt() As String
            Get
                Return ResourceManager.GetString("FileErrSavingWkt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidShpType() As String
            Get
                Return ResourceManager.GetString("InvalidShpType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NotSuppShpType() As String
            Get
                Return ResourceManager.GetString("NotSuppShpType", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
