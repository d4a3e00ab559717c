' Declares the controls and state fields of a form class derived from WinForm.FormPlus. The first
' group holds the file and folder dialogs, a tabbed status bar with three StatusStrip controls and
' their labels, a docking panel, and the ribbon tabs, panels, buttons, checkboxes and separators.
' Declaring these WithEvents lets event handlers in this class bind to them through Handles
' clauses. The user-variable fields that follow hold ribbon settings, quick-access buttons,
' status-bar sizing, working directories, sound paths and players, and navigation and logging
' state. Four WithEvents fields (mGPSComm, mTalker, mTalkerApi and frmShowProgressGoogleEarth) are
' created with New while the form instance is being constructed, so they already exist when the
' constructor body runs.
Imports Cartography
Imports WinForm

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The form holds one instance of each dialog, so settings left on a dialog, such as a filter
    ''' or an initial folder, stay on that instance between uses; WithEvents lets handlers in this
    ''' class respond to the dialog's events.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' The status bar is made of a panel, a TabControlPlus, four TabPage fields and the StatusStrip
    ''' and label fields that follow; the field order here does not show which strip sits on which
    ''' page.
    ''' </summary>
    Friend WithEvents pnlStatusbar As System.Windows.Forms.Panel
    Friend WithEvents tabStatusbar As WinForm.TabControlPlus
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tbpCursor As System.Windows.Forms.TabPage
    Friend WithEvents tbpMap As System.Windows.Forms.TabPage
    Friend WithEvents tbpClose As System.Windows.Forms.TabPage
    Friend WithEvents StatusStripMap As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' stsLblDimens1 is a different field from stsLblDimens, declared further down with the cursor
    ''' labels, so updating one leaves the other unchanged.
    ''' </summary>
    Friend WithEvents stsLblDimens1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblScale As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblDistance As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblArea As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblObjectsLocked As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblDatum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblProj As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripGeneral As System.Windows.Forms.StatusStrip
    Friend WithEvents stsLblNumWaypoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumRoutes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumTracks As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblReceiveOkMapStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblSendOkMapStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCursor As System.Windows.Forms.StatusStrip
    Friend WithEvents stsLblDimens As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblMouseX As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblMouseY As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' There are three independent coordinate labels, stsLblCoordinates, stsLblCoordinates2 and
    ''' stsLblCoordinates3; the third is declared further down, after DockPanel1.
    ''' </summary>
    Friend WithEvents stsLblCoordinates As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblElevation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumToponyms As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumPhotos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblZoom As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' DockPanel1 is a WeifenLuo docking-library control, not a standard WinForms container, so
    ''' windows placed in it follow that library's docking model.
    ''' </summary>
    Friend WithEvents DockPanel1 As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents stsLblAutoInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The ribbon fields are not listed by tab: panels such as tabManagementGpx and
    ''' tabManagementMap appear among the buttons, so the field order says nothing about where a
    ''' control appears on the ribbon.
    ''' </summary>
    Friend WithEvents mnuMapModify As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator28 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxTracksPerformance As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxTracksStatistics As System.Windows.Forms.RibbonButton
    Friend WithEvents tabManagementGpx As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuGpxDownloadOSMWpt As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxCopySelectedGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator29 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxAllColorTrk As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxAllColorRte As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator30 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxUndo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxRedo As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator31 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxConversions As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxConvertVectToGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavCenterMapOnNav As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuNavSendPositionOkMap As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabNavigationRemoteData As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuNavReceiveOkMap As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavRemoteListDevices As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavRemoteClearDevices As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator25 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuMapInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator23 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuViewGridLatLonLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewGridLatLon As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabViewGrids As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuViewGridMet As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewGridMetLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewVectLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewVectData As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabViewVectorial As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuViewPhotos As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewToponyms As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents RibbonSeparator22 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuViewMapComments As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewMapIcons As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabViewMapFeatures As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuViewTracksBearing As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewTracksBands As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewTracksPos As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewTracksFeatures As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuViewTracksProxCircle As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuMapMerge As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapWarp As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapResize As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapCrop As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapRotate As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapTiling As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapManage As System.Windows.Forms.RibbonButton
    Friend WithEvents tabManagementMap As System.Windows.Forms.RibbonPanel
    Friend WithEvents tabManagement As System.Windows.Forms.RibbonTab
    Friend WithEvents mnuViewNavBearing As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewNavProxCircle As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewNav As System.Windows.Forms.RibbonButton
    Friend WithEvents tabViewNavigation As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuViewDemLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewDemBounds As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents RibbonSeparator24 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuToolRoutingPoint As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolRoutingReset As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtCreateHillshade As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator39 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtIdentifyCRS As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuRoutingInvert As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindGpxsInsideMap As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator53 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuMapsIndex As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxsIndex As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNewWebMap As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator40 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonButton1 As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButton2 As System.Windows.Forms.RibbonButton
    ''' <summary>
    ''' mnuQuickNewRasterMap and mnuQuickNewVectMap are RibbonCheckBox fields. They are separate
    ''' from the RibbonButton fields mQuickNewRasterMap and mQuickNewVectMap in the user variables,
    ''' whose names differ only by the mnu/m prefix.
    ''' </summary>
    Friend WithEvents mnuQuickNewRasterMap As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuQuickNewVectMap As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents RibbonSeparator54 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtAlmanac As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavCenter As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuShowMap3D As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtHelp As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtHelpTopics As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtTutorials As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator55 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtRateOnGoogle As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator56 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtAbout As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxTrackGen As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator58 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator57 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuToolResetArea As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuViewWptTrkRteBounds As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewWptTrkRteLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents RibbonSeparator59 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator60 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxMoveSelectedGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator41 As System.Windows.Forms.RibbonSeparator
    ''' <summary>
    ''' A single ToolTip component serves the form, so tip text is registered per control on this
    ''' one instance instead of being stored on each control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'To access form in background thread

