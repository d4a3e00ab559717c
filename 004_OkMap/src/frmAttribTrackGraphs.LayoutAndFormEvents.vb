Partial Friend Class frmAttribTrackGraphs
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribTrackGraphs))
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.chkShowPoints = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnObjInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSelectTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooSaveWaypoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooSaveToponym = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooMapsFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooGpxsFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnCooInfoLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExternalServices = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleMapsPlace = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGoogleStreetView = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtOpenStreetMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtGeocachingCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtPeakfinderCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtMeteogram = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtZoomEarth = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtEarthNullSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaDeclination = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtNoaaMagneticField = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnCooExtSkyChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkSpline = New System.Windows.Forms.CheckBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.chkShowTitle = New System.Windows.Forms.CheckBox()
        Me.cboSmoothing = New System.Windows.Forms.ComboBox()
        Me.chkShowZeroLine = New System.Windows.Forms.CheckBox()
        Me.chkShowGrid = New System.Windows.Forms.CheckBox()
        Me.chkAutoLocatePoint = New System.Windows.Forms.CheckBox()
        Me.chkAutoInfo = New System.Windows.Forms.CheckBox()
        Me.chkSmoothing = New System.Windows.Forms.CheckBox()
        Me.chkShowDemData = New System.Windows.Forms.CheckBox()
        Me.chkShowToponyms = New System.Windows.Forms.CheckBox()
        Me.chkShowWaypoints = New System.Windows.Forms.CheckBox()
        Me.chkShowSegments = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreGpsErrors = New System.Windows.Forms.CheckBox()
        Me.trkZoomX = New System.Windows.Forms.TrackBar()
        Me.pnlGraph = New System.Windows.Forms.Panel()
        Me.graGraph = New WinForm.LineGraph()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdSaveImage = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnStatistics = New System.Windows.Forms.Button()
        Me.grpXYAxis = New System.Windows.Forms.GroupBox()
        Me.lblYAxes = New System.Windows.Forms.Label()
        Me.lblXAxes = New System.Windows.Forms.Label()
        Me.cboYAxes = New System.Windows.Forms.ComboBox()
        Me.cboXAxes = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.trkZoomY = New System.Windows.Forms.TrackBar()
        Me.lblZoomX = New System.Windows.Forms.Label()
        Me.lblZoomY = New System.Windows.Forms.Label()
        Me.lblGraphWidth = New System.Windows.Forms.Label()
        Me.lblGraphHeight = New System.Windows.Forms.Label()
        Me.lblGraphSizePer = New System.Windows.Forms.Label()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.gpbZoom = New System.Windows.Forms.GroupBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        CType(Me.trkZoomX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGraph.SuspendLayout()
        CType(Me.graGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        Me.grpXYAxis.SuspendLayout()
        CType(Me.trkZoomY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlControls.SuspendLayout()
        Me.gpbZoom.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'chkShowPoints
        '
        resources.ApplyResources(Me.chkShowPoints, "chkShowPoints")
        Me.chkShowPoints.Name = "chkShowPoints"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnObjInfo, Me.cmnSelectTrack, Me.cmnSep0, Me.cmnCooCopy, Me.cmnCooSet, Me.cmnSep1, Me.cmnCooSaveWaypoint, Me.cmnCooSaveToponym, Me.cmnSep2, Me.cmnCooMapsFind, Me.cmnCooGpxsFind, Me.cmnSep3, Me.cmnCooInfoLocation, Me.cmnCooExternalServices})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'cmnObjInfo
        '
        Me.cmnObjInfo.Image = Global.My.Resources.imgMap.ContextInfo
        resources.ApplyResources(Me.cmnObjInfo, "cmnObjInfo")
        Me.cmnObjInfo.Name = "cmnObjInfo"
        '
        'cmnSelectTrack
        '
        Me.cmnSelectTrack.Image = Global.My.Resources.imgMap.ContextSelect
        resources.ApplyResources(Me.cmnSelectTrack, "cmnSelectTrack")
        Me.cmnSelectTrack.Name = "cmnSelectTrack"
        '
        'cmnSep0
        '
        Me.cmnSep0.Name = "cmnSep0"
        resources.ApplyResources(Me.cmnSep0, "cmnSep0")
        '
        'cmnCooCopy
        '
        Me.cmnCooCopy.Image = Global.My.Resources.imgMap.ContextCopy
        resources.ApplyResources(Me.cmnCooCopy, "cmnCooCopy")
        Me.cmnCooCopy.Name = "cmnCooCopy"
        '
        'cmnCooSet
        '
        Me.cmnCooSet.Image = Global.My.Resources.imgMap.ContextSetCoord
        resources.ApplyResources(Me.cmnCooSet, "cmnCooSet")
        Me.cmnCooSet.Name = "cmnCooSet"
        '
        'cmnSep1
        '
        Me.cmnSep1.Name = "cmnSep1"
        resources.ApplyResources(Me.cmnSep1, "cmnSep1")
        '
        'cmnCooSaveWaypoint
        '
        Me.cmnCooSaveWaypoint.Image = Global.My.Resources.imgMap.ContextSaveWpt
        resources.ApplyResources(Me.cmnCooSaveWaypoint, "cmnCooSaveWaypoint")
        Me.cmnCooSaveWaypoint.Name = "cmnCooSaveWaypoint"
        '
        'cmnCooSaveToponym
        '
        Me.cmnCooSaveToponym.Image = Global.My.Resources.imgMap.ContextSaveTop
        resources.ApplyResources(Me.cmnCooSaveToponym, "cmnCooSaveToponym")
        Me.cmnCooSaveToponym.Name = "cmnCooSaveToponym"
        '
        'cmnSep2
        '
        Me.cmnSep2.Name = "cmnSep2"
        resources.ApplyResources(Me.cmnSep2, "cmnSep2")
        '
        'cmnCooMapsFind
        '
        Me.cmnCooMapsFind.Image = Global.My.Resources.imgMap.ContextMapsFind
        resources.ApplyResources(Me.cmnCooMapsFind, "cmnCooMapsFind")
        Me.cmnCooMapsFind.Name = "cmnCooMapsFind"
        '
        'cmnCooGpxsFind
        '
        Me.cmnCooGpxsFind.Image = Global.My.Resources.imgMap.ContextGpxsFind
        resources.ApplyResources(Me.cmnCooGpxsFind, "cmnCooGpxsFind")
        Me.cmnCooGpxsFind.Name = "cmnCooGpxsFind"
        '
        'cmnSep3
        '
        Me.cmnSep3.Name = "cmnSep3"
        resources.ApplyResources(Me.cmnSep3, "cmnSep3")
        '
        'cmnCooInfoLocation
        '
        Me.cmnCooInfoLocation.Image = Global.My.Resources.imgMap.ContextInfoLoc
        resources.ApplyResources(Me.cmnCooInfoLocation, "cmnCooInfoLocation")
        Me.cmnCooInfoLocation.Name = "cmnCooInfoLocation"
        '
        'cmnCooExternalServices
        '
        Me.cmnCooExternalServices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooExtGoogleMapsPlace, Me.cmnCooExtGoogleStreetView, Me.cmnCooExtOpenStreetMap, Me.cmnCooExtGeocachingCom, Me.cmnCooExtPeakfinderCom, Me.cmnCooExtMeteogram, Me.cmnCooExtZoomEarth, Me.cmnCooExtEarthNullSchool, Me.cmnCooExtNoaaDeclination, Me.cmnCooExtNoaaMagneticField, Me.cmnCooExtSkyChart})
        Me.cmnCooExternalServices.Image = Global.My.Resources.imgMap.ContextExternalServices
        resources.ApplyResources(Me.cmnCooExternalServices, "cmnCooExternalServices")
        Me.cmnCooExternalServices.Name = "cmnCooExternalServices"
        '
        'cmnCooExtGoogleMapsPlace
        '
        resources.ApplyResources(Me.cmnCooExtGoogleMapsPlace, "cmnCooExtGoogleMapsPlace")
        Me.cmnCooExtGoogleMapsPlace.Name = "cmnCooExtGoogleMapsPlace"
        '
        'cmnCooExtGoogleStreetView
        '
        resources.ApplyResources(Me.cmnCooExtGoogleStreetView, "cmnCooExtGoogleStreetView")
        Me.cmnCooExtGoogleStreetView.Name = "cmnCooExtGoogleStreetView"
        '
        'cmnCooExtOpenStreetMap
        '
        resources.ApplyResources(Me.cmnCooExtOpenStreetMap, "cmnCooExtOpenStreetMap")
        Me.cmnCooExtOpenStreetMap.Name = "cmnCooExtOpenStreetMap"
        '
        'cmnCooExtGeocachingCom
        '
        resources.ApplyResources(Me.cmnCooExtGeocachingCom, "cmnCooExtGeocachingCom")
        Me.cmnCooExtGeocachingCom.Name = "cmnCooExtGeocachingCom"
        '
        'cmnCooExtPeakfinderCom
        '
        resources.ApplyResources(Me.cmnCooExtPeakfinderCom, "cmnCooExtPeakfinderCom")
        Me.cmnCooExtPeakfinderCom.Name = "cmnCooExtPeakfinderCom"
        '
        'cmnCooExtMeteogram
        '
        resources.ApplyResources(Me.cmnCooExtMeteogram, "cmnCooExtMeteogram")
        Me.cmnCooExtMeteogram.Name = "cmnCooExtMeteogram"
        '
        'cmnCooExtZoomEarth
        '
        resources.ApplyResources(Me.cmnCooExtZoomEarth, "cmnCooExtZoomEarth")
        Me.cmnCooExtZoomEarth.Name = "cmnCooExtZoomEarth"
        '
        'cmnCooExtEarthNullSchool
        '
        resources.ApplyResources(Me.cmnCooExtEarthNullSchool, "cmnCooExtEarthNullSchool")
        Me.cmnCooExtEarthNullSchool.Name = "cmnCooExtEarthNullSchool"
        '
        'cmnCooExtNoaaDeclination
        '
        resources.ApplyResources(Me.cmnCooExtNoaaDeclination, "cmnCooExtNoaaDeclination")
        Me.cmnCooExtNoaaDeclination.Name = "cmnCooExtNoaaDeclination"
        '
        'cmnCooExtNoaaMagneticField
        '
        resources.ApplyResources(Me.cmnCooExtNoaaMagneticField, "cmnCooExtNoaaMagneticField")
        Me.cmnCooExtNoaaMagneticField.Name = "cmnCooExtNoaaMagneticField"
        '
        'cmnCooExtSkyChart
        '
        resources.ApplyResources(Me.cmnCooExtSkyChart, "cmnCooExtSkyChart")
        Me.cmnCooExtSkyChart.Name = "cmnCooExtSkyChart"
        '
        'chkSpline
        '
        resources.ApplyResources(Me.chkSpline, "chkSpline")
        Me.chkSpline.Name = "chkSpline"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.chkShowTitle)
        Me.grpOptions.Controls.Add(Me.cboSmoothing)
        Me.grpOptions.Controls.Add(Me.chkShowZeroLine)
        Me.grpOptions.Controls.Add(Me.chkShowGrid)
        Me.grpOptions.Controls.Add(Me.chkAutoLocatePoint)
        Me.grpOptions.Controls.Add(Me.chkAutoInfo)
        Me.grpOptions.Controls.Add(Me.chkSmoothing)
        Me.grpOptions.Controls.Add(Me.chkShowDemData)
        Me.grpOptions.Controls.Add(Me.chkShowToponyms)
        Me.grpOptions.Controls.Add(Me.chkShowWaypoints)
        Me.grpOptions.Controls.Add(Me.chkShowSegments)
        Me.grpOptions.Controls.Add(Me.chkIgnoreGpsErrors)
        Me.grpOptions.Controls.Add(Me.chkSpline)
        Me.grpOptions.Controls.Add(Me.chkShowPoints)
        Me.grpOptions.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.grpOptions, "grpOptions")
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.TabStop = False
        '
        'chkShowTitle
        '
        resources.ApplyResources(Me.chkShowTitle, "chkShowTitle")
        Me.chkShowTitle.Checked = True
        Me.chkShowTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowTitle.Name = "chkShowTitle"
        '
        'cboSmoothing
        '
        Me.cboSmoothing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSmoothing, "cboSmoothing")
        Me.cboSmoothing.Name = "cboSmoothing"
        '
        'chkShowZeroLine
        '
        resources.ApplyResources(Me.chkShowZeroLine, "chkShowZeroLine")
        Me.chkShowZeroLine.Checked = True
        Me.chkShowZeroLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowZeroLine.Name = "chkShowZeroLine"
        '
        'chkShowGrid
        '
        resources.ApplyResources(Me.chkShowGrid, "chkShowGrid")
        Me.chkShowGrid.Checked = True
        Me.chkShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowGrid.Name = "chkShowGrid"
        '
        'chkAutoLocatePoint
        '
        resources.ApplyResources(Me.chkAutoLocatePoint, "chkAutoLocatePoint")
        Me.chkAutoLocatePoint.Name = "chkAutoLocatePoint"
        '
        'chkAutoInfo
        '
        resources.ApplyResources(Me.chkAutoInfo, "chkAutoInfo")
        Me.chkAutoInfo.Checked = True
        Me.chkAutoInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoInfo.Name = "chkAutoInfo"
        '
        'chkSmoothing
        '
        resources.ApplyResources(Me.chkSmoothing, "chkSmoothing")
        Me.chkSmoothing.Name = "chkSmoothing"
        '
        'chkShowDemData
        '
        resources.ApplyResources(Me.chkShowDemData, "chkShowDemData")
        Me.chkShowDemData.Name = "chkShowDemData"
        '
        'chkShowToponyms
        '
        resources.ApplyResources(Me.chkShowToponyms, "chkShowToponyms")
        Me.chkShowToponyms.Checked = True
        Me.chkShowToponyms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowToponyms.Name = "chkShowToponyms"
        '
        'chkShowWaypoints
        '
        resources.ApplyResources(Me.chkShowWaypoints, "chkShowWaypoints")
        Me.chkShowWaypoints.Checked = True
        Me.chkShowWaypoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowWaypoints.Name = "chkShowWaypoints"
        '
        'chkShowSegments
        '
        resources.ApplyResources(Me.chkShowSegments, "chkShowSegments")
        Me.chkShowSegments.Name = "chkShowSegments"
        '
        'chkIgnoreGpsErrors
        '
        resources.ApplyResources(Me.chkIgnoreGpsErrors, "chkIgnoreGpsErrors")
        Me.chkIgnoreGpsErrors.Name = "chkIgnoreGpsErrors"
        '
        'trkZoomX
        '
        resources.ApplyResources(Me.trkZoomX, "trkZoomX")
        Me.trkZoomX.LargeChange = 10
        Me.trkZoomX.Maximum = 60
        Me.trkZoomX.Minimum = 10
        Me.trkZoomX.Name = "trkZoomX"
        Me.trkZoomX.TickFrequency = 2
        Me.trkZoomX.Value = 10
        '
        'pnlGraph
        '
        resources.ApplyResources(Me.pnlGraph, "pnlGraph")
        Me.pnlGraph.Controls.Add(Me.graGraph)
        Me.pnlGraph.Name = "pnlGraph"
        '
        'graGraph
        '
        Me.graGraph.AutoInfo = False
        Me.graGraph.CommentsColor = System.Drawing.Color.Black
        Me.graGraph.CommentsFont = New System.Drawing.Font("Arial", 8.0!)
        Me.graGraph.CommentsLineColor = System.Drawing.Color.Black
        Me.graGraph.CommentsLineWidth = 2.0!
        Me.graGraph.ContextMenuStrip = Me.ContextMenuStrip1
        Me.graGraph.GradientBottomColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.graGraph.GradientTopColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.graGraph.GridColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.graGraph.GridLineWidth = 1.0!
        resources.ApplyResources(Me.graGraph, "graGraph")
        Me.graGraph.Name = "graGraph"
        Me.graGraph.TabStop = False
        Me.graGraph.TitleColor = System.Drawing.Color.Black
        Me.graGraph.TitleFont = New System.Drawing.Font("Arial", 10.0!)
        Me.graGraph.UnitColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.graGraph.UnitFont = New System.Drawing.Font("Arial", 8.0!)
        Me.graGraph.XScaleMax = 3
        Me.graGraph.XScaleMin = 0
        Me.graGraph.YScaleMax = 3
        Me.graGraph.YScaleMin = 0
        Me.graGraph.ZeroLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.graGraph.ZeroLineWidth = 1.0!
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdSaveImage)
        Me.grpBottom.Controls.Add(Me.cmdExport)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.btnStatistics)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdSaveImage
        '
        resources.ApplyResources(Me.cmdSaveImage, "cmdSaveImage")
        Me.cmdSaveImage.Name = "cmdSaveImage"
        '
        'cmdExport
        '
        resources.ApplyResources(Me.cmdExport, "cmdExport")
        Me.cmdExport.Name = "cmdExport"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'btnStatistics
        '
        resources.ApplyResources(Me.btnStatistics, "btnStatistics")
        Me.btnStatistics.Name = "btnStatistics"
        '
        'grpXYAxis
        '
        Me.grpXYAxis.Controls.Add(Me.lblYAxes)
        Me.grpXYAxis.Controls.Add(Me.lblXAxes)
        Me.grpXYAxis.Controls.Add(Me.cboYAxes)
        Me.grpXYAxis.Controls.Add(Me.cboXAxes)
        Me.grpXYAxis.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.grpXYAxis, "grpXYAxis")
        Me.grpXYAxis.Name = "grpXYAxis"
        Me.grpXYAxis.TabStop = False
        '
        'lblYAxes
        '
        resources.ApplyResources(Me.lblYAxes, "lblYAxes")
        Me.lblYAxes.Name = "lblYAxes"
        '
        'lblXAxes
        '
        resources.ApplyResources(Me.lblXAxes, "lblXAxes")
        Me.lblXAxes.Name = "lblXAxes"
        '
        'cboYAxes
        '
        Me.cboYAxes.FormattingEnabled = True
        resources.ApplyResources(Me.cboYAxes, "cboYAxes")
        Me.cboYAxes.Name = "cboYAxes"
        '
        'cboXAxes
        '
        Me.cboXAxes.FormattingEnabled = True
        resources.ApplyResources(Me.cboXAxes, "cboXAxes")
        Me.cboXAxes.Name = "cboXAxes"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'trkZoomY
        '
        resources.ApplyResources(Me.trkZoomY, "trkZoomY")
        Me.trkZoomY.LargeChange = 10
        Me.trkZoomY.Maximum = 60
        Me.trkZoomY.Minimum = 10
        Me.trkZoomY.Name = "trkZoomY"
        Me.trkZoomY.TickFrequency = 2
        Me.trkZoomY.Value = 10
        '
        'lblZoomX
        '
        resources.ApplyResources(Me.lblZoomX, "lblZoomX")
        Me.lblZoomX.Name = "lblZoomX"
        '
        'lblZoomY
        '
        resources.ApplyResources(Me.lblZoomY, "lblZoomY")
        Me.lblZoomY.Name = "lblZoomY"
        '
        'lblGraphWidth
        '
        resources.ApplyResources(Me.lblGraphWidth, "lblGraphWidth")
        Me.lblGraphWidth.Name = "lblGraphWidth"
        '
        'lblGraphHeight
        '
        resources.ApplyResources(Me.lblGraphHeight, "lblGraphHeight")
        Me.lblGraphHeight.Name = "lblGraphHeight"
        '
        'lblGraphSizePer
        '
        resources.ApplyResources(Me.lblGraphSizePer, "lblGraphSizePer")
        Me.lblGraphSizePer.Name = "lblGraphSizePer"
        '
        'pnlControls
        '
        resources.ApplyResources(Me.pnlControls, "pnlControls")
        Me.pnlControls.Controls.Add(Me.gpbZoom)
        Me.pnlControls.Controls.Add(Me.grpOptions)
        Me.pnlControls.Controls.Add(Me.grpXYAxis)
        Me.pnlControls.Controls.Add(Me.Label2)
        Me.pnlControls.Controls.Add(Me.Label3)
        Me.pnlControls.Name = "pnlControls"
        '
        'gpbZoom
        '
        Me.gpbZoom.Controls.Add(Me.lblGraphWidth)
        Me.gpbZoom.Controls.Add(Me.trkZoomX)
        Me.gpbZoom.Controls.Add(Me.trkZoomY)
        Me.gpbZoom.Controls.Add(Me.lblGraphHeight)
        Me.gpbZoom.Controls.Add(Me.lblZoomX)
        Me.gpbZoom.Controls.Add(Me.lblZoomY)
        Me.gpbZoom.Controls.Add(Me.lblGraphSizePer)
        resources.ApplyResources(Me.gpbZoom, "gpbZoom")
        Me.gpbZoom.Name = "gpbZoom"
        Me.gpbZoom.TabStop = False
        '
        'frmAttribTrackGraphs
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.pnlGraph)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmAttribTrackGraphs"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        CType(Me.trkZoomX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGraph.ResumeLayout(False)
        CType(Me.graGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.grpXYAxis.ResumeLayout(False)
        Me.grpXYAxis.PerformLayout()
        CType(Me.trkZoomY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlControls.ResumeLayout(False)
        Me.gpbZoom.ResumeLayout(False)
        Me.gpbZoom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Declared WithEvents so methods of this class can attach to the object graph form's events
    ''' with Handles clauses.
    ''' </summary>
    Private WithEvents frmAttribObjGraph As frmAttribObjGraph

    ''' <summary>
    ''' Runs once when the form loads. It restores the saved layout, swaps in the demo track when
    ''' the licence check fails, and fills and sets the smoothing combo. It then draws the graph for
    ''' the first time.
    ''' </summary>
    Private Sub frmAttribTrackGraphs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The same arguments are passed to SaveLayout in the Closing handler, so the layout
            ' saved on close is what is restored here.
            FunctionsFrm.LoadLayout(Me, "")

            If Not CheckLicense(App.gLicenseKey, App.GetLicenseId()) Then
                ' Without a licence the current track is replaced by the first track in demo.gpx
                ' from the program folder.
                mTrk = FunctionsXml.LoadGpx(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.gpx")).trkCollection(0)
            End If

            '-----------------------------------------------------------------------
            'setto graph smoothness combo
            cboSmoothing.BeginUpdate()
            ' Only odd values are offered: 3, 5, 7 … 25, twelve entries.
            For i As Integer = 3 To 25 Step 2
                cboSmoothing.Items.Add(i.ToString)
            Next
            cboSmoothing.EndUpdate()
            ' In a DropDownList, a stored value outside those odd numbers leaves no item selected.
            cboSmoothing.Text = App.gPreferences.track.smoothingPoints.ToString

            ' The combo is filled and set first so that this first refresh can read the smoothing
            ' value.
            RefreshData()

        Catch ex As Exception
            ' Every handler in this class uses this pattern: it reports the error through
            ' FatalError, and End then stops the application. No exception ever reaches the
            ' WinForms caller.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Cleared only after RefreshData, so the first refresh still runs with the loading
            ' flag set.
            mFlLoad = False
        End Try
    End Sub

    Private Sub frmAttribTrackGraphs_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try

            ' The licence is checked again here rather than remembered from Load. Shown comes
            ' after the form is visible, so the demo notice appears over the already drawn demo
            ' data.
            If Not CheckLicense(App.gLicenseKey, App.GetLicenseId()) Then
                MessageBox.Show(My.Resources.Messages.VersioneDemoDatiDimostrativi)
            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' GotFocus and Enter both rebuild the graph, so it picks up changes made elsewhere each time
    ''' the form is activated. When both events fire for one activation, RefreshData runs twice.
    ''' </summary>
    Private Sub frmAttribTrackGraphs_GotFocus_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Enter
        Try

            RefreshData()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackGraphs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try

            ' Info forms owned by this graph are closed as soon as focus moves to another form, so
            ' they are not left behind showing stale points.
            CloseOwnedInfoForms()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribTrackGraphs_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' When WaitDrawing returns True the close is cancelled and the layout is not saved, so
            ' the form stays open.
            If WaitDrawing() Then
                e.Cancel = True
                Exit Sub
            End If
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Try
            ' The raw wheel delta is passed on, usually ±120 per notch.
            AdjustZoom(e.Delta)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
