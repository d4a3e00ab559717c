Partial Class frmMdi
    Inherits WinForm.FormPlus

    Friend WithEvents mnuUtInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents tabUtilitiesMaps As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuUtMapsConv As System.Windows.Forms.RibbonButton
    Friend WithEvents tabUtilities As System.Windows.Forms.RibbonTab
    Friend WithEvents mnuViewWaypointsProxCircle As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuSaveMapScreenshot As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator17 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuCloseAllToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuCloseToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator16 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuCloseAllGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuCloseGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator15 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuClose As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents mnuClosePhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuCloseAllPhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuSaveAllPhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuSavePhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator13 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuSaveAllToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuSaveToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator12 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuSaveAllGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuSaveGpx As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator11 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuSaveMapImage As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator8 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuZoomItem01 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuSepZoom As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuZoomSel As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuZoomFit As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuZoomDec As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuZoomInc As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuZoom As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuZoomItem02 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem03 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem04 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem05 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem06 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem07 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem08 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem09 As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuZoomItem10 As System.Windows.Forms.RibbonCheckBox
End Class
