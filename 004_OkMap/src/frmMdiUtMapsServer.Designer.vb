Partial Public Class frmMdiUtMapsServer
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cntCoordinate1 As Cartography.Coordinate
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents cmdGetImage As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents lblZoom As Label
    Friend WithEvents cboZoom As ComboBox
    Friend WithEvents lblMapSize As Label
    Friend WithEvents lblSizeX As Label
    Friend WithEvents lblCenterCoordinates As Label
    Friend WithEvents chkGreyScale As CheckBox
    Friend WithEvents lblWebMapsLabel As Label
    Friend WithEvents stsProgressBar1 As ToolStripProgressBar
    Friend WithEvents gpbOptions As GroupBox
    Friend WithEvents optTopLeftBottomRight As RadioButton
    Friend WithEvents optCenterSize As RadioButton
    Friend WithEvents cntCoordinate2 As Cartography.Coordinate
    Friend WithEvents lblMode As Label
    Friend WithEvents lblBottomRightCoordinates As Label
    Friend WithEvents lblTopLeftCoordinates As Label
    Friend WithEvents numSizeX As NumericUpDown
    Friend WithEvents numSizeY As NumericUpDown
    Friend WithEvents stsLblCoordinates As ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates2 As ToolStripStatusLabel
    Friend WithEvents stsDummy As ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents cmnCooCopy As ToolStripMenuItem
    Friend WithEvents stsLblCoordinates3 As ToolStripStatusLabel
    Friend WithEvents WebView21 As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdMoveDownWebMap As Button
    Friend WithEvents cmdMoveUpWebMap As Button
    Friend WithEvents cmdRemoveWebMap As Button
    Friend WithEvents cmdAddWebMap As Button
    Friend WithEvents cmdClearWebMaps As Button
    Friend WithEvents cmdRefreshWebMaps As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdSaveWebMaps As Button
    Friend WithEvents LoadMapsBindingSource As BindingSource
    Friend WithEvents Dataset1 As Global.Dataset1
    Friend WithEvents grdLoadMaps As WinForm.DataGridViewPlus
    Friend WithEvents mapTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents mapMapDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents mapOpacityDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents mapZIndexDataGridViewTextBoxSolumn As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtMapsServer))
        Me.cntCoordinate1 = New Cartography.Coordinate()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stsLblCoordinates = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsDummy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnCooCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGetImage = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.cboZoom = New System.Windows.Forms.ComboBox()
        Me.lblMapSize = New System.Windows.Forms.Label()
        Me.lblSizeX = New System.Windows.Forms.Label()
        Me.lblCenterCoordinates = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.chkGreyScale = New System.Windows.Forms.CheckBox()
        Me.lblWebMapsLabel = New System.Windows.Forms.Label()
        Me.gpbOptions = New System.Windows.Forms.GroupBox()
        Me.optTopLeftBottomRight = New System.Windows.Forms.RadioButton()
        Me.optCenterSize = New System.Windows.Forms.RadioButton()
        Me.cntCoordinate2 = New Cartography.Coordinate()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblBottomRightCoordinates = New System.Windows.Forms.Label()
        Me.lblTopLeftCoordinates = New System.Windows.Forms.Label()
        Me.numSizeX = New System.Windows.Forms.NumericUpDown()
        Me.numSizeY = New System.Windows.Forms.NumericUpDown()
        Me.WebView21 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdClearWebMaps = New System.Windows.Forms.Button()
        Me.cmdMoveDownWebMap = New System.Windows.Forms.Button()
        Me.cmdMoveUpWebMap = New System.Windows.Forms.Button()
        Me.cmdRemoveWebMap = New System.Windows.Forms.Button()
        Me.cmdAddWebMap = New System.Windows.Forms.Button()
        Me.cmdRefreshWebMaps = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSaveWebMaps = New System.Windows.Forms.Button()
        Me.LoadMapsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset1 = New Global.Dataset1()
        Me.grdLoadMaps = New WinForm.DataGridViewPlus()
        Me.mapTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mapMapDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mapOpacityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mapZIndexDataGridViewTextBoxSolumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.gpbOptions.SuspendLayout()
        CType(Me.numSizeX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSizeY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadMapsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLoadMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntCoordinate1
        '
        Me.cntCoordinate1.CodeOLC = ""
        Me.cntCoordinate1.CoordFound = Nothing
        Me.cntCoordinate1.CoordGps = Nothing
        Me.cntCoordinate1.CoordHome = Nothing
        Me.cntCoordinate1.DatumFound = Nothing
        Me.cntCoordinate1.DatumGps = Nothing
        Me.cntCoordinate1.DatumHome = Nothing
        Me.cntCoordinate1.DatumMet = Nothing
        Me.cntCoordinate1.DatumRif = CType(resources.GetObject("cntCoordinate1.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate1.DatumStd = Nothing
        Me.cntCoordinate1.DecimalDeg = 6
        Me.cntCoordinate1.DecimalMet = 1
        Me.cntCoordinate1.DecimalMin = 3
        Me.cntCoordinate1.DecimalRad = 15
        Me.cntCoordinate1.DecimalSec = 1
        Me.cntCoordinate1.DefEastWest = "E"
        Me.cntCoordinate1.DefNorthSouth = "N"
        Me.cntCoordinate1.LatitudeDeg = Double.MinValue
        Me.cntCoordinate1.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate1.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate1.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate1.LatitudeRad = Double.MinValue
        Me.cntCoordinate1.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate1, "cntCoordinate1")
        Me.cntCoordinate1.LongitudeDeg = Double.MinValue
        Me.cntCoordinate1.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate1.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate1.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate1.LongitudeRad = Double.MinValue
        Me.cntCoordinate1.LongitudeUTM = Double.MinValue
        Me.cntCoordinate1.MetricAdvise = Nothing
        Me.cntCoordinate1.MetX = Double.MinValue
        Me.cntCoordinate1.MetY = Double.MinValue
        Me.cntCoordinate1.Name = "cntCoordinate1"
        Me.cntCoordinate1.OnlyRead = False
        Me.cntCoordinate1.PlaceOLC = ""
        Me.cntCoordinate1.ProjectionMet = Nothing
        Me.cntCoordinate1.ProxyHost = ""
        Me.cntCoordinate1.ProxyPassword = ""
        Me.cntCoordinate1.ProxyPort = 0
        Me.cntCoordinate1.ProxyUserName = ""
        Me.cntCoordinate1.Q15DegGeoRef = ""
        Me.cntCoordinate1.Q1DegGeoRef = ""
        Me.cntCoordinate1.SQ100000MGRS = ""
        Me.cntCoordinate1.SQ100000USNG = ""
        Me.cntCoordinate1.TabSelected = CType(0, Short)
        Me.cntCoordinate1.Theme = "light"
        Me.cntCoordinate1.XBNG = Integer.MinValue
        Me.cntCoordinate1.XECEF = Double.MinValue
        Me.cntCoordinate1.XIG = Integer.MinValue
        Me.cntCoordinate1.XMGRS = Integer.MinValue
        Me.cntCoordinate1.XUSNG = Integer.MinValue
        Me.cntCoordinate1.YBNG = Integer.MinValue
        Me.cntCoordinate1.YECEF = Double.MinValue
        Me.cntCoordinate1.YIG = Integer.MinValue
        Me.cntCoordinate1.YMGRS = Integer.MinValue
        Me.cntCoordinate1.YUSNG = Integer.MinValue
        Me.cntCoordinate1.ZECEF = Double.MinValue
        Me.cntCoordinate1.ZoneBNG = ""
        Me.cntCoordinate1.ZoneIG = ""
        Me.cntCoordinate1.ZoneMGRS = ""
        Me.cntCoordinate1.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinate1.ZoneUSNG = ""
        Me.cntCoordinate1.ZoneUTM = ""
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblCoordinates, Me.stsLblCoordinates2, Me.stsLblCoordinates3, Me.stsDummy, Me.stsProgressBar1})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'stsLblCoordinates
        '
        resources.ApplyResources(Me.stsLblCoordinates, "stsLblCoordinates")
        Me.stsLblCoordinates.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates.Name = "stsLblCoordinates"
        '
        'stsLblCoordinates2
        '
        resources.ApplyResources(Me.stsLblCoordinates2, "stsLblCoordinates2")
        Me.stsLblCoordinates2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates2.Name = "stsLblCoordinates2"
        '
        'stsLblCoordinates3
        '
        resources.ApplyResources(Me.stsLblCoordinates3, "stsLblCoordinates3")
        Me.stsLblCoordinates3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates3.Name = "stsLblCoordinates3"
        '
        'stsDummy
        '
        Me.stsDummy.Name = "stsDummy"
        resources.ApplyResources(Me.stsDummy, "stsDummy")
        Me.stsDummy.Spring = True
        '
        'stsProgressBar1
        '
        Me.stsProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.stsProgressBar1.Name = "stsProgressBar1"
        resources.ApplyResources(Me.stsProgressBar1, "stsProgressBar1")
        Me.stsProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnCooCopy})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'cmnCooCopy
        '
        Me.cmnCooCopy.Image = Global.My.Resources.imgMap.ContextCopy
        resources.ApplyResources(Me.cmnCooCopy, "cmnCooCopy")
        Me.cmnCooCopy.Name = "cmnCooCopy"
        '
        'cmdGetImage
        '
        resources.ApplyResources(Me.cmdGetImage, "cmdGetImage")
        Me.cmdGetImage.Name = "cmdGetImage"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'lblZoom
        '
        resources.ApplyResources(Me.lblZoom, "lblZoom")
        Me.lblZoom.Name = "lblZoom"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.FormattingEnabled = True
        resources.ApplyResources(Me.cboZoom, "cboZoom")
        Me.cboZoom.Name = "cboZoom"
        '
        'lblMapSize
        '
        resources.ApplyResources(Me.lblMapSize, "lblMapSize")
        Me.lblMapSize.Name = "lblMapSize"
        '
        'lblSizeX
        '
        resources.ApplyResources(Me.lblSizeX, "lblSizeX")
        Me.lblSizeX.Name = "lblSizeX"
        '
        'lblCenterCoordinates
        '
        resources.ApplyResources(Me.lblCenterCoordinates, "lblCenterCoordinates")
        Me.lblCenterCoordinates.Name = "lblCenterCoordinates"
        '
        'chkGreyScale
        '
        resources.ApplyResources(Me.chkGreyScale, "chkGreyScale")
        Me.chkGreyScale.Name = "chkGreyScale"
        Me.chkGreyScale.UseVisualStyleBackColor = True
        '
        'lblWebMapsLabel
        '
        resources.ApplyResources(Me.lblWebMapsLabel, "lblWebMapsLabel")
        Me.lblWebMapsLabel.Name = "lblWebMapsLabel"
        '
        'gpbOptions
        '
        Me.gpbOptions.Controls.Add(Me.optTopLeftBottomRight)
        Me.gpbOptions.Controls.Add(Me.optCenterSize)
        Me.gpbOptions.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbOptions, "gpbOptions")
        Me.gpbOptions.Name = "gpbOptions"
        Me.gpbOptions.TabStop = False
        '
        'optTopLeftBottomRight
        '
        resources.ApplyResources(Me.optTopLeftBottomRight, "optTopLeftBottomRight")
        Me.optTopLeftBottomRight.Name = "optTopLeftBottomRight"
        Me.optTopLeftBottomRight.TabStop = True
        Me.optTopLeftBottomRight.UseVisualStyleBackColor = True
        '
        'optCenterSize
        '
        resources.ApplyResources(Me.optCenterSize, "optCenterSize")
        Me.optCenterSize.Name = "optCenterSize"
        Me.optCenterSize.TabStop = True
        Me.optCenterSize.UseVisualStyleBackColor = True
        '
        'cntCoordinate2
        '
        Me.cntCoordinate2.CodeOLC = ""
        Me.cntCoordinate2.CoordFound = Nothing
        Me.cntCoordinate2.CoordGps = Nothing
        Me.cntCoordinate2.CoordHome = Nothing
        Me.cntCoordinate2.DatumFound = Nothing
        Me.cntCoordinate2.DatumGps = Nothing
        Me.cntCoordinate2.DatumHome = Nothing
        Me.cntCoordinate2.DatumMet = Nothing
        Me.cntCoordinate2.DatumRif = CType(resources.GetObject("cntCoordinate2.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate2.DatumStd = Nothing
        Me.cntCoordinate2.DecimalDeg = 6
        Me.cntCoordinate2.DecimalMet = 1
        Me.cntCoordinate2.DecimalMin = 3
        Me.cntCoordinate2.DecimalRad = 15
        Me.cntCoordinate2.DecimalSec = 1
        Me.cntCoordinate2.DefEastWest = "E"
        Me.cntCoordinate2.DefNorthSouth = "N"
        Me.cntCoordinate2.LatitudeDeg = Double.MinValue
        Me.cntCoordinate2.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate2.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate2.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate2.LatitudeRad = Double.MinValue
        Me.cntCoordinate2.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate2, "cntCoordinate2")
        Me.cntCoordinate2.LongitudeDeg = Double.MinValue
        Me.cntCoordinate2.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate2.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate2.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate2.LongitudeRad = Double.MinValue
        Me.cntCoordinate2.LongitudeUTM = Double.MinValue
        Me.cntCoordinate2.MetricAdvise = Nothing
        Me.cntCoordinate2.MetX = Double.MinValue
        Me.cntCoordinate2.MetY = Double.MinValue
        Me.cntCoordinate2.Name = "cntCoordinate2"
        Me.cntCoordinate2.OnlyRead = False
        Me.cntCoordinate2.PlaceOLC = ""
        Me.cntCoordinate2.ProjectionMet = Nothing
        Me.cntCoordinate2.ProxyHost = ""
        Me.cntCoordinate2.ProxyPassword = ""
        Me.cntCoordinate2.ProxyPort = 0
        Me.cntCoordinate2.ProxyUserName = ""
        Me.cntCoordinate2.Q15DegGeoRef = ""
        Me.cntCoordinate2.Q1DegGeoRef = ""
        Me.cntCoordinate2.SQ100000MGRS = ""
        Me.cntCoordinate2.SQ100000USNG = ""
        Me.cntCoordinate2.TabSelected = CType(0, Short)
        Me.cntCoordinate2.Theme = "light"
        Me.cntCoordinate2.XBNG = Integer.MinValue
        Me.cntCoordinate2.XECEF = Double.MinValue
        Me.cntCoordinate2.XIG = Integer.MinValue
        Me.cntCoordinate2.XMGRS = Integer.MinValue
        Me.cntCoordinate2.XUSNG = Integer.MinValue
        Me.cntCoordinate2.YBNG = Integer.MinValue
        Me.cntCoordinate2.YECEF = Double.MinValue
        Me.cntCoordinate2.YIG = Integer.MinValue
        Me.cntCoordinate2.YMGRS = Integer.MinValue
        Me.cntCoordinate2.YUSNG = Integer.MinValue
        Me.cntCoordinate2.ZECEF = Double.MinValue
        Me.cntCoordinate2.ZoneBNG = ""
        Me.cntCoordinate2.ZoneIG = ""
        Me.cntCoordinate2.ZoneMGRS = ""
        Me.cntCoordinate2.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinate2.ZoneUSNG = ""
        Me.cntCoordinate2.ZoneUTM = ""
        '
        'lblMode
        '
        resources.ApplyResources(Me.lblMode, "lblMode")
        Me.lblMode.Name = "lblMode"
        '
        'lblBottomRightCoordinates
        '
        resources.ApplyResources(Me.lblBottomRightCoordinates, "lblBottomRightCoordinates")
        Me.lblBottomRightCoordinates.Name = "lblBottomRightCoordinates"
        '
        'lblTopLeftCoordinates
        '
        resources.ApplyResources(Me.lblTopLeftCoordinates, "lblTopLeftCoordinates")
        Me.lblTopLeftCoordinates.Name = "lblTopLeftCoordinates"
        '
        'numSizeX
        '
        Me.numSizeX.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numSizeX, "numSizeX")
        Me.numSizeX.Maximum = New Decimal(New Integer() {12000, 0, 0, 0})
        Me.numSizeX.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numSizeX.Name = "numSizeX"
        Me.numSizeX.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'numSizeY
        '
        Me.numSizeY.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numSizeY, "numSizeY")
        Me.numSizeY.Maximum = New Decimal(New Integer() {12000, 0, 0, 0})
        Me.numSizeY.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numSizeY.Name = "numSizeY"
        Me.numSizeY.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'WebView21
        '
        Me.WebView21.AllowExternalDrop = True
        resources.ApplyResources(Me.WebView21, "WebView21")
        Me.WebView21.BackColor = System.Drawing.SystemColors.Control
        Me.WebView21.CreationProperties = Nothing
        Me.WebView21.DefaultBackgroundColor = System.Drawing.SystemColors.Control
        Me.WebView21.Name = "WebView21"
        Me.WebView21.ZoomFactor = 1.0R
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdClearWebMaps
        '
        resources.ApplyResources(Me.cmdClearWebMaps, "cmdClearWebMaps")
        Me.cmdClearWebMaps.FlatAppearance.BorderSize = 0
        Me.cmdClearWebMaps.Image = Global.My.Resources.imgMapServers.Clear
        Me.cmdClearWebMaps.Name = "cmdClearWebMaps"
        Me.ToolTip1.SetToolTip(Me.cmdClearWebMaps, resources.GetString("cmdClearWebMaps.ToolTip"))
        '
        'cmdMoveDownWebMap
        '
        resources.ApplyResources(Me.cmdMoveDownWebMap, "cmdMoveDownWebMap")
        Me.cmdMoveDownWebMap.FlatAppearance.BorderSize = 0
        Me.cmdMoveDownWebMap.Image = Global.My.Resources.imgMapServers.MoveDown
        Me.cmdMoveDownWebMap.Name = "cmdMoveDownWebMap"
        Me.ToolTip1.SetToolTip(Me.cmdMoveDownWebMap, resources.GetString("cmdMoveDownWebMap.ToolTip"))
        '
        'cmdMoveUpWebMap
        '
        resources.ApplyResources(Me.cmdMoveUpWebMap, "cmdMoveUpWebMap")
        Me.cmdMoveUpWebMap.FlatAppearance.BorderSize = 0
        Me.cmdMoveUpWebMap.Image = Global.My.Resources.imgMapServers.MoveUp
        Me.cmdMoveUpWebMap.Name = "cmdMoveUpWebMap"
        Me.ToolTip1.SetToolTip(Me.cmdMoveUpWebMap, resources.GetString("cmdMoveUpWebMap.ToolTip"))
        '
        'cmdRemoveWebMap
        '
        resources.ApplyResources(Me.cmdRemoveWebMap, "cmdRemoveWebMap")
        Me.cmdRemoveWebMap.FlatAppearance.BorderSize = 0
        Me.cmdRemoveWebMap.Image = Global.My.Resources.imgMapServers.Remove
        Me.cmdRemoveWebMap.Name = "cmdRemoveWebMap"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveWebMap, resources.GetString("cmdRemoveWebMap.ToolTip"))
        '
        'cmdAddWebMap
        '
        resources.ApplyResources(Me.cmdAddWebMap, "cmdAddWebMap")
        Me.cmdAddWebMap.FlatAppearance.BorderSize = 0
        Me.cmdAddWebMap.Image = Global.My.Resources.imgMapServers.AddWeb
        Me.cmdAddWebMap.Name = "cmdAddWebMap"
        Me.ToolTip1.SetToolTip(Me.cmdAddWebMap, resources.GetString("cmdAddWebMap.ToolTip"))
        '
        'cmdRefreshWebMaps
        '
        resources.ApplyResources(Me.cmdRefreshWebMaps, "cmdRefreshWebMaps")
        Me.cmdRefreshWebMaps.FlatAppearance.BorderSize = 0
        Me.cmdRefreshWebMaps.Image = Global.My.Resources.imgMapServers._Default
        Me.cmdRefreshWebMaps.Name = "cmdRefreshWebMaps"
        Me.ToolTip1.SetToolTip(Me.cmdRefreshWebMaps, resources.GetString("cmdRefreshWebMaps.ToolTip"))
        '
        'cmdSaveWebMaps
        '
        resources.ApplyResources(Me.cmdSaveWebMaps, "cmdSaveWebMaps")
        Me.cmdSaveWebMaps.FlatAppearance.BorderSize = 0
        Me.cmdSaveWebMaps.Image = Global.My.Resources.imgMapServers.Save
        Me.cmdSaveWebMaps.Name = "cmdSaveWebMaps"
        Me.ToolTip1.SetToolTip(Me.cmdSaveWebMaps, resources.GetString("cmdSaveWebMaps.ToolTip"))
        '
        'LoadMapsBindingSource
        '
        Me.LoadMapsBindingSource.DataMember = "LoadMaps"
        Me.LoadMapsBindingSource.DataSource = Me.Dataset1
        '
        'Dataset1
        '
        Me.Dataset1.DataSetName = "Dataset1"
        Me.Dataset1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'grdLoadMaps
        '
        Me.grdLoadMaps.AllowUserToAddRows = False
        Me.grdLoadMaps.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdLoadMaps, "grdLoadMaps")
        Me.grdLoadMaps.AutoGenerateColumns = False
        Me.grdLoadMaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLoadMaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mapTypeDataGridViewTextBoxColumn, Me.mapMapDataGridViewTextBoxColumn, Me.mapOpacityDataGridViewTextBoxColumn, Me.mapZIndexDataGridViewTextBoxSolumn})
        Me.grdLoadMaps.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdLoadMaps.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdLoadMaps.DataSource = Me.LoadMapsBindingSource
        Me.grdLoadMaps.Name = "grdLoadMaps"
        Me.grdLoadMaps.RowTemplate.Height = 24
        Me.grdLoadMaps.ScalePercent = 100
        Me.grdLoadMaps.Theme = "light"
        '
        'mapTypeDataGridViewTextBoxColumn
        '
        Me.mapTypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.mapTypeDataGridViewTextBoxColumn, "mapTypeDataGridViewTextBoxColumn")
        Me.mapTypeDataGridViewTextBoxColumn.Name = "mapTypeDataGridViewTextBoxColumn"
        Me.mapTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.mapTypeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mapMapDataGridViewTextBoxColumn
        '
        Me.mapMapDataGridViewTextBoxColumn.DataPropertyName = "Map"
        resources.ApplyResources(Me.mapMapDataGridViewTextBoxColumn, "mapMapDataGridViewTextBoxColumn")
        Me.mapMapDataGridViewTextBoxColumn.Name = "mapMapDataGridViewTextBoxColumn"
        Me.mapMapDataGridViewTextBoxColumn.ReadOnly = True
        Me.mapMapDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mapOpacityDataGridViewTextBoxColumn
        '
        Me.mapOpacityDataGridViewTextBoxColumn.DataPropertyName = "Opacity"
        resources.ApplyResources(Me.mapOpacityDataGridViewTextBoxColumn, "mapOpacityDataGridViewTextBoxColumn")
        Me.mapOpacityDataGridViewTextBoxColumn.MaxInputLength = 5
        Me.mapOpacityDataGridViewTextBoxColumn.Name = "mapOpacityDataGridViewTextBoxColumn"
        Me.mapOpacityDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mapZIndexDataGridViewTextBoxSolumn
        '
        Me.mapZIndexDataGridViewTextBoxSolumn.DataPropertyName = "ZIndex"
        resources.ApplyResources(Me.mapZIndexDataGridViewTextBoxSolumn, "mapZIndexDataGridViewTextBoxSolumn")
        Me.mapZIndexDataGridViewTextBoxSolumn.Name = "mapZIndexDataGridViewTextBoxSolumn"
        Me.mapZIndexDataGridViewTextBoxSolumn.ReadOnly = True
        Me.mapZIndexDataGridViewTextBoxSolumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'DefaultGridLayoutToolStripMenuItem
        '
        Me.DefaultGridLayoutToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'frmMdiUtMapsServer
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdLoadMaps)
        Me.Controls.Add(Me.cmdSaveWebMaps)
        Me.Controls.Add(Me.cmdRefreshWebMaps)
        Me.Controls.Add(Me.cmdClearWebMaps)
        Me.Controls.Add(Me.cmdMoveDownWebMap)
        Me.Controls.Add(Me.cmdMoveUpWebMap)
        Me.Controls.Add(Me.cmdRemoveWebMap)
        Me.Controls.Add(Me.cmdAddWebMap)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.WebView21)
        Me.Controls.Add(Me.numSizeY)
        Me.Controls.Add(Me.numSizeX)
        Me.Controls.Add(Me.lblTopLeftCoordinates)
        Me.Controls.Add(Me.lblBottomRightCoordinates)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.cntCoordinate2)
        Me.Controls.Add(Me.gpbOptions)
        Me.Controls.Add(Me.lblWebMapsLabel)
        Me.Controls.Add(Me.chkGreyScale)
        Me.Controls.Add(Me.lblCenterCoordinates)
        Me.Controls.Add(Me.lblSizeX)
        Me.Controls.Add(Me.lblMapSize)
        Me.Controls.Add(Me.cboZoom)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdGetImage)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cntCoordinate1)
        Me.Name = "frmMdiUtMapsServer"
        Me.ShowInTaskbar = False
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.gpbOptions.ResumeLayout(False)
        CType(Me.numSizeX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSizeY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadMapsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLoadMaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
