Partial Class frmListDatums
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListDatums))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grdDatums = New WinForm.DataGridViewPlus()
        Me.IdDatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdCRSDataGridViewTextBoxColunm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CRSDataGridViewTextBoxColunm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdAreaDataGridViewTextBoxColunm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaDataGridViewTextBoxColunm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdPrimeMeridianDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrimeMeridianDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GreenwichLonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdEllipsoidDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EllipsoidDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMajorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMinorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdUnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitDataGridViewTextBocColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvFlatteningDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FlatteningDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EccentricityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EccentricitySecDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenterZDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RotationXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RotationYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RotationZDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScalingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeprecatedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NameECWDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameOziDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameCompeGPSDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameTrackMakerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatumsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.lblDeprecated = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdDatums, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DatumsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.lblDeprecated)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdDatums
        '
        Me.grdDatums.AllowUserToAddRows = False
        Me.grdDatums.AllowUserToDeleteRows = False
        Me.grdDatums.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdDatums, "grdDatums")
        Me.grdDatums.AutoGenerateColumns = False
        Me.grdDatums.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDatums.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDatumDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.IdCRSDataGridViewTextBoxColunm, Me.CRSDataGridViewTextBoxColunm, Me.IdAreaDataGridViewTextBoxColunm, Me.AreaDataGridViewTextBoxColunm, Me.IdPrimeMeridianDataGridViewTextBoxColumn, Me.PrimeMeridianDataGridViewTextBoxColumn, Me.GreenwichLonDataGridViewTextBoxColumn, Me.IdEllipsoidDataGridViewTextBoxColumn, Me.EllipsoidDataGridViewTextBoxColumn, Me.RMajorDataGridViewTextBoxColumn, Me.RMinorDataGridViewTextBoxColumn, Me.IdUnitDataGridViewTextBoxColumn, Me.UnitDataGridViewTextBocColumn, Me.InvFlatteningDataGridViewTextBoxColumn, Me.FlatteningDataGridViewTextBoxColumn, Me.EccentricityDataGridViewTextBoxColumn, Me.EccentricitySecDataGridViewTextBoxColumn, Me.CenterXDataGridViewTextBoxColumn, Me.CenterYDataGridViewTextBoxColumn, Me.CenterZDataGridViewTextBoxColumn, Me.RotationXDataGridViewTextBoxColumn, Me.RotationYDataGridViewTextBoxColumn, Me.RotationZDataGridViewTextBoxColumn, Me.ScalingDataGridViewTextBoxColumn, Me.DeprecatedDataGridViewCheckBoxColumn, Me.NameECWDataGridViewTextBoxColumn, Me.NameOziDataGridViewTextBoxColumn, Me.NameCompeGPSDataGridViewTextBoxColumn, Me.NameTrackMakerDataGridViewTextBoxColumn})
        Me.grdDatums.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdDatums.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdDatums.DataSource = Me.DatumsBindingSource
        Me.grdDatums.Name = "grdDatums"
        Me.grdDatums.RowTemplate.Height = 24
        Me.grdDatums.ScalePercent = 100
        Me.grdDatums.Theme = "light"
        '
        'IdDatumDataGridViewTextBoxColumn
        '
        Me.IdDatumDataGridViewTextBoxColumn.DataPropertyName = "IdDatum"
        Me.IdDatumDataGridViewTextBoxColumn.FillWeight = 80.0!
        Me.IdDatumDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.IdDatumDataGridViewTextBoxColumn, "IdDatumDataGridViewTextBoxColumn")
        Me.IdDatumDataGridViewTextBoxColumn.Name = "IdDatumDataGridViewTextBoxColumn"
        Me.IdDatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdCRSDataGridViewTextBoxColunm
        '
        Me.IdCRSDataGridViewTextBoxColunm.DataPropertyName = "IdCRS"
        Me.IdCRSDataGridViewTextBoxColunm.FillWeight = 80.0!
        resources.ApplyResources(Me.IdCRSDataGridViewTextBoxColunm, "IdCRSDataGridViewTextBoxColunm")
        Me.IdCRSDataGridViewTextBoxColunm.Name = "IdCRSDataGridViewTextBoxColunm"
        Me.IdCRSDataGridViewTextBoxColunm.ReadOnly = True
        '
        'CRSDataGridViewTextBoxColunm
        '
        Me.CRSDataGridViewTextBoxColunm.DataPropertyName = "CRS"
        resources.ApplyResources(Me.CRSDataGridViewTextBoxColunm, "CRSDataGridViewTextBoxColunm")
        Me.CRSDataGridViewTextBoxColunm.Name = "CRSDataGridViewTextBoxColunm"
        Me.CRSDataGridViewTextBoxColunm.ReadOnly = True
        '
        'IdAreaDataGridViewTextBoxColunm
        '
        Me.IdAreaDataGridViewTextBoxColunm.DataPropertyName = "IdArea"
        Me.IdAreaDataGridViewTextBoxColunm.FillWeight = 80.0!
        resources.ApplyResources(Me.IdAreaDataGridViewTextBoxColunm, "IdAreaDataGridViewTextBoxColunm")
        Me.IdAreaDataGridViewTextBoxColunm.Name = "IdAreaDataGridViewTextBoxColunm"
        Me.IdAreaDataGridViewTextBoxColunm.ReadOnly = True
        '
        'AreaDataGridViewTextBoxColunm
        '
        Me.AreaDataGridViewTextBoxColunm.DataPropertyName = "Area"
        resources.ApplyResources(Me.AreaDataGridViewTextBoxColunm, "AreaDataGridViewTextBoxColunm")
        Me.AreaDataGridViewTextBoxColunm.Name = "AreaDataGridViewTextBoxColunm"
        Me.AreaDataGridViewTextBoxColunm.ReadOnly = True
        '
        'IdPrimeMeridianDataGridViewTextBoxColumn
        '
        Me.IdPrimeMeridianDataGridViewTextBoxColumn.DataPropertyName = "IdPrimeMeridian"
        Me.IdPrimeMeridianDataGridViewTextBoxColumn.FillWeight = 80.0!
        resources.ApplyResources(Me.IdPrimeMeridianDataGridViewTextBoxColumn, "IdPrimeMeridianDataGridViewTextBoxColumn")
        Me.IdPrimeMeridianDataGridViewTextBoxColumn.Name = "IdPrimeMeridianDataGridViewTextBoxColumn"
        Me.IdPrimeMeridianDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PrimeMeridianDataGridViewTextBoxColumn
        '
        Me.PrimeMeridianDataGridViewTextBoxColumn.DataPropertyName = "PrimeMeridian"
        resources.ApplyResources(Me.PrimeMeridianDataGridViewTextBoxColumn, "PrimeMeridianDataGridViewTextBoxColumn")
        Me.PrimeMeridianDataGridViewTextBoxColumn.Name = "PrimeMeridianDataGridViewTextBoxColumn"
        Me.PrimeMeridianDataGridViewTextBoxColumn.ReadOnly = True
        '
        'GreenwichLonDataGridViewTextBoxColumn
        '
        Me.GreenwichLonDataGridViewTextBoxColumn.DataPropertyName = "GreenwichLon"
        resources.ApplyResources(Me.GreenwichLonDataGridViewTextBoxColumn, "GreenwichLonDataGridViewTextBoxColumn")
        Me.GreenwichLonDataGridViewTextBoxColumn.Name = "GreenwichLonDataGridViewTextBoxColumn"
        Me.GreenwichLonDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdEllipsoidDataGridViewTextBoxColumn
        '
        Me.IdEllipsoidDataGridViewTextBoxColumn.DataPropertyName = "IdEllipsoid"
        Me.IdEllipsoidDataGridViewTextBoxColumn.FillWeight = 80.0!
        resources.ApplyResources(Me.IdEllipsoidDataGridViewTextBoxColumn, "IdEllipsoidDataGridViewTextBoxColumn")
        Me.IdEllipsoidDataGridViewTextBoxColumn.Name = "IdEllipsoidDataGridViewTextBoxColumn"
        Me.IdEllipsoidDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EllipsoidDataGridViewTextBoxColumn
        '
        Me.EllipsoidDataGridViewTextBoxColumn.DataPropertyName = "Ellipsoid"
        resources.ApplyResources(Me.EllipsoidDataGridViewTextBoxColumn, "EllipsoidDataGridViewTextBoxColumn")
        Me.EllipsoidDataGridViewTextBoxColumn.Name = "EllipsoidDataGridViewTextBoxColumn"
        Me.EllipsoidDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RMajorDataGridViewTextBoxColumn
        '
        Me.RMajorDataGridViewTextBoxColumn.DataPropertyName = "RMajor"
        resources.ApplyResources(Me.RMajorDataGridViewTextBoxColumn, "RMajorDataGridViewTextBoxColumn")
        Me.RMajorDataGridViewTextBoxColumn.Name = "RMajorDataGridViewTextBoxColumn"
        Me.RMajorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RMinorDataGridViewTextBoxColumn
        '
        Me.RMinorDataGridViewTextBoxColumn.DataPropertyName = "RMinor"
        resources.ApplyResources(Me.RMinorDataGridViewTextBoxColumn, "RMinorDataGridViewTextBoxColumn")
        Me.RMinorDataGridViewTextBoxColumn.Name = "RMinorDataGridViewTextBoxColumn"
        Me.RMinorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IdUnitDataGridViewTextBoxColumn
        '
        Me.IdUnitDataGridViewTextBoxColumn.DataPropertyName = "IdUnit"
        resources.ApplyResources(Me.IdUnitDataGridViewTextBoxColumn, "IdUnitDataGridViewTextBoxColumn")
        Me.IdUnitDataGridViewTextBoxColumn.Name = "IdUnitDataGridViewTextBoxColumn"
        Me.IdUnitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UnitDataGridViewTextBocColumn
        '
        Me.UnitDataGridViewTextBocColumn.DataPropertyName = "Unit"
        resources.ApplyResources(Me.UnitDataGridViewTextBocColumn, "UnitDataGridViewTextBocColumn")
        Me.UnitDataGridViewTextBocColumn.Name = "UnitDataGridViewTextBocColumn"
        Me.UnitDataGridViewTextBocColumn.ReadOnly = True
        '
        'InvFlatteningDataGridViewTextBoxColumn
        '
        Me.InvFlatteningDataGridViewTextBoxColumn.DataPropertyName = "InvFlattening"
        resources.ApplyResources(Me.InvFlatteningDataGridViewTextBoxColumn, "InvFlatteningDataGridViewTextBoxColumn")
        Me.InvFlatteningDataGridViewTextBoxColumn.Name = "InvFlatteningDataGridViewTextBoxColumn"
        Me.InvFlatteningDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FlatteningDataGridViewTextBoxColumn
        '
        Me.FlatteningDataGridViewTextBoxColumn.DataPropertyName = "Flattening"
        resources.ApplyResources(Me.FlatteningDataGridViewTextBoxColumn, "FlatteningDataGridViewTextBoxColumn")
        Me.FlatteningDataGridViewTextBoxColumn.Name = "FlatteningDataGridViewTextBoxColumn"
        Me.FlatteningDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EccentricityDataGridViewTextBoxColumn
        '
        Me.EccentricityDataGridViewTextBoxColumn.DataPropertyName = "Eccentricity"
        resources.ApplyResources(Me.EccentricityDataGridViewTextBoxColumn, "EccentricityDataGridViewTextBoxColumn")
        Me.EccentricityDataGridViewTextBoxColumn.Name = "EccentricityDataGridViewTextBoxColumn"
        Me.EccentricityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EccentricitySecDataGridViewTextBoxColumn
        '
        Me.EccentricitySecDataGridViewTextBoxColumn.DataPropertyName = "EccentricitySec"
        resources.ApplyResources(Me.EccentricitySecDataGridViewTextBoxColumn, "EccentricitySecDataGridViewTextBoxColumn")
        Me.EccentricitySecDataGridViewTextBoxColumn.Name = "EccentricitySecDataGridViewTextBoxColumn"
        Me.EccentricitySecDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterXDataGridViewTextBoxColumn
        '
        Me.CenterXDataGridViewTextBoxColumn.DataPropertyName = "CenterX"
        resources.ApplyResources(Me.CenterXDataGridViewTextBoxColumn, "CenterXDataGridViewTextBoxColumn")
        Me.CenterXDataGridViewTextBoxColumn.Name = "CenterXDataGridViewTextBoxColumn"
        Me.CenterXDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterYDataGridViewTextBoxColumn
        '
        Me.CenterYDataGridViewTextBoxColumn.DataPropertyName = "CenterY"
        resources.ApplyResources(Me.CenterYDataGridViewTextBoxColumn, "CenterYDataGridViewTextBoxColumn")
        Me.CenterYDataGridViewTextBoxColumn.Name = "CenterYDataGridViewTextBoxColumn"
        Me.CenterYDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CenterZDataGridViewTextBoxColumn
        '
        Me.CenterZDataGridViewTextBoxColumn.DataPropertyName = "CenterZ"
        resources.ApplyResources(Me.CenterZDataGridViewTextBoxColumn, "CenterZDataGridViewTextBoxColumn")
        Me.CenterZDataGridViewTextBoxColumn.Name = "CenterZDataGridViewTextBoxColumn"
        Me.CenterZDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RotationXDataGridViewTextBoxColumn
        '
        Me.RotationXDataGridViewTextBoxColumn.DataPropertyName = "RotationX"
        resources.ApplyResources(Me.RotationXDataGridViewTextBoxColumn, "RotationXDataGridViewTextBoxColumn")
        Me.RotationXDataGridViewTextBoxColumn.Name = "RotationXDataGridViewTextBoxColumn"
        Me.RotationXDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RotationYDataGridViewTextBoxColumn
        '
        Me.RotationYDataGridViewTextBoxColumn.DataPropertyName = "RotationY"
        resources.ApplyResources(Me.RotationYDataGridViewTextBoxColumn, "RotationYDataGridViewTextBoxColumn")
        Me.RotationYDataGridViewTextBoxColumn.Name = "RotationYDataGridViewTextBoxColumn"
        Me.RotationYDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RotationZDataGridViewTextBoxColumn
        '
        Me.RotationZDataGridViewTextBoxColumn.DataPropertyName = "RotationZ"
        resources.ApplyResources(Me.RotationZDataGridViewTextBoxColumn, "RotationZDataGridViewTextBoxColumn")
        Me.RotationZDataGridViewTextBoxColumn.Name = "RotationZDataGridViewTextBoxColumn"
        Me.RotationZDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScalingDataGridViewTextBoxColumn
        '
        Me.ScalingDataGridViewTextBoxColumn.DataPropertyName = "Scaling"
        resources.ApplyResources(Me.ScalingDataGridViewTextBoxColumn, "ScalingDataGridViewTextBoxColumn")
        Me.ScalingDataGridViewTextBoxColumn.Name = "ScalingDataGridViewTextBoxColumn"
        Me.ScalingDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DeprecatedDataGridViewCheckBoxColumn
        '
        Me.DeprecatedDataGridViewCheckBoxColumn.DataPropertyName = "Deprecated"
        resources.ApplyResources(Me.DeprecatedDataGridViewCheckBoxColumn, "DeprecatedDataGridViewCheckBoxColumn")
        Me.DeprecatedDataGridViewCheckBoxColumn.Name = "DeprecatedDataGridViewCheckBoxColumn"
        Me.DeprecatedDataGridViewCheckBoxColumn.ReadOnly = True
        Me.DeprecatedDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NameECWDataGridViewTextBoxColumn
        '
        Me.NameECWDataGridViewTextBoxColumn.DataPropertyName = "NameECW"
        resources.ApplyResources(Me.NameECWDataGridViewTextBoxColumn, "NameECWDataGridViewTextBoxColumn")
        Me.NameECWDataGridViewTextBoxColumn.Name = "NameECWDataGridViewTextBoxColumn"
        Me.NameECWDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameOziDataGridViewTextBoxColumn
        '
        Me.NameOziDataGridViewTextBoxColumn.DataPropertyName = "NameOzi"
        resources.ApplyResources(Me.NameOziDataGridViewTextBoxColumn, "NameOziDataGridViewTextBoxColumn")
        Me.NameOziDataGridViewTextBoxColumn.Name = "NameOziDataGridViewTextBoxColumn"
        Me.NameOziDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameCompeGPSDataGridViewTextBoxColumn
        '
        Me.NameCompeGPSDataGridViewTextBoxColumn.DataPropertyName = "NameCompeGPS"
        resources.ApplyResources(Me.NameCompeGPSDataGridViewTextBoxColumn, "NameCompeGPSDataGridViewTextBoxColumn")
        Me.NameCompeGPSDataGridViewTextBoxColumn.Name = "NameCompeGPSDataGridViewTextBoxColumn"
        Me.NameCompeGPSDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameTrackMakerDataGridViewTextBoxColumn
        '
        Me.NameTrackMakerDataGridViewTextBoxColumn.DataPropertyName = "NameTrackMaker"
        resources.ApplyResources(Me.NameTrackMakerDataGridViewTextBoxColumn, "NameTrackMakerDataGridViewTextBoxColumn")
        Me.NameTrackMakerDataGridViewTextBoxColumn.Name = "NameTrackMakerDataGridViewTextBoxColumn"
        Me.NameTrackMakerDataGridViewTextBoxColumn.ReadOnly = True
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
        Me.DefaultGridLayoutToolStripMenuItem.Image = My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'DatumsBindingSource
        '
        Me.DatumsBindingSource.DataMember = "Datums"
        Me.DatumsBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cboColumn2
        '
        Me.cboColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn2.FormattingEnabled = True
        resources.ApplyResources(Me.cboColumn2, "cboColumn2")
        Me.cboColumn2.Name = "cboColumn2"
        '
        'txtFilter2
        '
        resources.ApplyResources(Me.txtFilter2, "txtFilter2")
        Me.txtFilter2.Name = "txtFilter2"
        '
        'cboColumn1
        '
        Me.cboColumn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn1.FormattingEnabled = True
        resources.ApplyResources(Me.cboColumn1, "cboColumn1")
        Me.cboColumn1.Name = "cboColumn1"
        '
        'lblFilter1
        '
        resources.ApplyResources(Me.lblFilter1, "lblFilter1")
        Me.lblFilter1.Name = "lblFilter1"
        '
        'txtFilter1
        '
        resources.ApplyResources(Me.txtFilter1, "txtFilter1")
        Me.txtFilter1.Name = "txtFilter1"
        '
        'lblDeprecated
        '
        resources.ApplyResources(Me.lblDeprecated, "lblDeprecated")
        Me.lblDeprecated.ForeColor = System.Drawing.Color.Red
        Me.lblDeprecated.Name = "lblDeprecated"
        '
        'frmListDatums
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.grdDatums)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListDatums"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdDatums, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DatumsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents DatumsBindingSource As BindingSource
    Friend WithEvents cmdClose As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As ToolStripMenuItem

    Friend WithEvents GridExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cboColumn2 As ComboBox
    Friend WithEvents txtFilter2 As TextBox
    Friend WithEvents cboColumn1 As ComboBox
    Friend WithEvents lblFilter1 As Label
    Friend WithEvents txtFilter1 As TextBox
    Friend WithEvents IdDatumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdCRSDataGridViewTextBoxColunm As DataGridViewTextBoxColumn
    Friend WithEvents CRSDataGridViewTextBoxColunm As DataGridViewTextBoxColumn
    Friend WithEvents IdAreaDataGridViewTextBoxColunm As DataGridViewTextBoxColumn
    Friend WithEvents AreaDataGridViewTextBoxColunm As DataGridViewTextBoxColumn
    Friend WithEvents IdPrimeMeridianDataGridViewTextBoxColumn As DataGridViewTextBoxColumn

    Friend WithEvents PrimeMeridianDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents GreenwichLonDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdEllipsoidDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents EllipsoidDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RMajorDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RMinorDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IdUnitDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents UnitDataGridViewTextBocColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvFlatteningDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents FlatteningDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents EccentricityDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents EccentricitySecDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CenterXDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CenterYDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CenterZDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RotationXDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RotationYDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RotationZDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ScalingDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DeprecatedDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn
    Friend WithEvents NameECWDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameOziDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameCompeGPSDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameTrackMakerDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents lblDeprecated As Label
    Friend WithEvents grdDatums As WinForm.DataGridViewPlus
End Class
