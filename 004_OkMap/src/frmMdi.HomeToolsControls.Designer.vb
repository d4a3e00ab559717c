Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    Friend WithEvents mnuZoomItem11 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem12 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem13 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem14 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem15 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem16 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem17 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabHomeShow As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuShowFullScreen As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuShowThumbnail As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuShowLens As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFileManager As System.Windows.Forms.RibbonButton
    Friend WithEvents tabHomeFileManager As System.Windows.Forms.RibbonPanel
    Friend WithEvents tabHome As System.Windows.Forms.RibbonTab
    Friend WithEvents tabHomeTools As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuToolSelect As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolSelectAdd As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolSelectRect As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator50 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuToolEraser As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewGeorefPoint As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewWaypoint As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewTrack As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewRoute As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewToponym As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewMapIcon As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewMapComment As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewPoint As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewMultipoint As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewPolyline As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewPolygon As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolNewPie As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolDistance As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolArea As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuToolResetDistance As System.Windows.Forms.RibbonButton
    Friend WithEvents tabHomeMode As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuModeLockObjOnMap As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuModeAutoInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuModeRefresh As System.Windows.Forms.RibbonButton
    Friend WithEvents tabHomeFind As System.Windows.Forms.RibbonPanel
End Class
