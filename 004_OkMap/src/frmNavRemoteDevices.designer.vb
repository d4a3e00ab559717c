Partial Class frmNavRemoteDevices
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavRemoteDevices))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdNavRemoteDevices = New WinForm.DataGridViewPlus()
        Me.IdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemoteDevicesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DistancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToponymToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeocodingInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteDevicesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        CType(Me.grdNavRemoteDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.RemoteDevicesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdNavRemoteDevices
        '
        Me.grdNavRemoteDevices.AllowUserToAddRows = False
        Me.grdNavRemoteDevices.AllowUserToDeleteRows = False
        Me.grdNavRemoteDevices.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdNavRemoteDevices, "grdNavRemoteDevices")
        Me.grdNavRemoteDevices.AutoGenerateColumns = False
        Me.grdNavRemoteDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdNavRemoteDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDataGridViewTextBoxColumn, Me.RemoteDevicesDataGridViewTextBoxColumn, Me.LongitudeRadDataGridViewTextBoxColumn, Me.LatitudeRadDataGridViewTextBoxColumn})
        Me.grdNavRemoteDevices.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdNavRemoteDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdNavRemoteDevices.DataSource = Me.RemoteDevicesBindingSource
        Me.grdNavRemoteDevices.MultiSelect = False
        Me.grdNavRemoteDevices.Name = "grdNavRemoteDevices"
        Me.grdNavRemoteDevices.ReadOnly = True
        Me.grdNavRemoteDevices.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdNavRemoteDevices.RowTemplate.Height = 140
        Me.grdNavRemoteDevices.RowTemplate.ReadOnly = True
        Me.grdNavRemoteDevices.ScalePercent = 100
        Me.grdNavRemoteDevices.SortMaxFields = 1
        Me.grdNavRemoteDevices.Theme = "light"
        '
        'IdDataGridViewTextBoxColumn
        '
        Me.IdDataGridViewTextBoxColumn.DataPropertyName = "Id"
        resources.ApplyResources(Me.IdDataGridViewTextBoxColumn, "IdDataGridViewTextBoxColumn")
        Me.IdDataGridViewTextBoxColumn.Name = "IdDataGridViewTextBoxColumn"
        Me.IdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RemoteDevicesDataGridViewTextBoxColumn
        '
        Me.RemoteDevicesDataGridViewTextBoxColumn.DataPropertyName = "RemoteDevice"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemoteDevicesDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.RemoteDevicesDataGridViewTextBoxColumn, "RemoteDevicesDataGridViewTextBoxColumn")
        Me.RemoteDevicesDataGridViewTextBoxColumn.Name = "RemoteDevicesDataGridViewTextBoxColumn"
        Me.RemoteDevicesDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LongitudeRadDataGridViewTextBoxColumn
        '
        Me.LongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        resources.ApplyResources(Me.LongitudeRadDataGridViewTextBoxColumn, "LongitudeRadDataGridViewTextBoxColumn")
        Me.LongitudeRadDataGridViewTextBoxColumn.Name = "LongitudeRadDataGridViewTextBoxColumn"
        Me.LongitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LatitudeRadDataGridViewTextBoxColumn
        '
        Me.LatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        resources.ApplyResources(Me.LatitudeRadDataGridViewTextBoxColumn, "LatitudeRadDataGridViewTextBoxColumn")
        Me.LatitudeRadDataGridViewTextBoxColumn.Name = "LatitudeRadDataGridViewTextBoxColumn"
        Me.LatitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DistancesToolStripMenuItem, Me.FindOnMapsToolStripMenuItem, Me.ToolStripSeparator0, Me.CopyCoordinatesToolStripMenuItem, Me.SaveWaypointToolStripMenuItem, Me.SaveToponymToolStripMenuItem, Me.GeocodingInfoToolStripMenuItem, Me.ToolStripSeparator1, Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'DistancesToolStripMenuItem
        '
        resources.ApplyResources(Me.DistancesToolStripMenuItem, "DistancesToolStripMenuItem")
        Me.DistancesToolStripMenuItem.Name = "DistancesToolStripMenuItem"
        '
        'FindOnMapsToolStripMenuItem
        '
        Me.FindOnMapsToolStripMenuItem.Name = "FindOnMapsToolStripMenuItem"
        resources.ApplyResources(Me.FindOnMapsToolStripMenuItem, "FindOnMapsToolStripMenuItem")
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        resources.ApplyResources(Me.ToolStripSeparator0, "ToolStripSeparator0")
        '
        'CopyCoordinatesToolStripMenuItem
        '
        Me.CopyCoordinatesToolStripMenuItem.Name = "CopyCoordinatesToolStripMenuItem"
        resources.ApplyResources(Me.CopyCoordinatesToolStripMenuItem, "CopyCoordinatesToolStripMenuItem")
        '
        'SaveWaypointToolStripMenuItem
        '
        Me.SaveWaypointToolStripMenuItem.Name = "SaveWaypointToolStripMenuItem"
        resources.ApplyResources(Me.SaveWaypointToolStripMenuItem, "SaveWaypointToolStripMenuItem")
        '
        'SaveToponymToolStripMenuItem
        '
        Me.SaveToponymToolStripMenuItem.Name = "SaveToponymToolStripMenuItem"
        resources.ApplyResources(Me.SaveToponymToolStripMenuItem, "SaveToponymToolStripMenuItem")
        '
        'GeocodingInfoToolStripMenuItem
        '
        Me.GeocodingInfoToolStripMenuItem.Name = "GeocodingInfoToolStripMenuItem"
        resources.ApplyResources(Me.GeocodingInfoToolStripMenuItem, "GeocodingInfoToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'DefaultGridLayoutToolStripMenuItem
        '
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        '
        'RemoteDevicesBindingSource
        '
        Me.RemoteDevicesBindingSource.DataMember = "RemoteDevices"
        Me.RemoteDevicesBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmNavRemoteDevices
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.grdNavRemoteDevices)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavRemoteDevices"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.grdNavRemoteDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.RemoteDevicesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grdNavRemoteDevices As WinForm.DataGridViewPlus
    Friend WithEvents RemoteDevicesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveWaypointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToponymToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeocodingInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemoteDevicesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