#Region "User variables"

    ''' <summary>
    ''' This field has no initializer, so it is Nothing until something assigns it; reading its
    ''' members before that throws a NullReferenceException.
    ''' </summary>
    Private mRibbonSettings As XsdRibbonSettings.ribbonSettings
    ''' <summary>
    ''' These quick-access buttons are declared without New and stay Nothing until they are created
    ''' and assigned. Unlike the designer fields they are not WithEvents, so their events can only
    ''' be wired with AddHandler, not with a Handles clause.
    ''' </summary>
    Private mQuickFileManager As RibbonButton
    Private mQuickNewWebMap As RibbonButton
    Private mQuickNewRasterMap As RibbonButton
    Private mQuickNewVectMap As RibbonButton
    Private mQuickLoadProject As RibbonButton
    Private mQuickLoadMap As RibbonButton
    Private mQuickLoadGpxData As RibbonButton
    Private mQuickLoadToponyms As RibbonButton
    Private mQuickLoadPhotos As RibbonButton
    Private mQuickSaveProject As RibbonButton
    Private mQuickSaveMap As RibbonButton
    Private mQuickSaveGpx As RibbonButton
    Private mQuickSaveToponyms As RibbonButton
    Private mQuickSavePhotos As RibbonButton
    Private mQuickListWaypoints As RibbonButton
    Private mQuickListTracks As RibbonButton
    Private mQuickListRoutes As RibbonButton
    Private mQuickListToponyms As RibbonButton
    Private mQuickListPhotos As RibbonButton
    Private mQuickUtPreferences As RibbonButton

    ''' <summary>
    ''' Both heights and the tab count are Integer fields that start at 0, so a height applied
    ''' before it has been set would give the bar a height of zero.
    ''' </summary>
    Private mStatusBarOpenedHeight As Integer 'Statusbar's height, setted by the user
    Private mStatusBarClosedHeight As Integer 'Statusbar's height when is hided
    Private mStatusbarTabCount As Integer

    'For restarting

    Private mUndoRedoOnGpxChanges As Boolean 'if False must be reset

    ''' <summary>
    ''' Both directory strings start as Nothing, not as an empty string, until they are assigned; a
    ''' check for an unset directory has to allow for Nothing.
    ''' </summary>
    Private mDemgDirectorySRTM As String 'Working directory to save SRTM elevation data files
    Private mDemgDirectoryOthers As String 'Working directory to save other elevation data files

#End Region

    ''' <summary>
    ''' Only the file paths are stored here. The SoundPlayer fields below are separate objects, and
    ''' a player reads its file only from the location given to it.
    ''' </summary>
    Private mFileSoundWptProximityApproach As String 'Application path + /audio/sound_wpt_proximity_approach.wav
    Private mFileSoundWptApproach As String 'Application path + /audio/sound_wpt_approach.wav
    Private mFileSoundAnchorAlarm As String 'Application path + /audio/sound_anchor_alarm.wav

    'Coordinates for calculating roads with Router class
    Friend mCooRouting As List(Of FunctionsCoord.GeoCoordRad)

    ''' <summary>
    ''' There are four players and only three sound-path fields above; each player is declared
    ''' without New, so it is Nothing until created, and calling Play on it before then throws.
    ''' </summary>
    Private mSoundWptProx As Media.SoundPlayer 'Object for playing sound when a waypoint is approaching
    Private mSoundWptNavig As Media.SoundPlayer 'Object for playing sound when a waypoint is reached
    Private mSoundRteWptNavig As Media.SoundPlayer 'Object for playing sound when a waypoint of a route is reached
    Private mSoundAnchorAlarm As Media.SoundPlayer 'Object for playing alarm when the object exceed a radius

    ''' <summary>
    ''' The field initializer creates this object while the form instance is being constructed,
    ''' before the constructor body runs. Because the field is WithEvents, assigning a new GPSComm
    ''' to it detaches the Handles-bound handlers from the old object and attaches them to the new
    ''' one.
    ''' </summary>
    Friend WithEvents mGPSComm As New GPSComm()
    ''' <summary>
    ''' This field holds an earlier NavigationType so that a later value can be compared with it; it
    ''' has no initializer, so it starts at the type's default value.
    ''' </summary>
    Private mOldNavigation As App.NavigationType 'To manage change of menu
    ''' <summary>
    ''' The field is Nothing until a track is assigned, so any code that adds to the active log has
    ''' to check for Nothing first.
    ''' </summary>
    Private mTrkActiveLog As XsdGpx.trkType 'Current Gpx track for log

    ''' <summary>
    ''' Like mGPSComm, both talker objects are built together with the form and exist as long as
    ''' these fields refer to them; as WithEvents fields, their events reach the Handles clauses in
    ''' this class.
    ''' </summary>
    Friend WithEvents mTalker As New Talker()
    Friend WithEvents mTalkerApi As New TalkerApi()

#Region "Google Earth interaction"

    ''' <summary>
    ''' One progress form is constructed together with this form. If that instance is disposed, the
    ''' field still refers to the disposed object and showing it again throws an
    ''' ObjectDisposedException, so a new instance has to be assigned first.
    ''' </summary>
    Friend WithEvents frmShowProgressGoogleEarth As New frmShowProgressStop()

#End Region

#Region "Audio data"

#End Region

End Class
