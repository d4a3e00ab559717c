Partial Class frmMdiUtIdentifyCRS
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtIdentifyCRS))
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtNorth = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEast = New System.Windows.Forms.TextBox()
        Me.numEastError = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numNorthError = New System.Windows.Forms.NumericUpDown()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdProjectionPresets = New WinForm.DataGridViewPlus()
        Me.ErrorMaxDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionPresetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionConvDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectionConvDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdAreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdProjectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProjectionNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FalseEastingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FalseNorthingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdUnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScaleXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScaleYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLineAzimuthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterLineBearingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstStdLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecondStdLatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeprecatedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ProjectionPresetsFoundBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.grpBottom.SuspendLayout()
        CType(Me.numEastError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNorthError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.grdProjectionPresets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectionPresetsFoundBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFind
        '
        resources.ApplyResources(Me.cmdFind, "cmdFind")
        Me.cmdFind.Name = "cmdFind"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtNorth
        '
        resources.ApplyResources(Me.txtNorth, "txtNorth")
        Me.txtNorth.Name = "txtNorth"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtEast
        '
        resources.ApplyResources(Me.txtEast, "txtEast")
        Me.txtEast.Name = "txtEast"
        '
        'numEastError
        '
        Me.numEastError.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numEastError, "numEastError")
        Me.numEastError.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numEastError.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numEastError.Name = "numEastError"
        Me.numEastError.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cntCoordinate
        '
        Me.cntCoordinate.CodeOLC = ""
        Me.cntCoordinate.CoordFound = Nothing
        Me.cntCoordinate.CoordGps = Nothing
        Me.cntCoordinate.CoordHome = Nothing
        Me.cntCoordinate.DatumFound = Nothing
        Me.cntCoordinate.DatumGps = Nothing
        Me.cntCoordinate.DatumHome = Nothing
        Me.cntCoordinate.DatumMet = Nothing
        Me.cntCoordinate.DatumRif = CType(resources.GetObject("cntCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DatumStd = Nothing
        Me.cntCoordinate.DecimalDeg = 6
        Me.cntCoordinate.DecimalMet = 1
        Me.cntCoordinate.DecimalMin = 3
        Me.cntCoordinate.DecimalRad = 15
        Me.cntCoordinate.DecimalSec = 1
        Me.cntCoordinate.DefEastWest = "E"
        Me.cntCoordinate.DefNorthSouth = "N"
        Me.cntCoordinate.LatitudeDeg = Double.MinValue
        Me.cntCoordinate.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate.LatitudeGeoRef = CShort(-32768)
        Me.cntCoordinate.LatitudeRad = Double.MinValue
        Me.cntCoordinate.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate, "cntCoordinate")
        Me.cntCoordinate.LongitudeDeg = Double.MinValue
        Me.cntCoordinate.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate.LongitudeGeoRef = CShort(-32768)
        Me.cntCoordinate.LongitudeRad = Double.MinValue
        Me.cntCoordinate.LongitudeUTM = Double.MinValue
        Me.cntCoordinate.MetricAdvise = Nothing
        Me.cntCoordinate.MetX = Double.MinValue
        Me.cntCoordinate.MetY = Double.MinValue
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.OnlyRead = False
        Me.cntCoordinate.PlaceOLC = ""
        Me.cntCoordinate.ProjectionMet = Nothing
        Me.cntCoordinate.ProxyHost = ""
        Me.cntCoordinate.ProxyPassword = ""
        Me.cntCoordinate.ProxyPort = 0
        Me.cntCoordinate.ProxyUserName = ""
        Me.cntCoordinate.Q15DegGeoRef = ""
        Me.cntCoordinate.Q1DegGeoRef = ""
        Me.cntCoordinate.SQ100000MGRS = ""
        Me.cntCoordinate.SQ100000USNG = ""
        Me.cntCoordinate.TabSelected = 0
        Me.cntCoordinate.Theme = "light"
        Me.cntCoordinate.XBNG = Integer.MinValue
        Me.cntCoordinate.XECEF = Double.MinValue
        Me.cntCoordinate.XIG = Integer.MinValue
        Me.cntCoordinate.XMGRS = Integer.MinValue
        Me.cntCoordinate.XUSNG = Integer.MinValue
        Me.cntCoordinate.YBNG = Integer.MinValue
        Me.cntCoordinate.YECEF = Double.MinValue
        Me.cntCoordinate.YIG = Integer.MinValue
        Me.cntCoordinate.YMGRS = Integer.MinValue
        Me.cntCoordinate.YUSNG = Integer.MinValue
        Me.cntCoordinate.ZECEF = Double.MinValue
        Me.cntCoordinate.ZoneBNG = ""
        Me.cntCoordinate.ZoneIG = ""
        Me.cntCoordinate.ZoneMGRS = ""
        Me.cntCoordinate.ZoneNSUTM = "N"c
        Me.cntCoordinate.ZoneUSNG = ""
        Me.cntCoordinate.ZoneUTM = ""
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'numNorthError
        '
        Me.numNorthError.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numNorthError, "numNorthError")
        Me.numNorthError.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numNorthError.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numNorthError.Name = "numNorthError"
        Me.numNorthError.Value = New Decimal(New Integer() {30, 0, 0, 0})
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
        Me.DefaultGridLayoutToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextDefaultGridLayout, System.Drawing.Image)
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextPrint, System.Drawing.Image)
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = CType(My.Resources.imgMap.ContextExportGrid, System.Drawing.Image)
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'grdProjectionPresets
        '
        Me.grdProjectionPresets.AllowUserToAddRows = False
        Me.grdProjectionPresets.AllowUserToDeleteRows = False
        Me.grdProjectionPresets.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdProjectionPresets, "grdProjectionPresets")
        Me.grdProjectionPresets.AutoGenerateColumns = False
        Me.grdProjectionPresets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdProjectionPresets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ErrorMaxDataGridViewTextBoxColumn, Me.ErrorXDataGridViewTextBoxColumn, Me.ErrorYDataGridViewTextBoxColumn, Me.IdProjectionPresetDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.IdProjectionConvDataGridViewTextBoxColumn, Me.ProjectionConvDataGridViewTextBoxColumn, Me.IdAreaDataGridViewTextBoxColumn, Me.AreaDataGridViewTextBoxColumn, Me.IdDatumDataGridViewTextBoxColumn, Me.DatumDataGridViewTextBoxColumn, Me.IdProjectionDataGridViewTextBoxColumn, Me.ProjectionNameDataGridViewTextBoxColumn, Me.FalseEastingDataGridViewTextBoxColumn, Me.FalseNorthingDataGridViewTextBoxColumn, Me.IdUnitDataGridViewTextBoxColumn, Me.UnitDataGridViewTextBoxColumn, Me.CenterLonDataGridViewTextBoxColumn, Me.CenterLatDataGridViewTextBoxColumn, Me.ScaleXDataGridViewTextBoxColumn, Me.ScaleYDataGridViewTextBoxColumn, Me.CenterLineAzimuthDataGridViewTextBoxColumn, Me.CenterLineBearingDataGridViewTextBoxColumn, Me.FirstStdLatDataGridViewTextBoxColumn, Me.SecondStdLatDataGridViewTextBoxColumn, Me.DeprecatedDataGridViewCheckBoxColumn})
        Me.grdProjectionPresets.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdProjectionPresets.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdProjectionPresets.DataSource = Me.ProjectionPresetsFoundBindingSource
        Me.grdProjectionPresets.Name = "grdProjectionPresets"
        Me.grdProjectionPresets.ReadOnly = True
        Me.grdProjectionPresets.RowTemplate.Height = 24
        Me.grdProjectionPresets.ScalePercent = 100
        Me.grdProjectionPresets.Theme = "light"
        '
        'ErrorMaxDataGridViewTextBoxColumn
        '
        Me.ErrorMaxDataGridViewTextBoxColumn.DataPropertyName = "ErrorMax"
        Me.ErrorMaxDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.ErrorMaxDataGridViewTextBoxColumn, "ErrorMaxDataGridViewTextBoxColumn")
        Me.ErrorMaxDataGridViewTextBoxColumn.Name = "ErrorMaxDataGridViewTextBoxColumn"
        Me.ErrorMaxDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ErrorXDataGridViewTextBoxColumn
        '
        Me.ErrorXDataGridViewTextBoxColumn.DataPropertyName = "ErrorX"
        Me.ErrorXDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.ErrorXDataGridViewTextBoxColumn, "ErrorXDataGridViewTextBoxColumn")
        Me.ErrorXDataGridViewTextBoxColumn.Name = "ErrorXDataGridViewTextBoxColumn"
        Me.ErrorXDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ErrorYDataGridViewTextBoxColumn
        '
        Me.ErrorYDataGridViewTextBoxColumn.DataPropertyName = "ErrorY"
        Me.ErrorYDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.ErrorYDataGridViewTextBoxColumn, "ErrorYDataGridViewTextBoxColumn")
        Me.ErrorYDataGridViewTextBoxColumn.Name = "ErrorYDataGridViewTextBoxColumn"
        Me.ErrorYDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionPresetDataGridViewTextBoxColumn
        '
        Me.IdProjectionPresetDataGridViewTextBoxColumn.DataPropertyName = "IdProjectionPreset"
        Me.IdProjectionPresetDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.IdProjectionPresetDataGridViewTextBoxColumn, "IdProjectionPresetDataGridViewTextBoxColumn")
        Me.IdProjectionPresetDataGridViewTextBoxColumn.Name = "IdProjectionPresetDataGridViewTextBoxColumn"
        Me.IdProjectionPresetDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionConvDataGridViewTextBoxColumn
        '
        Me.IdProjectionConvDataGridViewTextBoxColumn.DataPropertyName = "IdProjectionConv"
        resources.ApplyResources(Me.IdProjectionConvDataGridViewTextBoxColumn, "IdProjectionConvDataGridViewTextBoxColumn")
        Me.IdProjectionConvDataGridViewTextBoxColumn.Name = "IdProjectionConvDataGridViewTextBoxColumn"
        Me.IdProjectionConvDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProjectionConvDataGridViewTextBoxColumn
        '
        Me.ProjectionConvDataGridViewTextBoxColumn.DataPropertyName = "ProjectionConv"
        resources.ApplyResources(Me.ProjectionConvDataGridViewTextBoxColumn, "ProjectionConvDataGridViewTextBoxColumn")
        Me.ProjectionConvDataGridViewTextBoxColumn.Name = "ProjectionConvDataGridViewTextBoxColumn"
        Me.ProjectionConvDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdAreaDataGridViewTextBoxColumn
        '
        Me.IdAreaDataGridViewTextBoxColumn.DataPropertyName = "IdArea"
        resources.ApplyResources(Me.IdAreaDataGridViewTextBoxColumn, "IdAreaDataGridViewTextBoxColumn")
        Me.IdAreaDataGridViewTextBoxColumn.Name = "IdAreaDataGridViewTextBoxColumn"
        Me.IdAreaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AreaDataGridViewTextBoxColumn
        '
        Me.AreaDataGridViewTextBoxColumn.DataPropertyName = "Area"
        resources.ApplyResources(Me.AreaDataGridViewTextBoxColumn, "AreaDataGridViewTextBoxColumn")
        Me.AreaDataGridViewTextBoxColumn.Name = "AreaDataGridViewTextBoxColumn"
        Me.AreaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdDatumDataGridViewTextBoxColumn
        '
        Me.IdDatumDataGridViewTextBoxColumn.DataPropertyName = "IdDatum"
        resources.ApplyResources(Me.IdDatumDataGridViewTextBoxColumn, "IdDatumDataGridViewTextBoxColumn")
        Me.IdDatumDataGridViewTextBoxColumn.Name = "IdDatumDataGridViewTextBoxColumn"
        Me.IdDatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DatumDataGridViewTextBoxColumn
        '
        Me.DatumDataGridViewTextBoxColumn.DataPropertyName = "Datum"
        resources.ApplyResources(Me.DatumDataGridViewTextBoxColumn, "DatumDataGridViewTextBoxColumn")
        Me.DatumDataGridViewTextBoxColumn.Name = "DatumDataGridViewTextBoxColumn"
        Me.DatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdProjectionDataGridViewTextBoxColumn
        '
        Me.IdProjectionDataGridViewTextBoxColumn.DataPropertyName = "IdProjection"
        resources.ApplyResources(Me.IdProjectionDataGridViewTextBoxColumn, "IdProjectionDataGridViewTextBoxColumn")
        Me.IdProjectionDataGridViewTextBoxColumn.Name = "IdProjectionDataGridViewTextBoxColumn"
        Me.IdProjectionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ProjectionNameDataGridViewTextBoxColumn
        '
        Me.ProjectionNameDataGridViewTextBoxColumn.DataPropertyName = "ProjectionName"
        resources.ApplyResources(Me.ProjectionNameDataGridViewTextBoxColumn, "ProjectionNameDataGridViewTextBoxColumn")
        Me.ProjectionNameDataGridViewTextBoxColumn.Name = "ProjectionNameDataGridViewTextBoxColumn"
        Me.ProjectionNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FalseEastingDataGridViewTextBoxColumn
        '
        Me.FalseEastingDataGridViewTextBoxColumn.DataPropertyName = "FalseEasting"
        resources.ApplyResources(Me.FalseEastingDataGridViewTextBoxColumn, "FalseEastingDataGridViewTextBoxColumn")
        Me.FalseEastingDataGridViewTextBoxColumn.Name = "FalseEastingDataGridViewTextBoxColumn"
        Me.FalseEastingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FalseNorthingDataGridViewTextBoxColumn
        '
        Me.FalseNorthingDataGridViewTextBoxColumn.DataPropertyName = "FalseNorthing"
        resources.ApplyResources(Me.FalseNorthingDataGridViewTextBoxColumn, "FalseNorthingDataGridViewTextBoxColumn")
        Me.FalseNorthingDataGridViewTextBoxColumn.Name = "FalseNorthingDataGridViewTextBoxColumn"
        Me.FalseNorthingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdUnitDataGridViewTextBoxColumn
        '
        Me.IdUnitDataGridViewTextBoxColumn.DataPropertyName = "IdUnit"
        resources.ApplyResources(Me.IdUnitDataGridViewTextBoxColumn, "IdUnitDataGridViewTextBoxColumn")
        Me.IdUnitDataGridViewTextBoxColumn.Name = "IdUnitDataGridViewTextBoxColumn"
        Me.IdUnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UnitDataGridViewTextBoxColumn
        '
        Me.UnitDataGridViewTextBoxColumn.DataPropertyName = "Unit"
        resources.ApplyResources(Me.UnitDataGridViewTextBoxColumn, "UnitDataGridViewTextBoxColumn")
        Me.UnitDataGridViewTextBoxColumn.Name = "UnitDataGridViewTextBoxColumn"
        Me.UnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLonDataGridViewTextBoxColumn
        '
        Me.CenterLonDataGridViewTextBoxColumn.DataPropertyName = "CenterLon"
        resources.ApplyResources(Me.CenterLonDataGridViewTextBoxColumn, "CenterLonDataGridViewTextBoxColumn")
        Me.CenterLonDataGridViewTextBoxColumn.Name = "CenterLonDataGridViewTextBoxColumn"
        Me.CenterLonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLatDataGridViewTextBoxColumn
        '
        Me.CenterLatDataGridViewTextBoxColumn.DataPropertyName = "CenterLat"
        resources.ApplyResources(Me.CenterLatDataGridViewTextBoxColumn, "CenterLatDataGridViewTextBoxColumn")
        Me.CenterLatDataGridViewTextBoxColumn.Name = "CenterLatDataGridViewTextBoxColumn"
        Me.CenterLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScaleXDataGridViewTextBoxColumn
        '
        Me.ScaleXDataGridViewTextBoxColumn.DataPropertyName = "ScaleX"
        resources.ApplyResources(Me.ScaleXDataGridViewTextBoxColumn, "ScaleXDataGridViewTextBoxColumn")
        Me.ScaleXDataGridViewTextBoxColumn.Name = "ScaleXDataGridViewTextBoxColumn"
        Me.ScaleXDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScaleYDataGridViewTextBoxColumn
        '
        Me.ScaleYDataGridViewTextBoxColumn.DataPropertyName = "ScaleY"
        resources.ApplyResources(Me.ScaleYDataGridViewTextBoxColumn, "ScaleYDataGridViewTextBoxColumn")
        Me.ScaleYDataGridViewTextBoxColumn.Name = "ScaleYDataGridViewTextBoxColumn"
        Me.ScaleYDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLineAzimuthDataGridViewTextBoxColumn
        '
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.DataPropertyName = "CenterLineAzimuth"
        resources.ApplyResources(Me.CenterLineAzimuthDataGridViewTextBoxColumn, "CenterLineAzimuthDataGridViewTextBoxColumn")
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.Name = "CenterLineAzimuthDataGridViewTextBoxColumn"
        Me.CenterLineAzimuthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterLineBearingDataGridViewTextBoxColumn
        '
        Me.CenterLineBearingDataGridViewTextBoxColumn.DataPropertyName = "CenterLineBearing"
        resources.ApplyResources(Me.CenterLineBearingDataGridViewTextBoxColumn, "CenterLineBearingDataGridViewTextBoxColumn")
        Me.CenterLineBearingDataGridViewTextBoxColumn.Name = "CenterLineBearingDataGridViewTextBoxColumn"
        Me.CenterLineBearingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FirstStdLatDataGridViewTextBoxColumn
        '
        Me.FirstStdLatDataGridViewTextBoxColumn.DataPropertyName = "FirstStdLat"
        resources.ApplyResources(Me.FirstStdLatDataGridViewTextBoxColumn, "FirstStdLatDataGridViewTextBoxColumn")
        Me.FirstStdLatDataGridViewTextBoxColumn.Name = "FirstStdLatDataGridViewTextBoxColumn"
        Me.FirstStdLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SecondStdLatDataGridViewTextBoxColumn
        '
        Me.SecondStdLatDataGridViewTextBoxColumn.DataPropertyName = "SecondStdLat"
        resources.ApplyResources(Me.SecondStdLatDataGridViewTextBoxColumn, "SecondStdLatDataGridViewTextBoxColumn")
        Me.SecondStdLatDataGridViewTextBoxColumn.Name = "SecondStdLatDataGridViewTextBoxColumn"
        Me.SecondStdLatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DeprecatedDataGridViewCheckBoxColumn
        '
        Me.DeprecatedDataGridViewCheckBoxColumn.DataPropertyName = "Deprecated"
        resources.ApplyResources(Me.DeprecatedDataGridViewCheckBoxColumn, "DeprecatedDataGridViewCheckBoxColumn")
        Me.DeprecatedDataGridViewCheckBoxColumn.Name = "DeprecatedDataGridViewCheckBoxColumn"
        Me.DeprecatedDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'ProjectionPresetsFoundBindingSource
        '
        Me.ProjectionPresetsFoundBindingSource.DataMember = "ProjectionPresetsFound"
        Me.ProjectionPresetsFoundBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmMdiUtIdentifyCRS
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdProjectionPresets)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.numNorthError)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cntCoordinate)
        Me.Controls.Add(Me.numEastError)
        Me.Controls.Add(Me.txtNorth)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtEast)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdFind)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtIdentifyCRS"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numEastError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNorthError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.grdProjectionPresets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectionPresetsFoundBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtNorth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEast As System.Windows.Forms.TextBox
    Friend WithEvents numEastError As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cntCoordinate As Cartography.Coordinate
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents ProjectionPresetsFoundBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdProjectionPresets As WinForm.DataGridViewPlus
    Friend WithEvents ErrorMaxDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionPresetDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionConvDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProjectionConvDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdAreaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AreaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdDatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdProjectionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProjectionNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FalseEastingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FalseNorthingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdUnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScaleXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScaleYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLineAzimuthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenterLineBearingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstStdLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecondStdLatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeprecatedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents numNorthError As System.Windows.Forms.NumericUpDown
End Class
