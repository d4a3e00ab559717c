Partial Class frmMdi
    Inherits WinForm.FormPlus

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        Me.mnuNewFileGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNewFileGpx.Image = Global.My.Resources.imgMdiRibbon.NewGpx
        Me.mnuNewFileGpx.LargeImage = Global.My.Resources.imgMdiRibbon.NewGpx
        Me.mnuNewFileGpx.Name = "mnuNewFileGpx"
        Me.mnuNewFileGpx.SmallImage = Global.My.Resources.imgMdiRibbon.NewGpx
        resources.ApplyResources(Me.mnuNewFileGpx, "mnuNewFileGpx")
        '
        'mnuNewFileToponyms
        '
        Me.mnuNewFileToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuNewFileToponyms.Image = Global.My.Resources.imgMdiRibbon.NewTop
        Me.mnuNewFileToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.NewTop
        Me.mnuNewFileToponyms.Name = "mnuNewFileToponyms"
        Me.mnuNewFileToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.NewTop
        resources.ApplyResources(Me.mnuNewFileToponyms, "mnuNewFileToponyms")
        '
        'mnuLoad
        '
        Me.mnuLoad.DrawDropDownIconsBar = False
        Me.mnuLoad.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoad.DropDownItems.Add(Me.RibbonSeparator44)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadProject)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadRecentProjects)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadClearRecentProjects)
        Me.mnuLoad.DropDownItems.Add(Me.RibbonSeparator45)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadMap)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadRecentMaps)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadClearRecentMaps)
        Me.mnuLoad.DropDownItems.Add(Me.RibbonSeparator46)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadGpxData)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadRecentGpxData)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadClearRecentGpxData)
        Me.mnuLoad.DropDownItems.Add(Me.RibbonSeparator47)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadToponyms)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadRecentToponyms)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadClearRecentToponyms)
        Me.mnuLoad.DropDownItems.Add(Me.RibbonSeparator48)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadPhotos)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadRecentPhotos)
        Me.mnuLoad.DropDownItems.Add(Me.mnuLoadClearRecentPhotos)
        Me.mnuLoad.Image = Global.My.Resources.imgMdiRibbon.Load
        Me.mnuLoad.LargeImage = Global.My.Resources.imgMdiRibbon.Load
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.SmallImage = Global.My.Resources.imgMdiRibbon.Load
        Me.mnuLoad.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoad, "mnuLoad")
        '
        'RibbonSeparator44
        '
        Me.RibbonSeparator44.Name = "RibbonSeparator44"
        resources.ApplyResources(Me.RibbonSeparator44, "RibbonSeparator44")
        '
        'mnuLoadProject
        '
        Me.mnuLoadProject.AltKey = ""
        Me.mnuLoadProject.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadProject.Image = Global.My.Resources.imgMdiRibbon.LoadProject
        Me.mnuLoadProject.LargeImage = Global.My.Resources.imgMdiRibbon.LoadProject
        Me.mnuLoadProject.Name = "mnuLoadProject"
        Me.mnuLoadProject.SmallImage = Global.My.Resources.imgMdiRibbon.LoadProject
        resources.ApplyResources(Me.mnuLoadProject, "mnuLoadProject")
        '
        'mnuLoadRecentProjects
        '
        Me.mnuLoadRecentProjects.DrawDropDownIconsBar = False
        Me.mnuLoadRecentProjects.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadRecentProjects.Image = Global.My.Resources.imgMdiRibbon.LoadRecentPrj
        Me.mnuLoadRecentProjects.LargeImage = Global.My.Resources.imgMdiRibbon.LoadRecentPrj
        Me.mnuLoadRecentProjects.Name = "mnuLoadRecentProjects"
        Me.mnuLoadRecentProjects.SmallImage = Global.My.Resources.imgMdiRibbon.LoadRecentPrj
        Me.mnuLoadRecentProjects.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoadRecentProjects, "mnuLoadRecentProjects")
        '
        'mnuLoadClearRecentProjects
        '
        Me.mnuLoadClearRecentProjects.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadClearRecentProjects.Image = Global.My.Resources.imgMdiRibbon.ClearRecentPrj
        Me.mnuLoadClearRecentProjects.LargeImage = Global.My.Resources.imgMdiRibbon.ClearRecentPrj
        Me.mnuLoadClearRecentProjects.Name = "mnuLoadClearRecentProjects"
        Me.mnuLoadClearRecentProjects.SmallImage = Global.My.Resources.imgMdiRibbon.ClearRecentPrj
        resources.ApplyResources(Me.mnuLoadClearRecentProjects, "mnuLoadClearRecentProjects")
        '
        'RibbonSeparator45
        '
        Me.RibbonSeparator45.Name = "RibbonSeparator45"
        resources.ApplyResources(Me.RibbonSeparator45, "RibbonSeparator45")
        '
        'mnuLoadMap
        '
        Me.mnuLoadMap.AltKey = ""
        Me.mnuLoadMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadMap.Image = Global.My.Resources.imgMdiRibbon.LoadMap
        Me.mnuLoadMap.LargeImage = Global.My.Resources.imgMdiRibbon.LoadMap
        Me.mnuLoadMap.Name = "mnuLoadMap"
        Me.mnuLoadMap.SmallImage = Global.My.Resources.imgMdiRibbon.LoadMap
        resources.ApplyResources(Me.mnuLoadMap, "mnuLoadMap")
        '
        'mnuLoadRecentMaps
        '
        Me.mnuLoadRecentMaps.DrawDropDownIconsBar = False
        Me.mnuLoadRecentMaps.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadRecentMaps.Image = Global.My.Resources.imgMdiRibbon.LoadRecentMap
        Me.mnuLoadRecentMaps.LargeImage = Global.My.Resources.imgMdiRibbon.LoadRecentMap
        Me.mnuLoadRecentMaps.Name = "mnuLoadRecentMaps"
        Me.mnuLoadRecentMaps.SmallImage = Global.My.Resources.imgMdiRibbon.LoadRecentMap
        Me.mnuLoadRecentMaps.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoadRecentMaps, "mnuLoadRecentMaps")
        '
        'mnuLoadClearRecentMaps
        '
        Me.mnuLoadClearRecentMaps.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadClearRecentMaps.Image = Global.My.Resources.imgMdiRibbon.ClearRecentMap
        Me.mnuLoadClearRecentMaps.LargeImage = Global.My.Resources.imgMdiRibbon.ClearRecentMap
        Me.mnuLoadClearRecentMaps.Name = "mnuLoadClearRecentMaps"
        Me.mnuLoadClearRecentMaps.SmallImage = Global.My.Resources.imgMdiRibbon.ClearRecentMap
        resources.ApplyResources(Me.mnuLoadClearRecentMaps, "mnuLoadClearRecentMaps")
        '
        'RibbonSeparator46
        '
        Me.RibbonSeparator46.Name = "RibbonSeparator46"
        resources.ApplyResources(Me.RibbonSeparator46, "RibbonSeparator46")
        '
        'mnuLoadGpxData
        '
        Me.mnuLoadGpxData.AltKey = ""
        Me.mnuLoadGpxData.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadGpxData.Image = Global.My.Resources.imgFileManager.LoadGpx
        Me.mnuLoadGpxData.LargeImage = Global.My.Resources.imgFileManager.LoadGpx
        Me.mnuLoadGpxData.Name = "mnuLoadGpxData"
        Me.mnuLoadGpxData.SmallImage = Global.My.Resources.imgMdiRibbon.LoadGpx
        resources.ApplyResources(Me.mnuLoadGpxData, "mnuLoadGpxData")
        '
        'mnuLoadRecentGpxData
        '
        Me.mnuLoadRecentGpxData.DrawDropDownIconsBar = False
        Me.mnuLoadRecentGpxData.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadRecentGpxData.Image = Global.My.Resources.imgMdiRibbon.LoadRecentGpx
        Me.mnuLoadRecentGpxData.LargeImage = Global.My.Resources.imgMdiRibbon.LoadRecentGpx
        Me.mnuLoadRecentGpxData.Name = "mnuLoadRecentGpxData"
        Me.mnuLoadRecentGpxData.SmallImage = Global.My.Resources.imgMdiRibbon.LoadRecentGpx
        Me.mnuLoadRecentGpxData.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoadRecentGpxData, "mnuLoadRecentGpxData")
        '
        'mnuLoadClearRecentGpxData
        '
        Me.mnuLoadClearRecentGpxData.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadClearRecentGpxData.Image = Global.My.Resources.imgMdiRibbon.ClearRecentGpx
        Me.mnuLoadClearRecentGpxData.LargeImage = Global.My.Resources.imgMdiRibbon.ClearRecentGpx
        Me.mnuLoadClearRecentGpxData.Name = "mnuLoadClearRecentGpxData"
        Me.mnuLoadClearRecentGpxData.SmallImage = Global.My.Resources.imgMdiRibbon.ClearRecentGpx
        resources.ApplyResources(Me.mnuLoadClearRecentGpxData, "mnuLoadClearRecentGpxData")
        '
        'RibbonSeparator47
        '
        Me.RibbonSeparator47.Name = "RibbonSeparator47"
        resources.ApplyResources(Me.RibbonSeparator47, "RibbonSeparator47")
        '
        'mnuLoadToponyms
        '
        Me.mnuLoadToponyms.AltKey = ""
        Me.mnuLoadToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadToponyms.Image = Global.My.Resources.imgMdiRibbon.LoadTop
        Me.mnuLoadToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.LoadTop
        Me.mnuLoadToponyms.Name = "mnuLoadToponyms"
        Me.mnuLoadToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.LoadTop
        resources.ApplyResources(Me.mnuLoadToponyms, "mnuLoadToponyms")
        '
        'mnuLoadRecentToponyms
        '
        Me.mnuLoadRecentToponyms.DrawDropDownIconsBar = False
        Me.mnuLoadRecentToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadRecentToponyms.Image = Global.My.Resources.imgMdiRibbon.LoadRecentTop
        Me.mnuLoadRecentToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.LoadRecentTop
        Me.mnuLoadRecentToponyms.Name = "mnuLoadRecentToponyms"
        Me.mnuLoadRecentToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.LoadRecentTop
        Me.mnuLoadRecentToponyms.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoadRecentToponyms, "mnuLoadRecentToponyms")
        '
        'mnuLoadClearRecentToponyms
        '
        Me.mnuLoadClearRecentToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadClearRecentToponyms.Image = Global.My.Resources.imgMdiRibbon.ClearRecentTop
        Me.mnuLoadClearRecentToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.ClearRecentTop
        Me.mnuLoadClearRecentToponyms.Name = "mnuLoadClearRecentToponyms"
        Me.mnuLoadClearRecentToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.ClearRecentTop
        resources.ApplyResources(Me.mnuLoadClearRecentToponyms, "mnuLoadClearRecentToponyms")
        '
        'RibbonSeparator48
        '
        Me.RibbonSeparator48.Name = "RibbonSeparator48"
        resources.ApplyResources(Me.RibbonSeparator48, "RibbonSeparator48")
        '
        'mnuLoadPhotos
        '
        Me.mnuLoadPhotos.AltKey = ""
        Me.mnuLoadPhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadPhotos.Image = Global.My.Resources.imgMdiRibbon.LoadPho
        Me.mnuLoadPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.LoadPho
        Me.mnuLoadPhotos.Name = "mnuLoadPhotos"
        Me.mnuLoadPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.LoadPho
        resources.ApplyResources(Me.mnuLoadPhotos, "mnuLoadPhotos")
        '
        'mnuLoadRecentPhotos
        '
        Me.mnuLoadRecentPhotos.DrawDropDownIconsBar = False
        Me.mnuLoadRecentPhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadRecentPhotos.Image = Global.My.Resources.imgMdiRibbon.LoadRecentPho
        Me.mnuLoadRecentPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.LoadRecentPho
        Me.mnuLoadRecentPhotos.Name = "mnuLoadRecentPhotos"
        Me.mnuLoadRecentPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.LoadRecentPho
        Me.mnuLoadRecentPhotos.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuLoadRecentPhotos, "mnuLoadRecentPhotos")
        '
        'mnuLoadClearRecentPhotos
        '
        Me.mnuLoadClearRecentPhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuLoadClearRecentPhotos.Image = Global.My.Resources.imgMdiRibbon.ClearRecentPho
        Me.mnuLoadClearRecentPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.ClearRecentPho
        Me.mnuLoadClearRecentPhotos.Name = "mnuLoadClearRecentPhotos"
        Me.mnuLoadClearRecentPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.ClearRecentPho
        resources.ApplyResources(Me.mnuLoadClearRecentPhotos, "mnuLoadClearRecentPhotos")
        '
        'mnuMerge
        '
        Me.mnuMerge.DrawDropDownIconsBar = False
        Me.mnuMerge.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMerge.DropDownItems.Add(Me.mnuMergeGpx)
        Me.mnuMerge.DropDownItems.Add(Me.mnuMergeToponyms)
        Me.mnuMerge.DropDownItems.Add(Me.mnuMergePhotos)
        Me.mnuMerge.Image = Global.My.Resources.imgMdiRibbon.Merge
        Me.mnuMerge.LargeImage = Global.My.Resources.imgMdiRibbon.Merge
        Me.mnuMerge.Name = "mnuMerge"
        Me.mnuMerge.SmallImage = Global.My.Resources.imgMdiRibbon.Merge
        Me.mnuMerge.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuMerge, "mnuMerge")
        '
        'mnuMergeGpx
        '
        Me.mnuMergeGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMergeGpx.Image = Global.My.Resources.imgMdiRibbon.MergeGpx
        Me.mnuMergeGpx.LargeImage = Global.My.Resources.imgMdiRibbon.MergeGpx
        Me.mnuMergeGpx.Name = "mnuMergeGpx"
        Me.mnuMergeGpx.SmallImage = Global.My.Resources.imgMdiRibbon.MergeGpx
        resources.ApplyResources(Me.mnuMergeGpx, "mnuMergeGpx")
        '
        'mnuMergeToponyms
        '
        Me.mnuMergeToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMergeToponyms.Image = Global.My.Resources.imgMdiRibbon.MergeTop
        Me.mnuMergeToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.MergeTop
        Me.mnuMergeToponyms.Name = "mnuMergeToponyms"
        Me.mnuMergeToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.MergeTop
        resources.ApplyResources(Me.mnuMergeToponyms, "mnuMergeToponyms")
        '
        'mnuMergePhotos
        '
        Me.mnuMergePhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuMergePhotos.Image = Global.My.Resources.imgMdiRibbon.MergePho
        Me.mnuMergePhotos.LargeImage = Global.My.Resources.imgMdiRibbon.MergePho
        Me.mnuMergePhotos.Name = "mnuMergePhotos"
        Me.mnuMergePhotos.SmallImage = Global.My.Resources.imgMdiRibbon.MergePho
        resources.ApplyResources(Me.mnuMergePhotos, "mnuMergePhotos")
        '
        'mnuSplit
        '
        Me.mnuSplit.DrawDropDownIconsBar = False
        Me.mnuSplit.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSplit.DropDownItems.Add(Me.mnuSplitGpx)
        Me.mnuSplit.Image = Global.My.Resources.imgMdiRibbon.Split
        Me.mnuSplit.LargeImage = Global.My.Resources.imgMdiRibbon.Split
        Me.mnuSplit.Name = "mnuSplit"
        Me.mnuSplit.SmallImage = Global.My.Resources.imgMdiRibbon.Split
        Me.mnuSplit.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuSplit, "mnuSplit")
        '
        'mnuSplitGpx
        '
        Me.mnuSplitGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSplitGpx.Image = Global.My.Resources.imgMdiRibbon.SplitGpx
        Me.mnuSplitGpx.LargeImage = Global.My.Resources.imgMdiRibbon.SplitGpx
        Me.mnuSplitGpx.Name = "mnuSplitGpx"
        Me.mnuSplitGpx.SmallImage = Global.My.Resources.imgMdiRibbon.SplitGpx
        resources.ApplyResources(Me.mnuSplitGpx, "mnuSplitGpx")
        '
        'mnuSave
        '
        Me.mnuSave.DrawDropDownIconsBar = False
        Me.mnuSave.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSave.DropDownItems.Add(Me.RibbonSeparator14)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveProject)
        Me.mnuSave.DropDownItems.Add(Me.RibbonSeparator6)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveMap)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveMapImage)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveMapScreenshot)
        Me.mnuSave.DropDownItems.Add(Me.RibbonSeparator11)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveGpx)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveAllGpx)
        Me.mnuSave.DropDownItems.Add(Me.RibbonSeparator12)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveToponyms)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveAllToponyms)
        Me.mnuSave.DropDownItems.Add(Me.RibbonSeparator13)
        Me.mnuSave.DropDownItems.Add(Me.mnuSavePhotos)
        Me.mnuSave.DropDownItems.Add(Me.mnuSaveAllPhotos)
        Me.mnuSave.Image = Global.My.Resources.imgMdiRibbon.Save
        Me.mnuSave.LargeImage = Global.My.Resources.imgMdiRibbon.Save
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.SmallImage = Global.My.Resources.imgMdiRibbon.Save
        Me.mnuSave.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'RibbonSeparator14
        '
        Me.RibbonSeparator14.Name = "RibbonSeparator14"
        resources.ApplyResources(Me.RibbonSeparator14, "RibbonSeparator14")
        '
        'mnuSaveProject
        '
        Me.mnuSaveProject.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveProject.Image = Global.My.Resources.imgMdiRibbon.SaveProject
        Me.mnuSaveProject.LargeImage = Global.My.Resources.imgMdiRibbon.SaveProject
        Me.mnuSaveProject.Name = "mnuSaveProject"
        Me.mnuSaveProject.SmallImage = Global.My.Resources.imgMdiRibbon.SaveProject
        resources.ApplyResources(Me.mnuSaveProject, "mnuSaveProject")
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        resources.ApplyResources(Me.RibbonSeparator6, "RibbonSeparator6")
        '
        'mnuSaveMap
        '
        Me.mnuSaveMap.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveMap.Image = Global.My.Resources.imgMdiRibbon.SaveMap
        Me.mnuSaveMap.LargeImage = Global.My.Resources.imgMdiRibbon.SaveMap
        Me.mnuSaveMap.Name = "mnuSaveMap"
        Me.mnuSaveMap.SmallImage = Global.My.Resources.imgMdiRibbon.SaveMap
        resources.ApplyResources(Me.mnuSaveMap, "mnuSaveMap")
        '
        'mnuSaveMapImage
        '
        Me.mnuSaveMapImage.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveMapImage.Image = Global.My.Resources.imgMdiRibbon.SaveImage
        Me.mnuSaveMapImage.LargeImage = Global.My.Resources.imgMdiRibbon.SaveImage
        Me.mnuSaveMapImage.Name = "mnuSaveMapImage"
        Me.mnuSaveMapImage.SmallImage = Global.My.Resources.imgMdiRibbon.SaveImage
        resources.ApplyResources(Me.mnuSaveMapImage, "mnuSaveMapImage")
        '
        'mnuSaveMapScreenshot
        '
        Me.mnuSaveMapScreenshot.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveMapScreenshot.Image = Global.My.Resources.imgMdiRibbon.SaveScreenshot
        Me.mnuSaveMapScreenshot.LargeImage = Global.My.Resources.imgMdiRibbon.SaveScreenshot
        Me.mnuSaveMapScreenshot.Name = "mnuSaveMapScreenshot"
        Me.mnuSaveMapScreenshot.SmallImage = Global.My.Resources.imgMdiRibbon.SaveScreenshot
        resources.ApplyResources(Me.mnuSaveMapScreenshot, "mnuSaveMapScreenshot")
        '
        'RibbonSeparator11
        '
        Me.RibbonSeparator11.Name = "RibbonSeparator11"
        resources.ApplyResources(Me.RibbonSeparator11, "RibbonSeparator11")
        '
        'mnuSaveGpx
        '
        Me.mnuSaveGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveGpx.Image = Global.My.Resources.imgMdiRibbon.SaveGpx
        Me.mnuSaveGpx.LargeImage = Global.My.Resources.imgMdiRibbon.SaveGpx
        Me.mnuSaveGpx.Name = "mnuSaveGpx"
        Me.mnuSaveGpx.SmallImage = Global.My.Resources.imgMdiRibbon.SaveGpx
        resources.ApplyResources(Me.mnuSaveGpx, "mnuSaveGpx")
        '
        'mnuSaveAllGpx
        '
        Me.mnuSaveAllGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveAllGpx.Image = Global.My.Resources.imgMdiRibbon.SaveAllGpx
        Me.mnuSaveAllGpx.LargeImage = Global.My.Resources.imgMdiRibbon.SaveAllGpx
        Me.mnuSaveAllGpx.Name = "mnuSaveAllGpx"
        Me.mnuSaveAllGpx.SmallImage = Global.My.Resources.imgMdiRibbon.SaveAllGpx
        resources.ApplyResources(Me.mnuSaveAllGpx, "mnuSaveAllGpx")
        '
        'RibbonSeparator12
        '
        Me.RibbonSeparator12.Name = "RibbonSeparator12"
        resources.ApplyResources(Me.RibbonSeparator12, "RibbonSeparator12")
        '
        'mnuSaveToponyms
        '
        Me.mnuSaveToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveToponyms.Image = Global.My.Resources.imgMdiRibbon.SaveTop
        Me.mnuSaveToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.SaveTop
        Me.mnuSaveToponyms.Name = "mnuSaveToponyms"
        Me.mnuSaveToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.SaveTop
        resources.ApplyResources(Me.mnuSaveToponyms, "mnuSaveToponyms")
        '
        'mnuSaveAllToponyms
        '
        Me.mnuSaveAllToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveAllToponyms.Image = Global.My.Resources.imgMdiRibbon.SaveAllTop
        Me.mnuSaveAllToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.SaveAllTop
        Me.mnuSaveAllToponyms.Name = "mnuSaveAllToponyms"
        Me.mnuSaveAllToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.SaveAllTop
        resources.ApplyResources(Me.mnuSaveAllToponyms, "mnuSaveAllToponyms")
        '
        'RibbonSeparator13
        '
        Me.RibbonSeparator13.Name = "RibbonSeparator13"
        resources.ApplyResources(Me.RibbonSeparator13, "RibbonSeparator13")
        '
        'mnuSavePhotos
        '
        Me.mnuSavePhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSavePhotos.Image = Global.My.Resources.imgMdiRibbon.SavePho
        Me.mnuSavePhotos.LargeImage = Global.My.Resources.imgMdiRibbon.SavePho
        Me.mnuSavePhotos.Name = "mnuSavePhotos"
        Me.mnuSavePhotos.SmallImage = Global.My.Resources.imgMdiRibbon.SavePho
        resources.ApplyResources(Me.mnuSavePhotos, "mnuSavePhotos")
        '
        'mnuSaveAllPhotos
        '
        Me.mnuSaveAllPhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuSaveAllPhotos.Image = Global.My.Resources.imgMdiRibbon.SaveAllPho
        Me.mnuSaveAllPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.SaveAllPho
        Me.mnuSaveAllPhotos.Name = "mnuSaveAllPhotos"
        Me.mnuSaveAllPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.SaveAllPho
        resources.ApplyResources(Me.mnuSaveAllPhotos, "mnuSaveAllPhotos")
        '
        'mnuClose
        '
        Me.mnuClose.DrawDropDownIconsBar = False
        Me.mnuClose.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuClose.DropDownItems.Add(Me.RibbonSeparator15)
        Me.mnuClose.DropDownItems.Add(Me.mnuCloseGpx)
        Me.mnuClose.DropDownItems.Add(Me.mnuCloseAllGpx)
        Me.mnuClose.DropDownItems.Add(Me.RibbonSeparator16)
        Me.mnuClose.DropDownItems.Add(Me.mnuCloseToponyms)
        Me.mnuClose.DropDownItems.Add(Me.mnuCloseAllToponyms)
        Me.mnuClose.DropDownItems.Add(Me.RibbonSeparator17)
        Me.mnuClose.DropDownItems.Add(Me.mnuClosePhotos)
        Me.mnuClose.DropDownItems.Add(Me.mnuCloseAllPhotos)
        Me.mnuClose.Image = Global.My.Resources.imgMdiRibbon.Close
        Me.mnuClose.LargeImage = Global.My.Resources.imgMdiRibbon.Close
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.SmallImage = Global.My.Resources.imgMdiRibbon.Close
        Me.mnuClose.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuClose, "mnuClose")
        '
        'RibbonSeparator15
        '
        Me.RibbonSeparator15.Name = "RibbonSeparator15"
        resources.ApplyResources(Me.RibbonSeparator15, "RibbonSeparator15")
        '
        'mnuCloseGpx
        '
        Me.mnuCloseGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCloseGpx.Image = Global.My.Resources.imgMdiRibbon.CloseGpx
        Me.mnuCloseGpx.LargeImage = Global.My.Resources.imgMdiRibbon.CloseGpx
        Me.mnuCloseGpx.Name = "mnuCloseGpx"
        Me.mnuCloseGpx.SmallImage = Global.My.Resources.imgMdiRibbon.CloseGpx
        resources.ApplyResources(Me.mnuCloseGpx, "mnuCloseGpx")
        '
        'mnuCloseAllGpx
        '
        Me.mnuCloseAllGpx.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCloseAllGpx.Image = Global.My.Resources.imgMdiRibbon.CloseAllGpx
        Me.mnuCloseAllGpx.LargeImage = Global.My.Resources.imgMdiRibbon.CloseAllGpx
        Me.mnuCloseAllGpx.Name = "mnuCloseAllGpx"
        Me.mnuCloseAllGpx.SmallImage = Global.My.Resources.imgMdiRibbon.CloseAllGpx
        resources.ApplyResources(Me.mnuCloseAllGpx, "mnuCloseAllGpx")
        '
        'RibbonSeparator16
        '
        Me.RibbonSeparator16.Name = "RibbonSeparator16"
        resources.ApplyResources(Me.RibbonSeparator16, "RibbonSeparator16")
        '
        'mnuCloseToponyms
        '
        Me.mnuCloseToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCloseToponyms.Image = Global.My.Resources.imgMdiRibbon.CloseTop
        Me.mnuCloseToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.CloseTop
        Me.mnuCloseToponyms.Name = "mnuCloseToponyms"
        Me.mnuCloseToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.CloseTop
        resources.ApplyResources(Me.mnuCloseToponyms, "mnuCloseToponyms")
        '
        'mnuCloseAllToponyms
        '
        Me.mnuCloseAllToponyms.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCloseAllToponyms.Image = Global.My.Resources.imgMdiRibbon.CloseAllTop
        Me.mnuCloseAllToponyms.LargeImage = Global.My.Resources.imgMdiRibbon.CloseAllTop
        Me.mnuCloseAllToponyms.Name = "mnuCloseAllToponyms"
        Me.mnuCloseAllToponyms.SmallImage = Global.My.Resources.imgMdiRibbon.CloseAllTop
        resources.ApplyResources(Me.mnuCloseAllToponyms, "mnuCloseAllToponyms")
        '
        'RibbonSeparator17
        '
        Me.RibbonSeparator17.Name = "RibbonSeparator17"
        resources.ApplyResources(Me.RibbonSeparator17, "RibbonSeparator17")
        '
        'mnuClosePhotos
        '
        Me.mnuClosePhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuClosePhotos.Image = Global.My.Resources.imgMdiRibbon.ClosePho
        Me.mnuClosePhotos.LargeImage = Global.My.Resources.imgMdiRibbon.ClosePho
        Me.mnuClosePhotos.Name = "mnuClosePhotos"
        Me.mnuClosePhotos.SmallImage = Global.My.Resources.imgMdiRibbon.ClosePho
        resources.ApplyResources(Me.mnuClosePhotos, "mnuClosePhotos")
        '
        'mnuCloseAllPhotos
        '
        Me.mnuCloseAllPhotos.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCloseAllPhotos.Image = Global.My.Resources.imgMdiRibbon.CloseAllPho
        Me.mnuCloseAllPhotos.LargeImage = Global.My.Resources.imgMdiRibbon.CloseAllPho
        Me.mnuCloseAllPhotos.Name = "mnuCloseAllPhotos"
        Me.mnuCloseAllPhotos.SmallImage = Global.My.Resources.imgMdiRibbon.CloseAllPho
        resources.ApplyResources(Me.mnuCloseAllPhotos, "mnuCloseAllPhotos")
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        resources.ApplyResources(Me.RibbonSeparator1, "RibbonSeparator1")
        '
        'mnuPrint
        '
        Me.mnuPrint.DrawDropDownIconsBar = False
        Me.mnuPrint.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Right
        Me.mnuPrint.Image = Global.My.Resources.imgMdiRibbon.Print
        Me.mnuPrint.LargeImage = Global.My.Resources.imgMdiRibbon.Print
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.SmallImage = Global.My.Resources.imgMdiRibbon.Print
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        '
        'mnuCopyToClipboard
        '
        Me.mnuCopyToClipboard.DrawDropDownIconsBar = False
        Me.mnuCopyToClipboard.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCopyToClipboard.DropDownItems.Add(Me.mnuCopyToClipboardMapImage)
        Me.mnuCopyToClipboard.DropDownItems.Add(Me.mnuCopyToClipboardMapScreenshot)
        Me.mnuCopyToClipboard.Image = Global.My.Resources.imgMdiRibbon.Clipboard
        Me.mnuCopyToClipboard.LargeImage = Global.My.Resources.imgMdiRibbon.Clipboard
        Me.mnuCopyToClipboard.Name = "mnuCopyToClipboard"
        Me.mnuCopyToClipboard.SmallImage = Global.My.Resources.imgMdiRibbon.Clipboard
        Me.mnuCopyToClipboard.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuCopyToClipboard, "mnuCopyToClipboard")
        '
        'mnuCopyToClipboardMapImage
        '
        Me.mnuCopyToClipboardMapImage.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCopyToClipboardMapImage.Image = Global.My.Resources.imgMdiRibbon.CopyImage
        Me.mnuCopyToClipboardMapImage.LargeImage = Global.My.Resources.imgMdiRibbon.CopyImage
        Me.mnuCopyToClipboardMapImage.Name = "mnuCopyToClipboardMapImage"
        Me.mnuCopyToClipboardMapImage.SmallImage = Global.My.Resources.imgMdiRibbon.CopyImage
        resources.ApplyResources(Me.mnuCopyToClipboardMapImage, "mnuCopyToClipboardMapImage")
        '
        'mnuCopyToClipboardMapScreenshot
        '
        Me.mnuCopyToClipboardMapScreenshot.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuCopyToClipboardMapScreenshot.Image = Global.My.Resources.imgMdiRibbon.CopyScreenshot
        Me.mnuCopyToClipboardMapScreenshot.LargeImage = Global.My.Resources.imgMdiRibbon.CopyScreenshot
        Me.mnuCopyToClipboardMapScreenshot.Name = "mnuCopyToClipboardMapScreenshot"
        Me.mnuCopyToClipboardMapScreenshot.SmallImage = Global.My.Resources.imgMdiRibbon.CopyScreenshot
        resources.ApplyResources(Me.mnuCopyToClipboardMapScreenshot, "mnuCopyToClipboardMapScreenshot")
        '
        'mnuHelp
        '
        Me.mnuHelp.AltKey = ""
        Me.mnuHelp.Image = Global.My.Resources.imgMdiRibbon.Help
        Me.mnuHelp.LargeImage = Global.My.Resources.imgMdiRibbon.Help
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.SmallImage = Global.My.Resources.imgMdiRibbon.Help
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = Global.My.Resources.imgMdiRibbon.About
        Me.mnuAbout.LargeImage = Global.My.Resources.imgMdiRibbon.About
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.SmallImage = Global.My.Resources.imgMdiRibbon.About
        resources.ApplyResources(Me.mnuAbout, "mnuAbout")
        '
        'mnuQuickMinimize
        '
        Me.mnuQuickMinimize.CheckedGroup = "mnuQuickMinimize"
        Me.mnuQuickMinimize.Name = "mnuQuickMinimize"
        resources.ApplyResources(Me.mnuQuickMinimize, "mnuQuickMinimize")
        '
        'RibbonSeparator54
        '
        Me.RibbonSeparator54.Name = "RibbonSeparator54"
        '
        'mnuQuickFileManager
        '
        Me.mnuQuickFileManager.CheckedGroup = "mnuQuickFileManager"
        Me.mnuQuickFileManager.Name = "mnuQuickFileManager"
        resources.ApplyResources(Me.mnuQuickFileManager, "mnuQuickFileManager")
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        '
        'mnuQuickNewWebMap
        '
        Me.mnuQuickNewWebMap.CheckedGroup = "mnuQuickNewWebMap"
        Me.mnuQuickNewWebMap.Name = "mnuQuickNewWebMap"
        resources.ApplyResources(Me.mnuQuickNewWebMap, "mnuQuickNewWebMap")
        '
        'mnuQuickNewRasterMap
        '
        Me.mnuQuickNewRasterMap.CheckedGroup = "mnuQuickNewRasterMap"
        Me.mnuQuickNewRasterMap.Name = "mnuQuickNewRasterMap"
        resources.ApplyResources(Me.mnuQuickNewRasterMap, "mnuQuickNewRasterMap")
        '
        'mnuQuickNewVectMap
        '
        Me.mnuQuickNewVectMap.CheckedGroup = "mnuQuickNewVectMap"
        Me.mnuQuickNewVectMap.Name = "mnuQuickNewVectMap"
        resources.ApplyResources(Me.mnuQuickNewVectMap, "mnuQuickNewVectMap")
        '
        'RibbonSeparator40
        '
        Me.RibbonSeparator40.Name = "RibbonSeparator40"
        '
        'mnuQuickLoadProject
        '
        Me.mnuQuickLoadProject.CheckedGroup = "mnuQuickLoadProject"
        Me.mnuQuickLoadProject.Name = "mnuQuickLoadProject"
        resources.ApplyResources(Me.mnuQuickLoadProject, "mnuQuickLoadProject")
        '
        'mnuQuickLoadMap
        '
        Me.mnuQuickLoadMap.CheckedGroup = "mnuQuickLoadMap"
        Me.mnuQuickLoadMap.Name = "mnuQuickLoadMap"
        resources.ApplyResources(Me.mnuQuickLoadMap, "mnuQuickLoadMap")
        '
        'mnuQuickLoadGpxData
        '
        Me.mnuQuickLoadGpxData.CheckedGroup = "mnuQuickLoadGpxData"
        Me.mnuQuickLoadGpxData.Name = "mnuQuickLoadGpxData"
        resources.ApplyResources(Me.mnuQuickLoadGpxData, "mnuQuickLoadGpxData")
        '
        'mnuQuickLoadToponyms
        '
        Me.mnuQuickLoadToponyms.CheckedGroup = "mnuQuickLoadToponyms"
        Me.mnuQuickLoadToponyms.Name = "mnuQuickLoadToponyms"
        resources.ApplyResources(Me.mnuQuickLoadToponyms, "mnuQuickLoadToponyms")
        '
        'mnuQuickLoadPhotos
        '
        Me.mnuQuickLoadPhotos.CheckedGroup = "mnuQuickLoadPhotos"
        Me.mnuQuickLoadPhotos.Name = "mnuQuickLoadPhotos"
        resources.ApplyResources(Me.mnuQuickLoadPhotos, "mnuQuickLoadPhotos")
        '
        'RibbonSeparator51
        '
        Me.RibbonSeparator51.Name = "RibbonSeparator51"
        '
        'mnuQuickSaveProject
        '
        Me.mnuQuickSaveProject.CheckedGroup = "mnuQuickSaveProject"
        Me.mnuQuickSaveProject.Name = "mnuQuickSaveProject"
        resources.ApplyResources(Me.mnuQuickSaveProject, "mnuQuickSaveProject")
        '
        'mnuQuickSaveMap
        '
        Me.mnuQuickSaveMap.CheckedGroup = "mnuQuickSaveMap"
        Me.mnuQuickSaveMap.Name = "mnuQuickSaveMap"
        resources.ApplyResources(Me.mnuQuickSaveMap, "mnuQuickSaveMap")
        '
        'mnuQuickSaveGpx
        '
        Me.mnuQuickSaveGpx.CheckedGroup = "mnuQuickSaveGpx"
        Me.mnuQuickSaveGpx.Name = "mnuQuickSaveGpx"
        resources.ApplyResources(Me.mnuQuickSaveGpx, "mnuQuickSaveGpx")
        '
        'mnuQuickSaveToponyms
        '
        Me.mnuQuickSaveToponyms.CheckedGroup = "mnuQuickSaveToponyms"
        Me.mnuQuickSaveToponyms.Name = "mnuQuickSaveToponyms"
        resources.ApplyResources(Me.mnuQuickSaveToponyms, "mnuQuickSaveToponyms")
        '
        'mnuQuickSavePhotos
        '
        Me.mnuQuickSavePhotos.CheckedGroup = "mnuQuickSavePhotos"
        Me.mnuQuickSavePhotos.Name = "mnuQuickSavePhotos"
        resources.ApplyResources(Me.mnuQuickSavePhotos, "mnuQuickSavePhotos")
        '
        'RibbonSeparator52
        '
        Me.RibbonSeparator52.Name = "RibbonSeparator52"
        '
        'mnuQuickListWaypoints
        '
        Me.mnuQuickListWaypoints.CheckedGroup = "mnuQuickListWaypoints"
        Me.mnuQuickListWaypoints.Name = "mnuQuickListWaypoints"
        resources.ApplyResources(Me.mnuQuickListWaypoints, "mnuQuickListWaypoints")
        '
        'mnuQuickListTracks
        '
        Me.mnuQuickListTracks.CheckedGroup = "mnuQuickListTracks"
        Me.mnuQuickListTracks.Name = "mnuQuickListTracks"
        resources.ApplyResources(Me.mnuQuickListTracks, "mnuQuickListTracks")
        '
        'mnuQuickListRoutes
        '
        Me.mnuQuickListRoutes.CheckedGroup = "mnuQuickListRoutes"
        Me.mnuQuickListRoutes.Name = "mnuQuickListRoutes"
        resources.ApplyResources(Me.mnuQuickListRoutes, "mnuQuickListRoutes")
        '
        'mnuQuickListToponyms
        '
        Me.mnuQuickListToponyms.CheckedGroup = "mnuQuickListToponyms"
        Me.mnuQuickListToponyms.Name = "mnuQuickListToponyms"
        resources.ApplyResources(Me.mnuQuickListToponyms, "mnuQuickListToponyms")
        '
        'mnuQuickListPhotos
        '
        Me.mnuQuickListPhotos.CheckedGroup = "mnuQuickListPhotos"
        Me.mnuQuickListPhotos.Name = "mnuQuickListPhotos"
        resources.ApplyResources(Me.mnuQuickListPhotos, "mnuQuickListPhotos")
        '
        'RibbonSeparator21
        '
        Me.RibbonSeparator21.Name = "RibbonSeparator21"
        '
        'mnuQuickUtPreferences
        '
        Me.mnuQuickUtPreferences.CheckedGroup = "mnuQuickUtPreferences"
        Me.mnuQuickUtPreferences.Name = "mnuQuickUtPreferences"
        resources.ApplyResources(Me.mnuQuickUtPreferences, "mnuQuickUtPreferences")
        '
        'tabHome
        '
        Me.tabHome.Name = "tabHome"
        Me.tabHome.Panels.Add(Me.tabHomeFileManager)
        Me.tabHome.Panels.Add(Me.tabHomeShow)
        Me.tabHome.Panels.Add(Me.tabHomeTools)
        Me.tabHome.Panels.Add(Me.tabHomeMode)
        Me.tabHome.Panels.Add(Me.tabHomeFind)
        Me.tabHome.Panels.Add(Me.tabHomeRouting)
        Me.tabHome.Panels.Add(Me.tabHomeList)
        resources.ApplyResources(Me.tabHome, "tabHome")
        '
        'tabHomeFileManager
        '
        Me.tabHomeFileManager.ButtonMoreVisible = False
        Me.tabHomeFileManager.Items.Add(Me.mnuFileManager)
        Me.tabHomeFileManager.Name = "tabHomeFileManager"
        resources.ApplyResources(Me.tabHomeFileManager, "tabHomeFileManager")
        '
        'mnuFileManager
        '
        Me.mnuFileManager.AltKey = "F"
        Me.mnuFileManager.Image = Global.My.Resources.imgMdiRibbon.FileManager
        Me.mnuFileManager.LargeImage = Global.My.Resources.imgMdiRibbon.FileManager
        Me.mnuFileManager.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuFileManager.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuFileManager.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuFileManager.Name = "mnuFileManager"
        Me.mnuFileManager.SmallImage = Global.My.Resources.imgMdiRibbon.FileManager
        resources.ApplyResources(Me.mnuFileManager, "mnuFileManager")
        '
        'tabHomeShow
        '
        Me.tabHomeShow.ButtonMoreVisible = False
        Me.tabHomeShow.Items.Add(Me.mnuZoom)
        Me.tabHomeShow.Items.Add(Me.mnuShowFullScreen)
        Me.tabHomeShow.Items.Add(Me.mnuShowThumbnail)
        Me.tabHomeShow.Items.Add(Me.mnuShowLens)
        Me.tabHomeShow.Items.Add(Me.mnuShowMap3D)
        Me.tabHomeShow.Name = "tabHomeShow"
        resources.ApplyResources(Me.tabHomeShow, "tabHomeShow")
        '
        'mnuZoom
        '
        Me.mnuZoom.DrawDropDownIconsBar = False
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomInc)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomDec)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomFit)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomSel)
        Me.mnuZoom.DropDownItems.Add(Me.mnuSepZoom)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem01)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem02)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem03)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem04)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem05)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem06)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem07)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem08)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem09)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem10)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem11)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem12)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem13)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem14)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem15)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem16)
        Me.mnuZoom.DropDownItems.Add(Me.mnuZoomItem17)
        Me.mnuZoom.Image = Global.My.Resources.imgMdiRibbon.Zoom
        Me.mnuZoom.LargeImage = Global.My.Resources.imgMdiRibbon.Zoom
        Me.mnuZoom.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuZoom.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuZoom.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuZoom.Name = "mnuZoom"
        Me.mnuZoom.SmallImage = Global.My.Resources.imgMdiRibbon.Zoom
        Me.mnuZoom.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuZoom, "mnuZoom")
        '
        'mnuZoomInc
        '
        Me.mnuZoomInc.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuZoomInc.Image = Global.My.Resources.imgMdiRibbon.ZoomInc
        Me.mnuZoomInc.LargeImage = Global.My.Resources.imgMdiRibbon.ZoomInc
        Me.mnuZoomInc.Name = "mnuZoomInc"
        Me.mnuZoomInc.SmallImage = Global.My.Resources.imgMdiRibbon.ZoomInc
        resources.ApplyResources(Me.mnuZoomInc, "mnuZoomInc")
        '
        'mnuZoomDec
        '
        Me.mnuZoomDec.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuZoomDec.Image = Global.My.Resources.imgMdiRibbon.ZoomDec
        Me.mnuZoomDec.LargeImage = Global.My.Resources.imgMdiRibbon.ZoomDec
        Me.mnuZoomDec.Name = "mnuZoomDec"
        Me.mnuZoomDec.SmallImage = Global.My.Resources.imgMdiRibbon.ZoomDec
        resources.ApplyResources(Me.mnuZoomDec, "mnuZoomDec")
        '
        'mnuZoomFit
        '
        Me.mnuZoomFit.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuZoomFit.Image = Global.My.Resources.imgMdiRibbon.ZoomFit
        Me.mnuZoomFit.LargeImage = Global.My.Resources.imgMdiRibbon.ZoomFit
        Me.mnuZoomFit.Name = "mnuZoomFit"
        Me.mnuZoomFit.SmallImage = Global.My.Resources.imgMdiRibbon.ZoomFit
        resources.ApplyResources(Me.mnuZoomFit, "mnuZoomFit")
        '
        'mnuZoomSel
        '
        Me.mnuZoomSel.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuZoomSel.Image = Global.My.Resources.imgMdiRibbon.ZoomSel
        Me.mnuZoomSel.LargeImage = Global.My.Resources.imgMdiRibbon.ZoomSel
        Me.mnuZoomSel.Name = "mnuZoomSel"
        Me.mnuZoomSel.SmallImage = Global.My.Resources.imgMdiRibbon.ZoomSel
        resources.ApplyResources(Me.mnuZoomSel, "mnuZoomSel")
        '
        'mnuSepZoom
        '
        Me.mnuSepZoom.Name = "mnuSepZoom"
        '
        'mnuZoomItem01
        '
        Me.mnuZoomItem01.Name = "mnuZoomItem01"
        '
        'mnuZoomItem02
        '
        Me.mnuZoomItem02.Name = "mnuZoomItem02"
        '
        'mnuZoomItem03
        '
        Me.mnuZoomItem03.Name = "mnuZoomItem03"
        '
        'mnuZoomItem04
        '
        Me.mnuZoomItem04.Name = "mnuZoomItem04"
        '
        'mnuZoomItem05
        '
        Me.mnuZoomItem05.Name = "mnuZoomItem05"
        '
        'mnuZoomItem06
        '
        Me.mnuZoomItem06.Name = "mnuZoomItem06"
        '
        'mnuZoomItem07
        '
        Me.mnuZoomItem07.Name = "mnuZoomItem07"
        '
        'mnuZoomItem08
        '
        Me.mnuZoomItem08.Name = "mnuZoomItem08"
        '
        'mnuZoomItem09
        '
        Me.mnuZoomItem09.Name = "mnuZoomItem09"
        '
        'mnuZoomItem10
        '
        Me.mnuZoomItem10.Name = "mnuZoomItem10"
        '
        'mnuZoomItem11
        '
        Me.mnuZoomItem11.Name = "mnuZoomItem11"
        '
        'mnuZoomItem12
        '
        Me.mnuZoomItem12.Name = "mnuZoomItem12"
        '
        'mnuZoomItem13
        '
        Me.mnuZoomItem13.Name = "mnuZoomItem13"
        '
        'mnuZoomItem14
        '
        Me.mnuZoomItem14.Name = "mnuZoomItem14"
        '
        'mnuZoomItem15
        '
        Me.mnuZoomItem15.Name = "mnuZoomItem15"
        '
        'mnuZoomItem16
        '
        Me.mnuZoomItem16.Name = "mnuZoomItem16"
        '
        'mnuZoomItem17
        '
        Me.mnuZoomItem17.Name = "mnuZoomItem17"
        '
        'mnuShowFullScreen
        '
        Me.mnuShowFullScreen.AltKey = "0"
        Me.mnuShowFullScreen.Image = Global.My.Resources.imgMdiRibbon.ShowFullscreen
        Me.mnuShowFullScreen.LargeImage = Global.My.Resources.imgMdiRibbon.ShowFullscreen
        Me.mnuShowFullScreen.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuShowFullScreen.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuShowFullScreen.Name = "mnuShowFullScreen"
        Me.mnuShowFullScreen.SmallImage = Global.My.Resources.imgMdiRibbon.ShowFullscreen
        resources.ApplyResources(Me.mnuShowFullScreen, "mnuShowFullScreen")
        '
        'mnuShowThumbnail
        '
        Me.mnuShowThumbnail.Image = Global.My.Resources.imgMdiRibbon.ShowThumb
        Me.mnuShowThumbnail.LargeImage = Global.My.Resources.imgMdiRibbon.ShowThumb
        Me.mnuShowThumbnail.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuShowThumbnail.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuShowThumbnail.Name = "mnuShowThumbnail"
        Me.mnuShowThumbnail.SmallImage = Global.My.Resources.imgMdiRibbon.ShowThumb
        resources.ApplyResources(Me.mnuShowThumbnail, "mnuShowThumbnail")
        '
        'mnuShowLens
        '
        Me.mnuShowLens.Image = Global.My.Resources.imgMdiRibbon.ShowLens
        Me.mnuShowLens.LargeImage = Global.My.Resources.imgMdiRibbon.ShowLens
        Me.mnuShowLens.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuShowLens.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
    End Sub

End Class
