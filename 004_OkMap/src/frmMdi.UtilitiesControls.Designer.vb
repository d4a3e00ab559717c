Imports System.Resources

Partial Class frmMdi
    Inherits WinForm.FormPlus

    Friend WithEvents mnuViewMapsLab As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuViewMapsBounds As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabViewBounds As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuViewBounds As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtOSGeo4WConsole As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtXslt As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtGpsBabel As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtCoordConversions As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtDistAzimuth As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtDistConversions As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtBatchCoordConversions As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtConversions As System.Windows.Forms.RibbonButton
    Friend WithEvents tabUtilitiesProcedures As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuUtMapsCreateWkt As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtCreateToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtCreatePhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtMapsServer As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator9 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator7 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeperator6 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator10 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator18 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator2 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonSeparator4 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtRegister As System.Windows.Forms.RibbonButton
    Friend WithEvents tabUtilitiesRegister As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuUtWindowsFactoryDefault As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtWindowsCloseAll As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator49 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuUtStatusBarShow As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuUtWindowsLockDocking As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents tabUtilitiesWindows As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuUtPreferencesReset As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtPreferences As System.Windows.Forms.RibbonButton
    Friend WithEvents tabUtilitiesPreferences As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuUtGoogleEarth As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtGdalSrsInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtGdalInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtJnxInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtEcwInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtGeoTiffTags As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuUtProjectInfo As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuViewRoutesWptProxCircle As System.Windows.Forms.RibbonCheckBox
End Class
