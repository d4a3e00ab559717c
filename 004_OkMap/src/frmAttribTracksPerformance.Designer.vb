<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribTracksPerformance
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlGraph = New System.Windows.Forms.Panel()
        Me.graGraph = New WinForm.BarGraph()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindStartOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindEndOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.trkZoomY = New System.Windows.Forms.TrackBar()
        Me.grpXYAxis = New System.Windows.Forms.GroupBox()
        Me.lblSorting = New System.Windows.Forms.Label()
        Me.lblXAxes = New System.Windows.Forms.Label()
        Me.cboXSort = New System.Windows.Forms.ComboBox()
        Me.lblYAxes = New System.Windows.Forms.Label()
        Me.cboYAxes = New System.Windows.Forms.ComboBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.lblBarWidth = New System.Windows.Forms.Label()
        Me.numBarWidth = New System.Windows.Forms.NumericUpDown()
        Me.chkShowGrid = New System.Windows.Forms.CheckBox()
        Me.chkAutoInfo = New System.Windows.Forms.CheckBox()
        Me.trkZoomX = New System.Windows.Forms.TrackBar()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdSaveImage = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblZoomY = New System.Windows.Forms.Label()
        Me.lblZoomX = New System.Windows.Forms.Label()
        Me.lblGraphWidth = New System.Windows.Forms.Label()
        Me.lblGraphHeight = New System.Windows.Forms.Label()
        Me.lblGraphSizePer = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gpbZoom = New System.Windows.Forms.GroupBox()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.pnlGraph.SuspendLayout()
        CType(Me.graGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.trkZoomY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpXYAxis.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        CType(Me.numBarWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkZoomX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        Me.gpbZoom.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGraph
        '
        Me.pnlGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGraph.Controls.Add(Me.graGraph)
        Me.pnlGraph.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraph.Name = "pnlGraph"
        Me.pnlGraph.Size = New System.Drawing.Size(727, 639)
        Me.pnlGraph.TabIndex = 1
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
        Me.graGraph.Location = New System.Drawing.Point(0, 0)
        Me.graGraph.Name = "graGraph"
        Me.graGraph.Size = New System.Drawing.Size(176, 144)
        Me.graGraph.TabIndex = 1
        Me.graGraph.TabStop = False
        Me.graGraph.TitleColor = System.Drawing.Color.Black
        Me.graGraph.TitleFont = New System.Drawing.Font("Arial", 10.0!)
        Me.graGraph.UnitColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.graGraph.UnitFont = New System.Drawing.Font("Arial", 8.0!)
        Me.graGraph.XScaleMax = CType(3, Long)
        Me.graGraph.YScaleMax = CType(3, Long)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem, Me.FindStartOnMapsToolStripMenuItem, Me.FindEndOnMapsToolStripMenuItem, Me.SelectTrackToolStripMenuItem, Me.cmnSep0, Me.StatisticsToolStripMenuItem, Me.GraphsToolStripMenuItem, Me.ExportDataToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(263, 192)
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Image = My.Resources.imgMap.ContextInfo
        Me.InfoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'FindStartOnMapsToolStripMenuItem
        '
        Me.FindStartOnMapsToolStripMenuItem.Image = My.Resources.imgMap.ContextFindCoord
        Me.FindStartOnMapsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.FindStartOnMapsToolStripMenuItem.Name = "FindStartOnMapsToolStripMenuItem"
        Me.FindStartOnMapsToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.FindStartOnMapsToolStripMenuItem.Text = "Find start of track on opened maps"
        '
        'FindEndOnMapsToolStripMenuItem
        '
        Me.FindEndOnMapsToolStripMenuItem.Image = My.Resources.imgMap.ContextFindCoord
        Me.FindEndOnMapsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.FindEndOnMapsToolStripMenuItem.Name = "FindEndOnMapsToolStripMenuItem"
        Me.FindEndOnMapsToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.FindEndOnMapsToolStripMenuItem.Text = "Find end of track on opened maps"
        '
        'SelectTrackToolStripMenuItem
        '
        Me.SelectTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextSelect
        Me.SelectTrackToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.SelectTrackToolStripMenuItem.Name = "SelectTrackToolStripMenuItem"
        Me.SelectTrackToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.SelectTrackToolStripMenuItem.Text = "Select track"
        '
        'cmnSep0
        '
        Me.cmnSep0.Name = "cmnSep0"
        Me.cmnSep0.Size = New System.Drawing.Size(259, 6)
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Image = My.Resources.imgMap.ContextStat
        Me.StatisticsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'GraphsToolStripMenuItem
        '
        Me.GraphsToolStripMenuItem.Image = My.Resources.imgMap.ContextGraph
        Me.GraphsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.GraphsToolStripMenuItem.Name = "GraphsToolStripMenuItem"
        Me.GraphsToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.GraphsToolStripMenuItem.Text = "Graphs"
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Image = My.Resources.imgMap.ContextExportData
        Me.ExportDataToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        Me.ExportDataToolStripMenuItem.Size = New System.Drawing.Size(262, 26)
        Me.ExportDataToolStripMenuItem.Text = "Export data"
        '
        'trkZoomY
        '
        Me.trkZoomY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkZoomY.AutoSize = False
        Me.trkZoomY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.trkZoomY.LargeChange = 10
        Me.trkZoomY.Location = New System.Drawing.Point(25, 59)
        Me.trkZoomY.Maximum = 60
        Me.trkZoomY.Minimum = 10
        Me.trkZoomY.Name = "trkZoomY"
        Me.trkZoomY.Size = New System.Drawing.Size(170, 30)
        Me.trkZoomY.TabIndex = 3
        Me.trkZoomY.TickFrequency = 2
        Me.trkZoomY.Value = 10
        '
        'grpXYAxis
        '
        Me.grpXYAxis.Controls.Add(Me.lblSorting)
        Me.grpXYAxis.Controls.Add(Me.lblXAxes)
        Me.grpXYAxis.Controls.Add(Me.cboXSort)
        Me.grpXYAxis.Controls.Add(Me.lblYAxes)
        Me.grpXYAxis.Controls.Add(Me.cboYAxes)
        Me.grpXYAxis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpXYAxis.Location = New System.Drawing.Point(10, 15)
        Me.grpXYAxis.Name = "grpXYAxis"
        Me.grpXYAxis.Size = New System.Drawing.Size(200, 96)
        Me.grpXYAxis.TabIndex = 2
        Me.grpXYAxis.TabStop = False
        Me.grpXYAxis.Text = "X/Y-Axis"
        '
        'lblSorting
        '
        Me.lblSorting.Location = New System.Drawing.Point(39, 13)
        Me.lblSorting.Name = "lblSorting"
        Me.lblSorting.Size = New System.Drawing.Size(144, 16)
        Me.lblSorting.TabIndex = 0
        Me.lblSorting.Text = "Sorting tracks (X)"
        Me.lblSorting.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblXAxes
        '
        Me.lblXAxes.AutoSize = True
        Me.lblXAxes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblXAxes.Location = New System.Drawing.Point(8, 35)
        Me.lblXAxes.Name = "lblXAxes"
        Me.lblXAxes.Size = New System.Drawing.Size(14, 13)
        Me.lblXAxes.TabIndex = 1
        Me.lblXAxes.Text = "X"
        '
        'cboXSort
        '
        Me.cboXSort.FormattingEnabled = True
        Me.cboXSort.Location = New System.Drawing.Point(39, 32)
        Me.cboXSort.Name = "cboXSort"
        Me.cboXSort.Size = New System.Drawing.Size(144, 21)
        Me.cboXSort.TabIndex = 2
        '
        'lblYAxes
        '
        Me.lblYAxes.AutoSize = True
        Me.lblYAxes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblYAxes.Location = New System.Drawing.Point(8, 62)
        Me.lblYAxes.Name = "lblYAxes"
        Me.lblYAxes.Size = New System.Drawing.Size(14, 13)
        Me.lblYAxes.TabIndex = 3
        Me.lblYAxes.Text = "Y"
        '
        'cboYAxes
        '
        Me.cboYAxes.FormattingEnabled = True
        Me.cboYAxes.Location = New System.Drawing.Point(39, 59)
        Me.cboYAxes.Name = "cboYAxes"
        Me.cboYAxes.Size = New System.Drawing.Size(144, 21)
        Me.cboYAxes.TabIndex = 4
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.lblBarWidth)
        Me.grpOptions.Controls.Add(Me.numBarWidth)
        Me.grpOptions.Controls.Add(Me.chkShowGrid)
        Me.grpOptions.Controls.Add(Me.chkAutoInfo)
        Me.grpOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOptions.Location = New System.Drawing.Point(10, 127)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(200, 106)
        Me.grpOptions.TabIndex = 0
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'lblBarWidth
        '
        Me.lblBarWidth.AutoSize = True
        Me.lblBarWidth.Location = New System.Drawing.Point(73, 74)
        Me.lblBarWidth.Name = "lblBarWidth"
        Me.lblBarWidth.Size = New System.Drawing.Size(81, 13)
        Me.lblBarWidth.TabIndex = 4
        Me.lblBarWidth.Text = "Bar width (pixel)"
        '
        'numBarWidth
        '
        Me.numBarWidth.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numBarWidth.Location = New System.Drawing.Point(11, 70)
        Me.numBarWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numBarWidth.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numBarWidth.Name = "numBarWidth"
        Me.numBarWidth.Size = New System.Drawing.Size(55, 20)
        Me.numBarWidth.TabIndex = 3
        Me.numBarWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'chkShowGrid
        '
        Me.chkShowGrid.AutoSize = True
        Me.chkShowGrid.Checked = True
        Me.chkShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowGrid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkShowGrid.Location = New System.Drawing.Point(11, 24)
        Me.chkShowGrid.Name = "chkShowGrid"
        Me.chkShowGrid.Size = New System.Drawing.Size(73, 17)
        Me.chkShowGrid.TabIndex = 0
        Me.chkShowGrid.Text = "Show grid"
        '
        'chkAutoInfo
        '
        Me.chkAutoInfo.AutoSize = True
        Me.chkAutoInfo.Checked = True
        Me.chkAutoInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAutoInfo.Location = New System.Drawing.Point(11, 47)
        Me.chkAutoInfo.Name = "chkAutoInfo"
        Me.chkAutoInfo.Size = New System.Drawing.Size(68, 17)
        Me.chkAutoInfo.TabIndex = 1
        Me.chkAutoInfo.Text = "Auto info"
        '
        'trkZoomX
        '
        Me.trkZoomX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkZoomX.AutoSize = False
        Me.trkZoomX.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.trkZoomX.LargeChange = 10
        Me.trkZoomX.Location = New System.Drawing.Point(25, 23)
        Me.trkZoomX.Maximum = 60
        Me.trkZoomX.Minimum = 10
        Me.trkZoomX.Name = "trkZoomX"
        Me.trkZoomX.Size = New System.Drawing.Size(169, 30)
        Me.trkZoomX.TabIndex = 2
        Me.trkZoomX.TickFrequency = 2
        Me.trkZoomX.Value = 10
        '
        'grpBottom
        '
        Me.grpBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBottom.Controls.Add(Me.cmdSaveImage)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Location = New System.Drawing.Point(-15, 633)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.Size = New System.Drawing.Size(988, 61)
        Me.grpBottom.TabIndex = 0
        Me.grpBottom.TabStop = False
        '
        'cmdSaveImage
        '
        Me.cmdSaveImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveImage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSaveImage.Location = New System.Drawing.Point(440, 15)
        Me.cmdSaveImage.Name = "cmdSaveImage"
        Me.cmdSaveImage.Size = New System.Drawing.Size(140, 24)
        Me.cmdSaveImage.TabIndex = 0
        Me.cmdSaveImage.Text = "Save image"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdClose.Location = New System.Drawing.Point(866, 15)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 24)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        '
        'cmdCopyToClipboard
        '
        Me.cmdCopyToClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyToClipboard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCopyToClipboard.Location = New System.Drawing.Point(586, 15)
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        Me.cmdCopyToClipboard.Size = New System.Drawing.Size(140, 24)
        Me.cmdCopyToClipboard.TabIndex = 1
        Me.cmdCopyToClipboard.Text = "Copy to clipboard"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdRefresh.Location = New System.Drawing.Point(732, 15)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(100, 24)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "Refresh"
        '
        'lblZoomY
        '
        Me.lblZoomY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZoomY.AutoSize = True
        Me.lblZoomY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblZoomY.Location = New System.Drawing.Point(12, 64)
        Me.lblZoomY.Name = "lblZoomY"
        Me.lblZoomY.Size = New System.Drawing.Size(14, 13)
        Me.lblZoomY.TabIndex = 5
        Me.lblZoomY.Text = "Y"
        '
        'lblZoomX
        '
        Me.lblZoomX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZoomX.AutoSize = True
        Me.lblZoomX.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblZoomX.Location = New System.Drawing.Point(12, 28)
        Me.lblZoomX.Name = "lblZoomX"
        Me.lblZoomX.Size = New System.Drawing.Size(14, 13)
        Me.lblZoomX.TabIndex = 4
        Me.lblZoomX.Text = "X"
        '
        'lblGraphWidth
        '
        Me.lblGraphWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGraphWidth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblGraphWidth.Location = New System.Drawing.Point(47, 92)
        Me.lblGraphWidth.Name = "lblGraphWidth"
        Me.lblGraphWidth.Size = New System.Drawing.Size(48, 13)
        Me.lblGraphWidth.TabIndex = 8
        Me.lblGraphWidth.Text = "....."
        Me.lblGraphWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGraphHeight
        '
        Me.lblGraphHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGraphHeight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblGraphHeight.Location = New System.Drawing.Point(112, 92)
        Me.lblGraphHeight.Name = "lblGraphHeight"
        Me.lblGraphHeight.Size = New System.Drawing.Size(48, 13)
        Me.lblGraphHeight.TabIndex = 10
        Me.lblGraphHeight.Text = "....."
        '
        'lblGraphSizePer
        '
        Me.lblGraphSizePer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGraphSizePer.AutoSize = True
        Me.lblGraphSizePer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblGraphSizePer.Location = New System.Drawing.Point(97, 92)
        Me.lblGraphSizePer.Name = "lblGraphSizePer"
        Me.lblGraphSizePer.Size = New System.Drawing.Size(14, 13)
        Me.lblGraphSizePer.TabIndex = 9
        Me.lblGraphSizePer.Text = "X"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(10, 437)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 40)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Context menu available (mouse right click)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 395)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 40)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Move cursor on a graph point to display its properties "
        '
        'gpbZoom
        '
        Me.gpbZoom.Controls.Add(Me.trkZoomX)
        Me.gpbZoom.Controls.Add(Me.trkZoomY)
        Me.gpbZoom.Controls.Add(Me.lblGraphWidth)
        Me.gpbZoom.Controls.Add(Me.lblZoomX)
        Me.gpbZoom.Controls.Add(Me.lblGraphHeight)
        Me.gpbZoom.Controls.Add(Me.lblZoomY)
        Me.gpbZoom.Controls.Add(Me.lblGraphSizePer)
        Me.gpbZoom.Location = New System.Drawing.Point(10, 249)
        Me.gpbZoom.Name = "gpbZoom"
        Me.gpbZoom.Size = New System.Drawing.Size(200, 121)
        Me.gpbZoom.TabIndex = 2
        Me.gpbZoom.TabStop = False
        Me.gpbZoom.Text = "Zoom"
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlControls.AutoScroll = True
        Me.pnlControls.Controls.Add(Me.gpbZoom)
        Me.pnlControls.Controls.Add(Me.grpXYAxis)
        Me.pnlControls.Controls.Add(Me.Label3)
        Me.pnlControls.Controls.Add(Me.grpOptions)
        Me.pnlControls.Controls.Add(Me.Label2)
        Me.pnlControls.Location = New System.Drawing.Point(727, 0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(230, 639)
        Me.pnlControls.TabIndex = 2
        '
        'frmAttribTracksPerformance
        '
        Me.ClientSize = New System.Drawing.Size(957, 680)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.pnlGraph)
        Me.Name = "frmAttribTracksPerformance"
        Me.Text = "Tracks performance"
        Me.pnlGraph.ResumeLayout(False)
        CType(Me.graGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.trkZoomY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpXYAxis.ResumeLayout(False)
        Me.grpXYAxis.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        CType(Me.numBarWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkZoomX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.gpbZoom.ResumeLayout(False)
        Me.gpbZoom.PerformLayout()
        Me.pnlControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlGraph As System.Windows.Forms.Panel
    Friend WithEvents trkZoomY As System.Windows.Forms.TrackBar
    Friend WithEvents grpXYAxis As System.Windows.Forms.GroupBox
    Friend WithEvents lblYAxes As System.Windows.Forms.Label
    Friend WithEvents cboYAxes As System.Windows.Forms.ComboBox
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoInfo As System.Windows.Forms.CheckBox
    Friend WithEvents trkZoomX As System.Windows.Forms.TrackBar
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSaveImage As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblBarWidth As System.Windows.Forms.Label
    Friend WithEvents numBarWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents StatisticsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GraphsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents graGraph As WinForm.BarGraph
    Friend WithEvents lblXAxes As Label
    Friend WithEvents cboXSort As ComboBox
    Friend WithEvents lblSorting As Label
    Friend WithEvents InfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectTrackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FindStartOnMapsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FindEndOnMapsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnSep0 As ToolStripSeparator
    Friend WithEvents lblZoomY As Label
    Friend WithEvents lblZoomX As Label
    Friend WithEvents lblGraphWidth As Label
    Friend WithEvents lblGraphHeight As Label
    Friend WithEvents lblGraphSizePer As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents gpbZoom As GroupBox
    Friend WithEvents pnlControls As Panel
End Class
