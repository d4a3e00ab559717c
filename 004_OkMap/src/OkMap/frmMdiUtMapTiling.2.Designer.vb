Namespace OkMap
Partial Class frmMdiUtMapTiling
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtMapTiling))
        Me.picImage = New WinForm.PictureBoxPlus()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.numTilDrawOrder = New System.Windows.Forms.NumericUpDown()
        Me.numTilTransparency = New System.Windows.Forms.NumericUpDown()
        Me.numTilJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.txtTilHeight = New System.Windows.Forms.TextBox()
        Me.trkTilHeight = New System.Windows.Forms.TrackBar()
        Me.txtTilWidth = New System.Windows.Forms.TextBox()
        Me.trkTilWidth = New System.Windows.Forms.TrackBar()
        Me.trkTilImgScale = New System.Windows.Forms.TrackBar()
        Me.lisTilTiles = New System.Windows.Forms.ListView()
        Me.colTiles = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboTilResizeFilter = New System.Windows.Forms.ComboBox()
        Me.numNorJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.numCroJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.numResJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.trkResImgScale = New System.Windows.Forms.TrackBar()
        Me.cboResResizeFilter = New System.Windows.Forms.ComboBox()
        Me.pagResize = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblResImgWidth = New System.Windows.Forms.Label()
        Me.lblResImgHeight = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblResImgScale = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboResImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pagTiling = New System.Windows.Forms.TabPage()
        Me.numTilZoomMax = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numTilZoomMin = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.numTilID = New System.Windows.Forms.NumericUpDown()
        Me.lblTilesNumWidth = New System.Windows.Forms.Label()
        Me.lblTilesNumHeight = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTilTitle = New System.Windows.Forms.TextBox()
        Me.cboTilScaleJnx = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboTilOutput = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTilImgScale = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboTilImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pagOrientate = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.numNorDestinationAngleDeg = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboNorImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pagCrop = New System.Windows.Forms.TabPage()
        Me.numCroImgHeight = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgWidth = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgTop = New System.Windows.Forms.NumericUpDown()
        Me.numCroImgLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboCroImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numWarJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.pagWarp = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lnkWarGdalWarp = New System.Windows.Forms.LinkLabel()
        Me.txtWarParams = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboWarProjectionPreset = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtWarFilter = New System.Windows.Forms.TextBox()
        Me.cboWarColumn = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboWarImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.pagMerge = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboMerResizeFilter = New System.Windows.Forms.ComboBox()
        Me.numMerJpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboMerImageFormat = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnLoadMap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnZoomInc = New System.Windows.Forms.ToolStripButton()
        Me.btnZoomDec = New System.Windows.Forms.ToolStripButton()
        Me.btnZoomFit = New System.Windows.Forms.ToolStripButton()
        Me.btnZoom100 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnViewTiles = New System.Windows.Forms.ToolStripButton()
        Me.btnSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.btnUnselectAll = New System.Windows.Forms.ToolStripButton()
        Me.btnOptimize = New System.Windows.Forms.ToolStripButton()
        Me.btnGenerate = New System.Windows.Forms.ToolStripButton()
        Me.btnOrientateMap = New System.Windows.Forms.ToolStripButton()
        Me.btnCropMap = New System.Windows.Forms.ToolStripButton()
        Me.btnResizeMap = New System.Windows.Forms.ToolStripButton()
        Me.btnWarpMap = New System.Windows.Forms.ToolStripButton()
        Me.btnMergeMap = New System.Windows.Forms.ToolStripButton()
        Me.labRightMouse = New System.Windows.Forms.ToolStripLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tabControls = New System.Windows.Forms.TabControl()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Dataset1 = New OkMap.Dataset1()
        Me.ProjectionPresetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilDrawOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkTilImgScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNorJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numResJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkResImgScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagResize.SuspendLayout()
        Me.pagTiling.SuspendLayout()
        CType(Me.numTilZoomMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilZoomMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTilID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagOrientate.SuspendLayout()
        CType(Me.numNorDestinationAngleDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagCrop.SuspendLayout()
        CType(Me.numCroImgHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCroImgLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWarJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagWarp.SuspendLayout()
        Me.pagMerge.SuspendLayout()
        CType(Me.numMerJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.tabControls.SuspendLayout()
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImage
        '
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Name = "picImage"
        Me.picImage.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.HelpProvider1.SetShowHelp(Me.picImage, CType(resources.GetObject("picImage.ShowHelp"), Boolean))
        Me.picImage.TabStop = False
        Me.picImage.ZoomFactor = 1.0R
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.IsBalloon = True
        '
        'numTilDrawOrder
        '
        resources.ApplyResources(Me.numTilDrawOrder, "numTilDrawOrder")
        Me.numTilDrawOrder.Name = "numTilDrawOrder"
        Me.HelpProvider1.SetShowHelp(Me.numTilDrawOrder, CType(resources.GetObject("numTilDrawOrder.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numTilDrawOrder, resources.GetString("numTilDrawOrder.ToolTip"))
        '
        'numTilTransparency
        '
        resources.ApplyResources(Me.numTilTransparency, "numTilTransparency")
        Me.numTilTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTilTransparency.Name = "numTilTransparency"
        Me.HelpProvider1.SetShowHelp(Me.numTilTransparency, CType(resources.GetObject("numTilTransparency.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numTilTransparency, resources.GetString("numTilTransparency.ToolTip"))
        '
        'numTilJpegQuality
        '
        resources.ApplyResources(Me.numTilJpegQuality, "numTilJpegQuality")
        Me.numTilJpegQuality.Name = "numTilJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numTilJpegQuality, CType(resources.GetObject("numTilJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numTilJpegQuality, resources.GetString("numTilJpegQuality.ToolTip"))
        '
        'txtTilHeight
        '
        resources.ApplyResources(Me.txtTilHeight, "txtTilHeight")
        Me.txtTilHeight.Name = "txtTilHeight"
        Me.HelpProvider1.SetShowHelp(Me.txtTilHeight, CType(resources.GetObject("txtTilHeight.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtTilHeight, resources.GetString("txtTilHeight.ToolTip"))
        '
        'trkTilHeight
        '
        resources.ApplyResources(Me.trkTilHeight, "trkTilHeight")
        Me.trkTilHeight.Maximum = 32
        Me.trkTilHeight.Minimum = 1
        Me.trkTilHeight.Name = "trkTilHeight"
        Me.HelpProvider1.SetShowHelp(Me.trkTilHeight, CType(resources.GetObject("trkTilHeight.ShowHelp"), Boolean))
        Me.trkTilHeight.TickFrequency = 2
        Me.ToolTip1.SetToolTip(Me.trkTilHeight, resources.GetString("trkTilHeight.ToolTip"))
        Me.trkTilHeight.Value = 1
        '
        'txtTilWidth
        '
        resources.ApplyResources(Me.txtTilWidth, "txtTilWidth")
        Me.txtTilWidth.Name = "txtTilWidth"
        Me.HelpProvider1.SetShowHelp(Me.txtTilWidth, CType(resources.GetObject("txtTilWidth.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtTilWidth, resources.GetString("txtTilWidth.ToolTip"))
        '
        'trkTilWidth
        '
        resources.ApplyResources(Me.trkTilWidth, "trkTilWidth")
        Me.trkTilWidth.Maximum = 32
        Me.trkTilWidth.Minimum = 1
        Me.trkTilWidth.Name = "trkTilWidth"
        Me.HelpProvider1.SetShowHelp(Me.trkTilWidth, CType(resources.GetObject("trkTilWidth.ShowHelp"), Boolean))
        Me.trkTilWidth.TickFrequency = 2
        Me.ToolTip1.SetToolTip(Me.trkTilWidth, resources.GetString("trkTilWidth.ToolTip"))
        Me.trkTilWidth.Value = 1
        '
        'trkTilImgScale
        '
        resources.ApplyResources(Me.trkTilImgScale, "trkTilImgScale")
        Me.trkTilImgScale.Maximum = 100
        Me.trkTilImgScale.Minimum = 1
        Me.trkTilImgScale.Name = "trkTilImgScale"
        Me.HelpProvider1.SetShowHelp(Me.trkTilImgScale, CType(resources.GetObject("trkTilImgScale.ShowHelp"), Boolean))
        Me.trkTilImgScale.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.trkTilImgScale, resources.GetString("trkTilImgScale.ToolTip"))
        Me.trkTilImgScale.Value = 100
        '
        'lisTilTiles
        '
        resources.ApplyResources(Me.lisTilTiles, "lisTilTiles")
        Me.lisTilTiles.CheckBoxes = True
        Me.lisTilTiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTiles})
        Me.lisTilTiles.Name = "lisTilTiles"
        Me.HelpProvider1.SetShowHelp(Me.lisTilTiles, CType(resources.GetObject("lisTilTiles.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.lisTilTiles, resources.GetString("lisTilTiles.ToolTip"))
        Me.lisTilTiles.UseCompatibleStateImageBehavior = False
        Me.lisTilTiles.View = System.Windows.Forms.View.Details
        '
        'colTiles
        '
        resources.ApplyResources(Me.colTiles, "colTiles")
        '
        'cboTilResizeFilter
        '
        Me.cboTilResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilResizeFilter.FormattingEnabled = True
        Me.cboTilResizeFilter.Items.AddRange(New Object() {resources.GetString("cboTilResizeFilter.Items"), resources.GetString("cboTilResizeFilter.Items1"), resources.GetString("cboTilResizeFilter.Items2"), resources.GetString("cboTilResizeFilter.Items3"), resources.GetString("cboTilResizeFilter.Items4"), resources.GetString("cboTilResizeFilter.Items5")})
        resources.ApplyResources(Me.cboTilResizeFilter, "cboTilResizeFilter")
        Me.cboTilResizeFilter.Name = "cboTilResizeFilter"
        Me.HelpProvider1.SetShowHelp(Me.cboTilResizeFilter, CType(resources.GetObject("cboTilResizeFilter.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cboTilResizeFilter, resources.GetString("cboTilResizeFilter.ToolTip"))
        '
        'numNorJpegQuality
        '
        resources.ApplyResources(Me.numNorJpegQuality, "numNorJpegQuality")
        Me.numNorJpegQuality.Name = "numNorJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numNorJpegQuality, CType(resources.GetObject("numNorJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numNorJpegQuality, resources.GetString("numNorJpegQuality.ToolTip"))
        Me.numNorJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'numCroJpegQuality
        '
        resources.ApplyResources(Me.numCroJpegQuality, "numCroJpegQuality")
        Me.numCroJpegQuality.Name = "numCroJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numCroJpegQuality, CType(resources.GetObject("numCroJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numCroJpegQuality, resources.GetString("numCroJpegQuality.ToolTip"))
        Me.numCroJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'numResJpegQuality
        '
        resources.ApplyResources(Me.numResJpegQuality, "numResJpegQuality")
        Me.numResJpegQuality.Name = "numResJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numResJpegQuality, CType(resources.GetObject("numResJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numResJpegQuality, resources.GetString("numResJpegQuality.ToolTip"))
        Me.numResJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'trkResImgScale
        '
        resources.ApplyResources(Me.trkResImgScale, "trkResImgScale")
        Me.trkResImgScale.Maximum = 100
        Me.trkResImgScale.Minimum = 1
        Me.trkResImgScale.Name = "trkResImgScale"
        Me.HelpProvider1.SetShowHelp(Me.trkResImgScale, CType(resources.GetObject("trkResImgScale.ShowHelp"), Boolean))
        Me.trkResImgScale.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.trkResImgScale, resources.GetString("trkResImgScale.ToolTip"))
        Me.trkResImgScale.Value = 100
        '
        'cboResResizeFilter
        '
        Me.cboResResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResResizeFilter.FormattingEnabled = True
        Me.cboResResizeFilter.Items.AddRange(New Object() {resources.GetString("cboResResizeFilter.Items"), resources.GetString("cboResResizeFilter.Items1"), resources.GetString("cboResResizeFilter.Items2"), resources.GetString("cboResResizeFilter.Items3"), resources.GetString("cboResResizeFilter.Items4"), resources.GetString("cboResResizeFilter.Items5")})
        resources.ApplyResources(Me.cboResResizeFilter, "cboResResizeFilter")
        Me.cboResResizeFilter.Name = "cboResResizeFilter"
        Me.HelpProvider1.SetShowHelp(Me.cboResResizeFilter, CType(resources.GetObject("cboResResizeFilter.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cboResResizeFilter, resources.GetString("cboResResizeFilter.ToolTip"))
        '
        'pagResize
        '
        Me.pagResize.BackColor = System.Drawing.SystemColors.Control
        Me.pagResize.Controls.Add(Me.Label21)
        Me.pagResize.Controls.Add(Me.cboResResizeFilter)
        Me.pagResize.Controls.Add(Me.Label20)
        Me.pagResize.Controls.Add(Me.lblResImgWidth)
        Me.pagResize.Controls.Add(Me.lblResImgHeight)
        Me.pagResize.Controls.Add(Me.Label23)
        Me.pagResize.Controls.Add(Me.lblResImgScale)
        Me.pagResize.Controls.Add(Me.Label19)
        Me.pagResize.Controls.Add(Me.numResJpegQuality)
        Me.pagResize.Controls.Add(Me.Label14)
        Me.pagResize.Controls.Add(Me.cboResImageFormat)
        Me.pagResize.Controls.Add(Me.Label15)
        Me.pagResize.Controls.Add(Me.trkResImgScale)
        resources.ApplyResources(Me.pagResize, "pagResize")
        Me.pagResize.Name = "pagResize"
        Me.HelpProvider1.SetShowHelp(Me.pagResize, CType(resources.GetObject("pagResize.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.pagResize, resources.GetString("pagResize.ToolTip"))
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        Me.HelpProvider1.SetShowHelp(Me.Label21, CType(resources.GetObject("Label21.ShowHelp"), Boolean))
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        Me.HelpProvider1.SetShowHelp(Me.Label20, CType(resources.GetObject("Label20.ShowHelp"), Boolean))
        '
        'lblResImgWidth
        '
        resources.ApplyResources(Me.lblResImgWidth, "lblResImgWidth")
        Me.lblResImgWidth.Name = "lblResImgWidth"
        Me.HelpProvider1.SetShowHelp(Me.lblResImgWidth, CType(resources.GetObject("lblResImgWidth.ShowHelp"), Boolean))
        '
        'lblResImgHeight
        '
        resources.ApplyResources(Me.lblResImgHeight, "lblResImgHeight")
        Me.lblResImgHeight.Name = "lblResImgHeight"
        Me.HelpProvider1.SetShowHelp(Me.lblResImgHeight, CType(resources.GetObject("lblResImgHeight.ShowHelp"), Boolean))
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        Me.HelpProvider1.SetShowHelp(Me.Label23, CType(resources.GetObject("Label23.ShowHelp"), Boolean))
        '
        'lblResImgScale
        '
        resources.ApplyResources(Me.lblResImgScale, "lblResImgScale")
        Me.lblResImgScale.Name = "lblResImgScale"
        Me.HelpProvider1.SetShowHelp(Me.lblResImgScale, CType(resources.GetObject("lblResImgScale.ShowHelp"), Boolean))
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        Me.HelpProvider1.SetShowHelp(Me.Label19, CType(resources.GetObject("Label19.ShowHelp"), Boolean))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.HelpProvider1.SetShowHelp(Me.Label14, CType(resources.GetObject("Label14.ShowHelp"), Boolean))
        '
        'cboResImageFormat
        '
        Me.cboResImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResImageFormat.FormattingEnabled = True
        Me.cboResImageFormat.Items.AddRange(New Object() {resources.GetString("cboResImageFormat.Items"), resources.GetString("cboResImageFormat.Items1"), resources.GetString("cboResImageFormat.Items2"), resources.GetString("cboResImageFormat.Items3"), resources.GetString("cboResImageFormat.Items4")})
        resources.ApplyResources(Me.cboResImageFormat, "cboResImageFormat")
        Me.cboResImageFormat.Name = "cboResImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboResImageFormat, CType(resources.GetObject("cboResImageFormat.ShowHelp"), Boolean))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.HelpProvider1.SetShowHelp(Me.Label15, CType(resources.GetObject("Label15.ShowHelp"), Boolean))
        '
        'pagTiling
        '
        Me.pagTiling.BackColor = System.Drawing.SystemColors.Control
        Me.pagTiling.Controls.Add(Me.numTilZoomMax)
        Me.pagTiling.Controls.Add(Me.Label29)
        Me.pagTiling.Controls.Add(Me.numTilZoomMin)
        Me.pagTiling.Controls.Add(Me.Label28)
        Me.pagTiling.Controls.Add(Me.numTilID)
        Me.pagTiling.Controls.Add(Me.lblTilesNumWidth)
        Me.pagTiling.Controls.Add(Me.lblTilesNumHeight)
        Me.pagTiling.Controls.Add(Me.Label2)
        Me.pagTiling.Controls.Add(Me.txtTilTitle)
        Me.pagTiling.Controls.Add(Me.cboTilScaleJnx)
        Me.pagTiling.Controls.Add(Me.Label25)
        Me.pagTiling.Controls.Add(Me.Label24)
        Me.pagTiling.Controls.Add(Me.lisTilTiles)
        Me.pagTiling.Controls.Add(Me.Label7)
        Me.pagTiling.Controls.Add(Me.trkTilHeight)
        Me.pagTiling.Controls.Add(Me.Label8)
        Me.pagTiling.Controls.Add(Me.cboTilOutput)
        Me.pagTiling.Controls.Add(Me.trkTilWidth)
        Me.pagTiling.Controls.Add(Me.Label9)
        Me.pagTiling.Controls.Add(Me.Label1)
        Me.pagTiling.Controls.Add(Me.cboTilResizeFilter)
        Me.pagTiling.Controls.Add(Me.lblTilImgScale)
        Me.pagTiling.Controls.Add(Me.txtTilWidth)
        Me.pagTiling.Controls.Add(Me.numTilJpegQuality)
        Me.pagTiling.Controls.Add(Me.txtTilHeight)
        Me.pagTiling.Controls.Add(Me.Label6)
        Me.pagTiling.Controls.Add(Me.cboTilImageFormat)
        Me.pagTiling.Controls.Add(Me.Label5)
        Me.pagTiling.Controls.Add(Me.numTilDrawOrder)
        Me.pagTiling.Controls.Add(Me.Label3)
        Me.pagTiling.Controls.Add(Me.Label4)
        Me.pagTiling.Controls.Add(Me.numTilTransparency)
        Me.pagTiling.Controls.Add(Me.trkTilImgScale)
        resources.ApplyResources(Me.pagTiling, "pagTiling")
        Me.pagTiling.Name = "pagTiling"
        Me.HelpProvider1.SetShowHelp(Me.pagTiling, CType(resources.GetObject("pagTiling.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.pagTiling, resources.GetString("pagTiling.ToolTip"))
        '
        'numTilZoomMax
        '
        Me.numTilZoomMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMax, "numTilZoomMax")
        Me.numTilZoomMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMax.Name = "numTilZoomMax"
        Me.HelpProvider1.SetShowHelp(Me.numTilZoomMax, CType(resources.GetObject("numTilZoomMax.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numTilZoomMax, resources.GetString("numTilZoomMax.ToolTip"))
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        Me.HelpProvider1.SetShowHelp(Me.Label29, CType(resources.GetObject("Label29.ShowHelp"), Boolean))
        '
        'numTilZoomMin
        '
        Me.numTilZoomMin.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMin, "numTilZoomMin")
        Me.numTilZoomMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMin.Name = "numTilZoomMin"
        Me.HelpProvider1.SetShowHelp(Me.numTilZoomMin, CType(resources.GetObject("numTilZoomMin.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numTilZoomMin, resources.GetString("numTilZoomMin.ToolTip"))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.HelpProvider1.SetShowHelp(Me.Label28, CType(resources.GetObject("Label28.ShowHelp"), Boolean))
        '
        'numTilID
        '
        resources.ApplyResources(Me.numTilID, "numTilID")
        Me.numTilID.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numTilID.Name = "numTilID"
        Me.HelpProvider1.SetShowHelp(Me.numTilID, CType(resources.GetObject("numTilID.ShowHelp"), Boolean))
        '
        'lblTilesNumWidth
        '
        resources.ApplyResources(Me.lblTilesNumWidth, "lblTilesNumWidth")
        Me.lblTilesNumWidth.Name = "lblTilesNumWidth"
        Me.HelpProvider1.SetShowHelp(Me.lblTilesNumWidth, CType(resources.GetObject("lblTilesNumWidth.ShowHelp"), Boolean))
        '
        'lblTilesNumHeight
        '
        resources.ApplyResources(Me.lblTilesNumHeight, "lblTilesNumHeight")
        Me.lblTilesNumHeight.Name = "lblTilesNumHeight"
        Me.HelpProvider1.SetShowHelp(Me.lblTilesNumHeight, CType(resources.GetObject("lblTilesNumHeight.ShowHelp"), Boolean))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.HelpProvider1.SetShowHelp(Me.Label2, CType(resources.GetObject("Label2.ShowHelp"), Boolean))
        '
        'txtTilTitle
        '
        resources.ApplyResources(Me.txtTilTitle, "txtTilTitle")
        Me.txtTilTitle.Name = "txtTilTitle"
        Me.HelpProvider1.SetShowHelp(Me.txtTilTitle, CType(resources.GetObject("txtTilTitle.ShowHelp"), Boolean))
        '
        'cboTilScaleJnx
        '
        Me.cboTilScaleJnx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilScaleJnx.FormattingEnabled = True
        Me.cboTilScaleJnx.Items.AddRange(New Object() {resources.GetString("cboTilScaleJnx.Items"), resources.GetString("cboTilScaleJnx.Items1"), resources.GetString("cboTilScaleJnx.Items2"), resources.GetString("cboTilScaleJnx.Items3"), resources.GetString("cboTilScaleJnx.Items4"), resources.GetString("cboTilScaleJnx.Items5"), resources.GetString("cboTilScaleJnx.Items6"), resources.GetString("cboTilScaleJnx.Items7"), resources.GetString("cboTilScaleJnx.Items8"), resources.GetString("cboTilScaleJnx.Items9"), resources.GetString("cboTilScaleJnx.Items10"), resources.GetString("cboTilScaleJnx.Items11"), resources.GetString("cboTilScaleJnx.Items12"), resources.GetString("cboTilScaleJnx.Items13"), resources.GetString("cboTilScaleJnx.Items14"), resources.GetString("cboTilScaleJnx.Items15"), resources.GetString("cboTilScaleJnx.Items16"), resources.GetString("cboTilScaleJnx.Items17"), resources.GetString("cboTilScaleJnx.Items18"), resources.GetString("cboTilScaleJnx.Items19"), resources.GetString("cboTilScaleJnx.Items20"), resources.GetString("cboTilScaleJnx.Items21"), resources.GetString("cboTilScaleJnx.Items22"), resources.GetString("cboTilScaleJnx.Items23"), resources.GetString("cboTilScaleJnx.Items24"), resources.GetString("cboTilScaleJnx.Items25"), resources.GetString("cboTilScaleJnx.Items26")})
        resources.ApplyResources(Me.cboTilScaleJnx, "cboTilScaleJnx")
        Me.cboTilScaleJnx.Name = "cboTilScaleJnx"
        Me.HelpProvider1.SetShowHelp(Me.cboTilScaleJnx, CType(resources.GetObject("cboTilScaleJnx.ShowHelp"), Boolean))
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.HelpProvider1.SetShowHelp(Me.Label25, CType(resources.GetObject("Label25.ShowHelp"), Boolean))
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.HelpProvider1.SetShowHelp(Me.Label24, CType(resources.GetObject("Label24.ShowHelp"), Boolean))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.HelpProvider1.SetShowHelp(Me.Label7, CType(resources.GetObject("Label7.ShowHelp"), Boolean))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.HelpProvider1.SetShowHelp(Me.Label8, CType(resources.GetObject("Label8.ShowHelp"), Boolean))
        '
        'cboTilOutput
        '
        Me.cboTilOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilOutput.FormattingEnabled = True
        Me.cboTilOutput.Items.AddRange(New Object() {resources.GetString("cboTilOutput.Items"), resources.GetString("cboTilOutput.Items1"), resources.GetString("cboTilOutput.Items2"), resources.GetString("cboTilOutput.Items3"), resources.GetString("cboTilOutput.Items4"), resources.GetString("cboTilOutput.Items5"), resources.GetString("cboTilOutput.Items6"), resources.GetString("cboTilOutput.Items7"), resources.GetString("cboTilOutput.Items8"), resources.GetString("cboTilOutput.Items9"), resources.GetString("cboTilOutput.Items10")})
        resources.ApplyResources(Me.cboTilOutput, "cboTilOutput")
        Me.cboTilOutput.Name = "cboTilOutput"
        Me.HelpProvider1.SetShowHelp(Me.cboTilOutput, CType(resources.GetObject("cboTilOutput.ShowHelp"), Boolean))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.HelpProvider1.SetShowHelp(Me.Label9, CType(resources.GetObject("Label9.ShowHelp"), Boolean))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'lblTilImgScale
        '
        resources.ApplyResources(Me.lblTilImgScale, "lblTilImgScale")
        Me.lblTilImgScale.Name = "lblTilImgScale"
        Me.HelpProvider1.SetShowHelp(Me.lblTilImgScale, CType(resources.GetObject("lblTilImgScale.ShowHelp"), Boolean))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.HelpProvider1.SetShowHelp(Me.Label6, CType(resources.GetObject("Label6.ShowHelp"), Boolean))
        '
        'cboTilImageFormat
        '
        Me.cboTilImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilImageFormat.FormattingEnabled = True
        Me.cboTilImageFormat.Items.AddRange(New Object() {resources.GetString("cboTilImageFormat.Items"), resources.GetString("cboTilImageFormat.Items1"), resources.GetString("cboTilImageFormat.Items2"), resources.GetString("cboTilImageFormat.Items3"), resources.GetString("cboTilImageFormat.Items4")})
        resources.ApplyResources(Me.cboTilImageFormat, "cboTilImageFormat")
        Me.cboTilImageFormat.Name = "cboTilImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboTilImageFormat, CType(resources.GetObject("cboTilImageFormat.ShowHelp"), Boolean))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.HelpProvider1.SetShowHelp(Me.Label4, CType(resources.GetObject("Label4.ShowHelp"), Boolean))
        '
        'pagOrientate
        '
        Me.pagOrientate.BackColor = System.Drawing.SystemColors.Control
        Me.pagOrientate.Controls.Add(Me.Label40)
        Me.pagOrientate.Controls.Add(Me.numNorDestinationAngleDeg)
        Me.pagOrientate.Controls.Add(Me.numNorJpegQuality)
        Me.pagOrientate.Controls.Add(Me.Label10)
        Me.pagOrientate.Controls.Add(Me.cboNorImageFormat)
        Me.pagOrientate.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.pagOrientate, "pagOrientate")
        Me.pagOrientate.Name = "pagOrientate"
        Me.HelpProvider1.SetShowHelp(Me.pagOrientate, CType(resources.GetObject("pagOrientate.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.pagOrientate, resources.GetString("pagOrientate.ToolTip"))
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        Me.HelpProvider1.SetShowHelp(Me.Label40, CType(resources.GetObject("Label40.ShowHelp"), Boolean))
        '
        'numNorDestinationAngleDeg
        '
        resources.ApplyResources(Me.numNorDestinationAngleDeg, "numNorDestinationAngleDeg")
        Me.numNorDestinationAngleDeg.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numNorDestinationAngleDeg.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numNorDestinationAngleDeg.Name = "numNorDestinationAngleDeg"
        Me.HelpProvider1.SetShowHelp(Me.numNorDestinationAngleDeg, CType(resources.GetObject("numNorDestinationAngleDeg.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numNorDestinationAngleDeg, resources.GetString("numNorDestinationAngleDeg.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.HelpProvider1.SetShowHelp(Me.Label10, CType(resources.GetObject("Label10.ShowHelp"), Boolean))
        '
        'cboNorImageFormat
        '
        Me.cboNorImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNorImageFormat.FormattingEnabled = True
        Me.cboNorImageFormat.Items.AddRange(New Object() {resources.GetString("cboNorImageFormat.Items"), resources.GetString("cboNorImageFormat.Items1"), resources.GetString("cboNorImageFormat.Items2"), resources.GetString("cboNorImageFormat.Items3"), resources.GetString("cboNorImageFormat.Items4")})
        resources.ApplyResources(Me.cboNorImageFormat, "cboNorImageFormat")
        Me.cboNorImageFormat.Name = "cboNorImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboNorImageFormat, CType(resources.GetObject("cboNorImageFormat.ShowHelp"), Boolean))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.HelpProvider1.SetShowHelp(Me.Label11, CType(resources.GetObject("Label11.ShowHelp"), Boolean))
        '
        'pagCrop
        '
        Me.pagCrop.BackColor = System.Drawing.SystemColors.Control
        Me.pagCrop.Controls.Add(Me.numCroImgHeight)
        Me.pagCrop.Controls.Add(Me.numCroImgWidth)
        Me.pagCrop.Controls.Add(Me.numCroImgTop)
        Me.pagCrop.Controls.Add(Me.numCroImgLeft)
        Me.pagCrop.Controls.Add(Me.Label27)
        Me.pagCrop.Controls.Add(Me.Label30)
        Me.pagCrop.Controls.Add(Me.Label22)
        Me.pagCrop.Controls.Add(Me.Label26)
        Me.pagCrop.Controls.Add(Me.Label18)
        Me.pagCrop.Controls.Add(Me.numCroJpegQuality)
        Me.pagCrop.Controls.Add(Me.Label12)
        Me.pagCrop.Controls.Add(Me.cboCroImageFormat)
        Me.pagCrop.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.pagCrop, "pagCrop")
        Me.pagCrop.Name = "pagCrop"
        Me.HelpProvider1.SetShowHelp(Me.pagCrop, CType(resources.GetObject("pagCrop.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.pagCrop, resources.GetString("pagCrop.ToolTip"))
        '
        'numCroImgHeight
        '
        Me.numCroImgHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgHeight, "numCroImgHeight")
        Me.numCroImgHeight.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgHeight.Name = "numCroImgHeight"
        Me.HelpProvider1.SetShowHelp(Me.numCroImgHeight, CType(resources.GetObject("numCroImgHeight.ShowHelp"), Boolean))
        '
        'numCroImgWidth
        '
        Me.numCroImgWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgWidth, "numCroImgWidth")
        Me.numCroImgWidth.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgWidth.Name = "numCroImgWidth"
        Me.HelpProvider1.SetShowHelp(Me.numCroImgWidth, CType(resources.GetObject("numCroImgWidth.ShowHelp"), Boolean))
        '
        'numCroImgTop
        '
        Me.numCroImgTop.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgTop, "numCroImgTop")
        Me.numCroImgTop.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgTop.Name = "numCroImgTop"
        Me.HelpProvider1.SetShowHelp(Me.numCroImgTop, CType(resources.GetObject("numCroImgTop.ShowHelp"), Boolean))
        '
        'numCroImgLeft
        '
        Me.numCroImgLeft.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numCroImgLeft, "numCroImgLeft")
        Me.numCroImgLeft.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCroImgLeft.Name = "numCroImgLeft"
        Me.HelpProvider1.SetShowHelp(Me.numCroImgLeft, CType(resources.GetObject("numCroImgLeft.ShowHelp"), Boolean))
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        Me.HelpProvider1.SetShowHelp(Me.Label27, CType(resources.GetObject("Label27.ShowHelp"), Boolean))
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        Me.HelpProvider1.SetShowHelp(Me.Label30, CType(resources.GetObject("Label30.ShowHelp"), Boolean))
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        Me.HelpProvider1.SetShowHelp(Me.Label22, CType(resources.GetObject("Label22.ShowHelp"), Boolean))
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        Me.HelpProvider1.SetShowHelp(Me.Label26, CType(resources.GetObject("Label26.ShowHelp"), Boolean))
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.HelpProvider1.SetShowHelp(Me.Label18, CType(resources.GetObject("Label18.ShowHelp"), Boolean))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.HelpProvider1.SetShowHelp(Me.Label12, CType(resources.GetObject("Label12.ShowHelp"), Boolean))
        '
        'cboCroImageFormat
        '
        Me.cboCroImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCroImageFormat.FormattingEnabled = True
        Me.cboCroImageFormat.Items.AddRange(New Object() {resources.GetString("cboCroImageFormat.Items"), resources.GetString("cboCroImageFormat.Items1"), resources.GetString("cboCroImageFormat.Items2"), resources.GetString("cboCroImageFormat.Items3"), resources.GetString("cboCroImageFormat.Items4")})
        resources.ApplyResources(Me.cboCroImageFormat, "cboCroImageFormat")
        Me.cboCroImageFormat.Name = "cboCroImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboCroImageFormat, CType(resources.GetObject("cboCroImageFormat.ShowHelp"), Boolean))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.HelpProvider1.SetShowHelp(Me.Label13, CType(resources.GetObject("Label13.ShowHelp"), Boolean))
        '
        'numWarJpegQuality
        '
        resources.ApplyResources(Me.numWarJpegQuality, "numWarJpegQuality")
        Me.numWarJpegQuality.Name = "numWarJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numWarJpegQuality, CType(resources.GetObject("numWarJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numWarJpegQuality, resources.GetString("numWarJpegQuality.ToolTip"))
        Me.numWarJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'pagWarp
        '
        Me.pagWarp.BackColor = System.Drawing.SystemColors.Control
        Me.pagWarp.Controls.Add(Me.Label35)
        Me.pagWarp.Controls.Add(Me.lnkWarGdalWarp)
        Me.pagWarp.Controls.Add(Me.txtWarParams)
        Me.pagWarp.Controls.Add(Me.Label36)
        Me.pagWarp.Controls.Add(Me.cboWarProjectionPreset)
        Me.pagWarp.Controls.Add(Me.Label34)
        Me.pagWarp.Controls.Add(Me.txtWarFilter)
        Me.pagWarp.Controls.Add(Me.cboWarColumn)
        Me.pagWarp.Controls.Add(Me.Label33)
        Me.pagWarp.Controls.Add(Me.numWarJpegQuality)
        Me.pagWarp.Controls.Add(Me.Label31)
        Me.pagWarp.Controls.Add(Me.cboWarImageFormat)
        Me.pagWarp.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.pagWarp, "pagWarp")
        Me.pagWarp.Name = "pagWarp"
        Me.ToolTip1.SetToolTip(Me.pagWarp, resources.GetString("pagWarp.ToolTip"))
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'lnkWarGdalWarp
        '
        resources.ApplyResources(Me.lnkWarGdalWarp, "lnkWarGdalWarp")
        Me.lnkWarGdalWarp.Name = "lnkWarGdalWarp"
        Me.lnkWarGdalWarp.TabStop = True
        '
        'txtWarParams
        '
        resources.ApplyResources(Me.txtWarParams, "txtWarParams")
        Me.txtWarParams.Name = "txtWarParams"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'cboWarProjectionPreset
        '
        Me.cboWarProjectionPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboWarProjectionPreset, "cboWarProjectionPreset")
        Me.cboWarProjectionPreset.Name = "cboWarProjectionPreset"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtWarFilter
        '
        resources.ApplyResources(Me.txtWarFilter, "txtWarFilter")
        Me.txtWarFilter.Name = "txtWarFilter"
        '
        'cboWarColumn
        '
        Me.cboWarColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarColumn.FormattingEnabled = True
        resources.ApplyResources(Me.cboWarColumn, "cboWarColumn")
        Me.cboWarColumn.Name = "cboWarColumn"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        Me.HelpProvider1.SetShowHelp(Me.Label31, CType(resources.GetObject("Label31.ShowHelp"), Boolean))
        '
        'cboWarImageFormat
        '
        Me.cboWarImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarImageFormat.FormattingEnabled = True
        Me.cboWarImageFormat.Items.AddRange(New Object() {resources.GetString("cboWarImageFormat.Items"), resources.GetString("cboWarImageFormat.Items1"), resources.GetString("cboWarImageFormat.Items2"), resources.GetString("cboWarImageFormat.Items3"), resources.GetString("cboWarImageFormat.Items4")})
        resources.ApplyResources(Me.cboWarImageFormat, "cboWarImageFormat")
        Me.cboWarImageFormat.Name = "cboWarImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboWarImageFormat, CType(resources.GetObject("cboWarImageFormat.ShowHelp"), Boolean))
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        Me.HelpProvider1.SetShowHelp(Me.Label32, CType(resources.GetObject("Label32.ShowHelp"), Boolean))
        '
        'pagMerge
        '
        Me.pagMerge.BackColor = System.Drawing.SystemColors.Control
        Me.pagMerge.Controls.Add(Me.Label39)
        Me.pagMerge.Controls.Add(Me.cboMerResizeFilter)
        Me.pagMerge.Controls.Add(Me.numMerJpegQuality)
        Me.pagMerge.Controls.Add(Me.Label37)
        Me.pagMerge.Controls.Add(Me.cboMerImageFormat)
        Me.pagMerge.Controls.Add(Me.Label38)
        resources.ApplyResources(Me.pagMerge, "pagMerge")
        Me.pagMerge.Name = "pagMerge"
        Me.ToolTip1.SetToolTip(Me.pagMerge, resources.GetString("pagMerge.ToolTip"))
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        Me.HelpProvider1.SetShowHelp(Me.Label39, CType(resources.GetObject("Label39.ShowHelp"), Boolean))
        '
        'cboMerResizeFilter
        '
        Me.cboMerResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMerResizeFilter.FormattingEnabled = True
        Me.cboMerResizeFilter.Items.AddRange(New Object() {resources.GetString("cboMerResizeFilter.Items"), resources.GetString("cboMerResizeFilter.Items1"), resources.GetString("cboMerResizeFilter.Items2"), resources.GetString("cboMerResizeFilter.Items3"), resources.GetString("cboMerResizeFilter.Items4"), resources.GetString("cboMerResizeFilter.Items5")})
        resources.ApplyResources(Me.cboMerResizeFilter, "cboMerResizeFilter")
        Me.cboMerResizeFilter.Name = "cboMerResizeFilter"
        Me.HelpProvider1.SetShowHelp(Me.cboMerResizeFilter, CType(resources.GetObject("cboMerResizeFilter.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.cboMerResizeFilter, resources.GetString("cboMerResizeFilter.ToolTip"))
        '
        'numMerJpegQuality
        '
        resources.ApplyResources(Me.numMerJpegQuality, "numMerJpegQuality")
        Me.numMerJpegQuality.Name = "numMerJpegQuality"
        Me.HelpProvider1.SetShowHelp(Me.numMerJpegQuality, CType(resources.GetObject("numMerJpegQuality.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.numMerJpegQuality, resources.GetString("numMerJpegQuality.ToolTip"))
        Me.numMerJpegQuality.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        Me.HelpProvider1.SetShowHelp(Me.Label37, CType(resources.GetObject("Label37.ShowHelp"), Boolean))
        '
        'cboMerImageFormat
        '
        Me.cboMerImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMerImageFormat.FormattingEnabled = True
        Me.cboMerImageFormat.Items.AddRange(New Object() {resources.GetString("cboMerImageFormat.Items"), resources.GetString("cboMerImageFormat.Items1"), resources.GetString("cboMerImageFormat.Items2"), resources.GetString("cboMerImageFormat.Items3"), resources.GetString("cboMerImageFormat.Items4")})
        resources.ApplyResources(Me.cboMerImageFormat, "cboMerImageFormat")
        Me.cboMerImageFormat.Name = "cboMerImageFormat"
        Me.HelpProvider1.SetShowHelp(Me.cboMerImageFormat, CType(resources.GetObject("cboMerImageFormat.ShowHelp"), Boolean))
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        Me.HelpProvider1.SetShowHelp(Me.Label38, CType(resources.GetObject("Label38.ShowHelp"), Boolean))
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLoadMap, Me.ToolStripSeparator1, Me.btnZoomInc, Me.btnZoomDec, Me.btnZoomFit, Me.btnZoom100, Me.ToolStripSeparator2, Me.btnViewTiles, Me.btnSelectAll, Me.btnUnselectAll, Me.btnOptimize, Me.btnGenerate, Me.btnOrientateMap, Me.btnCropMap, Me.btnResizeMap, Me.btnWarpMap, Me.btnMergeMap, Me.labRightMouse})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.ShowHelp"), Boolean))
        '
        'btnLoadMap
        '
        Me.btnLoadMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLoadMap.Image = My.Resources.toolButtons.LoadMap
        resources.ApplyResources(Me.btnLoadMap, "btnLoadMap")
        Me.btnLoadMap.Name = "btnLoadMap"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btnZoomInc
        '
        Me.btnZoomInc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomInc.Image = My.Resources.toolButtons.ZoomPlus
        resources.ApplyResources(Me.btnZoomInc, "btnZoomInc")
        Me.btnZoomInc.Name = "btnZoomInc"
        '
        'btnZoomDec
        '
        Me.btnZoomDec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomDec.Image = My.Resources.toolButtons.ZoomMinus
        resources.ApplyResources(Me.btnZoomDec, "btnZoomDec")
        Me.btnZoomDec.Name = "btnZoomDec"
        '
        'btnZoomFit
        '
        Me.btnZoomFit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomFit.Image = My.Resources.toolButtons.ZoomFit
        resources.ApplyResources(Me.btnZoomFit, "btnZoomFit")
        Me.btnZoomFit.Name = "btnZoomFit"
        '
        'btnZoom100
        '
        Me.btnZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoom100.Image = My.Resources.toolButtons.Zoom100
        resources.ApplyResources(Me.btnZoom100, "btnZoom100")
        Me.btnZoom100.Name = "btnZoom100"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'btnViewTiles
        '
        Me.btnViewTiles.Checked = True
        Me.btnViewTiles.CheckOnClick = True
        Me.btnViewTiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btnViewTiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnViewTiles.Image = My.Resources.toolButtons.VisTilies
        resources.ApplyResources(Me.btnViewTiles, "btnViewTiles")
        Me.btnViewTiles.Name = "btnViewTiles"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelectAll.Image = My.Resources.toolButtons.SelectAll
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        '
        'btnUnselectAll
        '
        Me.btnUnselectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUnselectAll.Image = My.Resources.toolButtons.UnselectAll
        resources.ApplyResources(Me.btnUnselectAll, "btnUnselectAll")
        Me.btnUnselectAll.Name = "btnUnselectAll"
        '
        'btnOptimize
        '
        Me.btnOptimize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOptimize.Image = My.Resources.toolButtons.Optimize
        resources.ApplyResources(Me.btnOptimize, "btnOptimize")
        Me.btnOptimize.Name = "btnOptimize"
        '
        'btnGenerate
        '
        Me.btnGenerate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGenerate.Image = My.Resources.toolButtons.Generate
        resources.ApplyResources(Me.btnGenerate, "btnGenerate")
        Me.btnGenerate.Name = "btnGenerate"
        '
        'btnOrientateMap
        '
        Me.btnOrientateMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOrientateMap.Image = My.Resources.toolButtons.NorthOriented
        resources.ApplyResources(Me.btnOrientateMap, "btnOrientateMap")
        Me.btnOrientateMap.Name = "btnOrientateMap"
        '
        'btnCropMap
        '
        Me.btnCropMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCropMap.Image = My.Resources.toolButtons.MapCrop
        resources.ApplyResources(Me.btnCropMap, "btnCropMap")
        Me.btnCropMap.Name = "btnCropMap"
        '
        'btnResizeMap
        '
        Me.btnResizeMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResizeMap.Image = My.Resources.toolButtons.MapResize
        resources.ApplyResources(Me.btnResizeMap, "btnResizeMap")
        Me.btnResizeMap.Name = "btnResizeMap"
        '
        'btnWarpMap
        '
        Me.btnWarpMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWarpMap.Image = My.Resources.toolButtons.MapWarp
        resources.ApplyResources(Me.btnWarpMap, "btnWarpMap")
        Me.btnWarpMap.Name = "btnWarpMap"
        '
        'btnMergeMap
        '
        Me.btnMergeMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMergeMap.Image = My.Resources.toolButtons.MapMerge
        resources.ApplyResources(Me.btnMergeMap, "btnMergeMap")
        Me.btnMergeMap.Name = "btnMergeMap"
        '
        'labRightMouse
        '
        Me.labRightMouse.Name = "labRightMouse"
        Me.labRightMouse.Padding = New System.Windows.Forms.Padding(100, 0, 0, 0)
        resources.ApplyResources(Me.labRightMouse, "labRightMouse")
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.HelpProvider1.SetShowHelp(Me.Label16, CType(resources.GetObject("Label16.ShowHelp"), Boolean))
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        Me.HelpProvider1.SetShowHelp(Me.Label17, CType(resources.GetObject("Label17.ShowHelp"), Boolean))
        '
        'tabControls
        '
        resources.ApplyResources(Me.tabControls, "tabControls")
        Me.tabControls.Controls.Add(Me.pagTiling)
        Me.tabControls.Controls.Add(Me.pagOrientate)
        Me.tabControls.Controls.Add(Me.pagCrop)
        Me.tabControls.Controls.Add(Me.pagResize)
        Me.tabControls.Controls.Add(Me.pagWarp)
        Me.tabControls.Controls.Add(Me.pagMerge)
        Me.tabControls.Name = "tabControls"
        Me.tabControls.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabControls, CType(resources.GetObject("tabControls.ShowHelp"), Boolean))
        '
        'Dataset1
        '
        Me.Dataset1.DataSetName = "Dataset1"
        Me.Dataset1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProjectionPresetsBindingSource
        '
        Me.ProjectionPresetsBindingSource.DataMember = "ProjectionPresets"
        Me.ProjectionPresetsBindingSource.DataSource = Me.Dataset1
        '
        'frmMdiUtMapTiling
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabControls)
        Me.Controls.Add(Me.picImage)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockAreas = CType((WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.Name = "frmMdiUtMapTiling"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkTilImgScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNorJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numResJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkResImgScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagResize.ResumeLayout(False)
        Me.pagResize.PerformLayout()
        Me.pagTiling.ResumeLayout(False)
        Me.pagTiling.PerformLayout()
        CType(Me.numTilZoomMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilZoomMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTilID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagOrientate.ResumeLayout(False)
        Me.pagOrientate.PerformLayout()
        CType(Me.numNorDestinationAngleDeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagCrop.ResumeLayout(False)
        Me.pagCrop.PerformLayout()
        CType(Me.numCroImgHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCroImgLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWarJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagWarp.ResumeLayout(False)
        Me.pagWarp.PerformLayout()
        Me.pagMerge.ResumeLayout(False)
        Me.pagMerge.PerformLayout()
        CType(Me.numMerJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabControls.ResumeLayout(False)
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectionPresetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
