Partial Class frmMdi
    Inherits WinForm.FormPlus

    Friend WithEvents mnuGpxConvertGpxToVect As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator32 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxConvertRteToTrk As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxConvertTrkToRte As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator33 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuGpxConvertTopToWpt As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuGpxConvertWptToTop As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuExportShp As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuExportVect As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuImportDownloadOSMData As System.Windows.Forms.RibbonButton
    Friend WithEvents tabManagementImportExportVect As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuMapVectChangeTheme As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapListThemes As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator27 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuMapDownloadDemFiles As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator26 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuMapModifyInfoParam As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuMapModifyGridParam As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavGpsActive As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavNmeaActive As System.Windows.Forms.RibbonButton
    Friend WithEvents tabNavigationNavigate As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonSeparator34 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuNavSimulator As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavSimulatorFile As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator35 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuNavTools As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavNavigationData As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavNavigateTo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavCompass As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavSatellitesMap As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavSatellites As System.Windows.Forms.RibbonButton
    Friend WithEvents tabNavigation As System.Windows.Forms.RibbonTab
    Friend WithEvents tabNavigationRecording As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuNavRecordGpsTrack As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator36 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuNavGpsTrackStatistics As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavGpsTrackGraphs As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator37 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuNavSaveWaypointPosition As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavModes As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuNavProximityWaypoint As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuNavSwitchMapsOnNav As System.Windows.Forms.RibbonCheckBox
End Class
