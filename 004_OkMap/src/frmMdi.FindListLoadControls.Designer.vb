Partial Class frmMdi
    Inherits WinForm.FormPlus

    Friend WithEvents mnuFindCoordinates As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindCoordinatesReset As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindFiles As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindMapsNorth As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindMapsSouth As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindMapsEast As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindMapsWest As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuFindMapsOverlapping As System.Windows.Forms.RibbonButton

    Friend WithEvents tabHomeList As System.Windows.Forms.RibbonPanel
    Friend WithEvents mnuListWaypoints As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListTracks As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListRoutes As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListToponyms As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListPhotos As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator19 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuListMaps As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListMapsByPosition As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListGpxs As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListGpxsByPosition As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListOkMapDatabase As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListDatum As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListProjectionsPresets As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListMapsServers As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuListConversionUnits As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuQuickMinimize As System.Windows.Forms.RibbonCheckBox
    Friend WithEvents mnuAbout As System.Windows.Forms.RibbonOrbOptionButton
    Friend WithEvents mnuHelp As System.Windows.Forms.RibbonOrbOptionButton
    Friend WithEvents mnuCopyToClipboardMapScreenshot As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuCopyToClipboardMapImage As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuCopyToClipboard As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents RibbonSeparator1 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents mnuSaveMap As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator46 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuLoadRecentMaps As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuLoadMap As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator45 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuLoadClearRecentProjects As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuLoadRecentProjects As System.Windows.Forms.RibbonButton
    Friend WithEvents mnuLoadProject As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonSeparator44 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents mnuLoad As System.Windows.Forms.RibbonOrbMenuItem
End Class
