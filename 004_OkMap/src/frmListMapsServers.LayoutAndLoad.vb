Imports WinForm

Partial Friend Class frmListMapsServers
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai nell'editor del codice. L'editor del codice genera errori!
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListMapsServers))
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.lblContextMenu = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.grdMapsServers = New WinForm.DataGridViewPlus()
        Me.msvShowMapDataGridViewButtonColumn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.msvShowCapabilitiesDataGridViewButtonColumn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.msvGroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvTypeDataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.msvUrlDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvCoordinatesDataGridViewCustomComboColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.msvLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvApiKeyRequiredDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.msvServerNodesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvVersionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvLayerDataGridViewCustomComboColumn = New WinForm.DataGridViewCustomComboColumn()
        Me.msvMapFormatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvProjectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvStyleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvMatrixSetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvAttributionsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvHttpRefererDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvCoveredDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvMinZoomDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvMaxZoomDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msvActiveDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.msvCanSavedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.msvCustomDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MapsServersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdMapsServers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapsServersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem3, Me.GridPrintToolStripMenuItem3, Me.GridExportToolStripMenuItem3, Me.ToolStripMenuItem1, Me.DuplicateToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip3, "ContextMenuStrip3")
        '
        'DefaultGridLayoutToolStripMenuItem3
        '
        Me.DefaultGridLayoutToolStripMenuItem3.Image = Global.My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem3, "DefaultGridLayoutToolStripMenuItem3")
        Me.DefaultGridLayoutToolStripMenuItem3.Name = "DefaultGridLayoutToolStripMenuItem3"
        '
        'GridPrintToolStripMenuItem3
        '
        Me.GridPrintToolStripMenuItem3.Image = Global.My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem3, "GridPrintToolStripMenuItem3")
        Me.GridPrintToolStripMenuItem3.Name = "GridPrintToolStripMenuItem3"
        '
        'GridExportToolStripMenuItem3
        '
        Me.GridExportToolStripMenuItem3.Image = Global.My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem3, "GridExportToolStripMenuItem3")
        Me.GridExportToolStripMenuItem3.Name = "GridExportToolStripMenuItem3"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Image = Global.My.Resources.imgMap.ContextDuplicate
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        resources.ApplyResources(Me.DuplicateToolStripMenuItem, "DuplicateToolStripMenuItem")
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Controls.Add(Me.lblDoubleClick)
        Me.grpBottom.Controls.Add(Me.lblContextMenu)
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdApply)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'lblDoubleClick
        '
        resources.ApplyResources(Me.lblDoubleClick, "lblDoubleClick")
        Me.lblDoubleClick.Name = "lblDoubleClick"
        '
        'lblContextMenu
        '
        resources.ApplyResources(Me.lblContextMenu, "lblContextMenu")
        Me.lblContextMenu.Name = "lblContextMenu"
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'grdMapsServers
        '
        Me.grdMapsServers.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdMapsServers, "grdMapsServers")
        Me.grdMapsServers.AutoGenerateColumns = False
        Me.grdMapsServers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMapsServers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.msvShowMapDataGridViewButtonColumn, Me.msvShowCapabilitiesDataGridViewButtonColumn, Me.msvGroupDataGridViewTextBoxColumn, Me.msvNameDataGridViewTextBoxColumn, Me.msvTypeDataGridViewComboBoxColumn, Me.msvUrlDataGridViewTextBoxColumn, Me.msvCoordinatesDataGridViewCustomComboColumn, Me.msvLongitudeRadDataGridViewTextBoxColumn, Me.msvLatitudeRadDataGridViewTextBoxColumn, Me.msvApiKeyRequiredDataGridViewCheckBoxColumn, Me.msvServerNodesDataGridViewTextBoxColumn, Me.msvVersionDataGridViewTextBoxColumn, Me.msvLayerDataGridViewCustomComboColumn, Me.msvMapFormatDataGridViewTextBoxColumn, Me.msvProjectionDataGridViewTextBoxColumn, Me.msvStyleDataGridViewTextBoxColumn, Me.msvMatrixSetDataGridViewTextBoxColumn, Me.msvAttributionsDataGridViewTextBoxColumn, Me.msvHttpRefererDataGridViewTextBoxColumn, Me.msvCoveredDataGridViewTextBoxColumn, Me.msvMinZoomDataGridViewTextBoxColumn, Me.msvMaxZoomDataGridViewTextBoxColumn, Me.msvActiveDataGridViewCheckBoxColumn, Me.msvCanSavedDataGridViewCheckBoxColumn, Me.msvCustomDataGridViewCheckBoxColumn})
        Me.grdMapsServers.ContextMenuStrip = Me.ContextMenuStrip3
        Me.grdMapsServers.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdMapsServers.DataSource = Me.MapsServersBindingSource
        Me.grdMapsServers.MultiSelect = False
        Me.grdMapsServers.Name = "grdMapsServers"
        Me.grdMapsServers.RowTemplate.Height = 24
        Me.grdMapsServers.ScalePercent = 100
        Me.grdMapsServers.Theme = "light"
        '
        'msvShowMapDataGridViewButtonColumn
        '
        Me.msvShowMapDataGridViewButtonColumn.Frozen = True
        resources.ApplyResources(Me.msvShowMapDataGridViewButtonColumn, "msvShowMapDataGridViewButtonColumn")
        Me.msvShowMapDataGridViewButtonColumn.Name = "msvShowMapDataGridViewButtonColumn"
        Me.msvShowMapDataGridViewButtonColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'msvShowCapabilitiesDataGridViewButtonColumn
        '
        Me.msvShowCapabilitiesDataGridViewButtonColumn.Frozen = True
        resources.ApplyResources(Me.msvShowCapabilitiesDataGridViewButtonColumn, "msvShowCapabilitiesDataGridViewButtonColumn")
        Me.msvShowCapabilitiesDataGridViewButtonColumn.Name = "msvShowCapabilitiesDataGridViewButtonColumn"
        Me.msvShowCapabilitiesDataGridViewButtonColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'msvGroupDataGridViewTextBoxColumn
        '
        Me.msvGroupDataGridViewTextBoxColumn.DataPropertyName = "Group"
        Me.msvGroupDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.msvGroupDataGridViewTextBoxColumn, "msvGroupDataGridViewTextBoxColumn")
        Me.msvGroupDataGridViewTextBoxColumn.Name = "msvGroupDataGridViewTextBoxColumn"
        '
        'msvNameDataGridViewTextBoxColumn
        '
        Me.msvNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.msvNameDataGridViewTextBoxColumn.Frozen = True
        resources.ApplyResources(Me.msvNameDataGridViewTextBoxColumn, "msvNameDataGridViewTextBoxColumn")
        Me.msvNameDataGridViewTextBoxColumn.Name = "msvNameDataGridViewTextBoxColumn"
        '
        'msvTypeDataGridViewComboBoxColumn
        '
        Me.msvTypeDataGridViewComboBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.msvTypeDataGridViewComboBoxColumn, "msvTypeDataGridViewComboBoxColumn")
        Me.msvTypeDataGridViewComboBoxColumn.Items.AddRange(New Object() {"XYZ", "WMS", "WMTS", "PMTilesRaster", "PMTilesVector"})
        Me.msvTypeDataGridViewComboBoxColumn.Name = "msvTypeDataGridViewComboBoxColumn"
        Me.msvTypeDataGridViewComboBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvUrlDataGridViewTextBoxColumn
        '
        Me.msvUrlDataGridViewTextBoxColumn.DataPropertyName = "Url"
        resources.ApplyResources(Me.msvUrlDataGridViewTextBoxColumn, "msvUrlDataGridViewTextBoxColumn")
        Me.msvUrlDataGridViewTextBoxColumn.Name = "msvUrlDataGridViewTextBoxColumn"
        '
        'msvCoordinatesDataGridViewCustomComboColumn
        '
        Me.msvCoordinatesDataGridViewCustomComboColumn.DataPropertyName = "Coordinates"
        resources.ApplyResources(Me.msvCoordinatesDataGridViewCustomComboColumn, "msvCoordinatesDataGridViewCustomComboColumn")
        Me.msvCoordinatesDataGridViewCustomComboColumn.Name = "msvCoordinatesDataGridViewCustomComboColumn"
        Me.msvCoordinatesDataGridViewCustomComboColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvLongitudeRadDataGridViewTextBoxColumn
        '
        Me.msvLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        resources.ApplyResources(Me.msvLongitudeRadDataGridViewTextBoxColumn, "msvLongitudeRadDataGridViewTextBoxColumn")
        Me.msvLongitudeRadDataGridViewTextBoxColumn.Name = "msvLongitudeRadDataGridViewTextBoxColumn"
        '
        'msvLatitudeRadDataGridViewTextBoxColumn
        '
        Me.msvLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        resources.ApplyResources(Me.msvLatitudeRadDataGridViewTextBoxColumn, "msvLatitudeRadDataGridViewTextBoxColumn")
        Me.msvLatitudeRadDataGridViewTextBoxColumn.Name = "msvLatitudeRadDataGridViewTextBoxColumn"
        '
        'msvApiKeyRequiredDataGridViewCheckBoxColumn
        '
        Me.msvApiKeyRequiredDataGridViewCheckBoxColumn.DataPropertyName = "ApiKeyRequired"
        resources.ApplyResources(Me.msvApiKeyRequiredDataGridViewCheckBoxColumn, "msvApiKeyRequiredDataGridViewCheckBoxColumn")
        Me.msvApiKeyRequiredDataGridViewCheckBoxColumn.Name = "msvApiKeyRequiredDataGridViewCheckBoxColumn"
        Me.msvApiKeyRequiredDataGridViewCheckBoxColumn.ReadOnly = True
        Me.msvApiKeyRequiredDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvServerNodesDataGridViewTextBoxColumn
        '
        Me.msvServerNodesDataGridViewTextBoxColumn.DataPropertyName = "ServerNodes"
        resources.ApplyResources(Me.msvServerNodesDataGridViewTextBoxColumn, "msvServerNodesDataGridViewTextBoxColumn")
        Me.msvServerNodesDataGridViewTextBoxColumn.Name = "msvServerNodesDataGridViewTextBoxColumn"
        '
        'msvVersionDataGridViewTextBoxColumn
        '
        Me.msvVersionDataGridViewTextBoxColumn.DataPropertyName = "Version"
        resources.ApplyResources(Me.msvVersionDataGridViewTextBoxColumn, "msvVersionDataGridViewTextBoxColumn")
        Me.msvVersionDataGridViewTextBoxColumn.Name = "msvVersionDataGridViewTextBoxColumn"
        '
        'msvLayerDataGridViewCustomComboColumn
        '
        Me.msvLayerDataGridViewCustomComboColumn.DataPropertyName = "Layer"
        resources.ApplyResources(Me.msvLayerDataGridViewCustomComboColumn, "msvLayerDataGridViewCustomComboColumn")
        Me.msvLayerDataGridViewCustomComboColumn.Name = "msvLayerDataGridViewCustomComboColumn"
        Me.msvLayerDataGridViewCustomComboColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.msvLayerDataGridViewCustomComboColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvMapFormatDataGridViewTextBoxColumn
        '
        Me.msvMapFormatDataGridViewTextBoxColumn.DataPropertyName = "MapFormat"
        resources.ApplyResources(Me.msvMapFormatDataGridViewTextBoxColumn, "msvMapFormatDataGridViewTextBoxColumn")
        Me.msvMapFormatDataGridViewTextBoxColumn.Name = "msvMapFormatDataGridViewTextBoxColumn"
        Me.msvMapFormatDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'msvProjectionDataGridViewTextBoxColumn
        '
        Me.msvProjectionDataGridViewTextBoxColumn.DataPropertyName = "Projection"
        resources.ApplyResources(Me.msvProjectionDataGridViewTextBoxColumn, "msvProjectionDataGridViewTextBoxColumn")
        Me.msvProjectionDataGridViewTextBoxColumn.Name = "msvProjectionDataGridViewTextBoxColumn"
        '
        'msvStyleDataGridViewTextBoxColumn
        '
        Me.msvStyleDataGridViewTextBoxColumn.DataPropertyName = "Style"
        resources.ApplyResources(Me.msvStyleDataGridViewTextBoxColumn, "msvStyleDataGridViewTextBoxColumn")
        Me.msvStyleDataGridViewTextBoxColumn.Name = "msvStyleDataGridViewTextBoxColumn"
        '
        'msvMatrixSetDataGridViewTextBoxColumn
        '
        Me.msvMatrixSetDataGridViewTextBoxColumn.DataPropertyName = "MatrixSet"
        resources.ApplyResources(Me.msvMatrixSetDataGridViewTextBoxColumn, "msvMatrixSetDataGridViewTextBoxColumn")
        Me.msvMatrixSetDataGridViewTextBoxColumn.Name = "msvMatrixSetDataGridViewTextBoxColumn"
        '
        'msvAttributionsDataGridViewTextBoxColumn
        '
        Me.msvAttributionsDataGridViewTextBoxColumn.DataPropertyName = "Attributions"
        resources.ApplyResources(Me.msvAttributionsDataGridViewTextBoxColumn, "msvAttributionsDataGridViewTextBoxColumn")
        Me.msvAttributionsDataGridViewTextBoxColumn.Name = "msvAttributionsDataGridViewTextBoxColumn"
        '
        'msvHttpRefererDataGridViewTextBoxColumn
        '
        Me.msvHttpRefererDataGridViewTextBoxColumn.DataPropertyName = "HttpReferer"
        resources.ApplyResources(Me.msvHttpRefererDataGridViewTextBoxColumn, "msvHttpRefererDataGridViewTextBoxColumn")
        Me.msvHttpRefererDataGridViewTextBoxColumn.Name = "msvHttpRefererDataGridViewTextBoxColumn"
        '
        'msvCoveredDataGridViewTextBoxColumn
        '
        Me.msvCoveredDataGridViewTextBoxColumn.DataPropertyName = "Covered"
        resources.ApplyResources(Me.msvCoveredDataGridViewTextBoxColumn, "msvCoveredDataGridViewTextBoxColumn")
        Me.msvCoveredDataGridViewTextBoxColumn.Name = "msvCoveredDataGridViewTextBoxColumn"
        '
        'msvMinZoomDataGridViewTextBoxColumn
        '
        Me.msvMinZoomDataGridViewTextBoxColumn.DataPropertyName = "MinZoom"
        resources.ApplyResources(Me.msvMinZoomDataGridViewTextBoxColumn, "msvMinZoomDataGridViewTextBoxColumn")
        Me.msvMinZoomDataGridViewTextBoxColumn.Name = "msvMinZoomDataGridViewTextBoxColumn"
        '
        'msvMaxZoomDataGridViewTextBoxColumn
        '
        Me.msvMaxZoomDataGridViewTextBoxColumn.DataPropertyName = "MaxZoom"
        resources.ApplyResources(Me.msvMaxZoomDataGridViewTextBoxColumn, "msvMaxZoomDataGridViewTextBoxColumn")
        Me.msvMaxZoomDataGridViewTextBoxColumn.Name = "msvMaxZoomDataGridViewTextBoxColumn"
        '
        'msvActiveDataGridViewCheckBoxColumn
        '
        Me.msvActiveDataGridViewCheckBoxColumn.DataPropertyName = "Active"
        resources.ApplyResources(Me.msvActiveDataGridViewCheckBoxColumn, "msvActiveDataGridViewCheckBoxColumn")
        Me.msvActiveDataGridViewCheckBoxColumn.Name = "msvActiveDataGridViewCheckBoxColumn"
        Me.msvActiveDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvCanSavedDataGridViewCheckBoxColumn
        '
        Me.msvCanSavedDataGridViewCheckBoxColumn.DataPropertyName = "CanSaved"
        resources.ApplyResources(Me.msvCanSavedDataGridViewCheckBoxColumn, "msvCanSavedDataGridViewCheckBoxColumn")
        Me.msvCanSavedDataGridViewCheckBoxColumn.Name = "msvCanSavedDataGridViewCheckBoxColumn"
        Me.msvCanSavedDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'msvCustomDataGridViewCheckBoxColumn
        '
        Me.msvCustomDataGridViewCheckBoxColumn.DataPropertyName = "Custom"
        resources.ApplyResources(Me.msvCustomDataGridViewCheckBoxColumn, "msvCustomDataGridViewCheckBoxColumn")
        Me.msvCustomDataGridViewCheckBoxColumn.Name = "msvCustomDataGridViewCheckBoxColumn"
        Me.msvCustomDataGridViewCheckBoxColumn.ReadOnly = True
        Me.msvCustomDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'MapsServersBindingSource
        '
        Me.MapsServersBindingSource.DataMember = "MapsServers"
        Me.MapsServersBindingSource.DataSource = Me.Dataset11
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
        'frmListMapsServers
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.cmdCancel
        ' Cancel asks first when the list has changes: its click closes the dialog, not its DialogResult.
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Controls.Add(Me.grdMapsServers)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Name = "frmListMapsServers"
        Me.ShowInTaskbar = False
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdMapsServers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapsServersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Load sets the form up in a fixed order: window layout, sort, grid layouts, data, grid
    ''' handlers, filter columns, and last the settings that depend on choose mode.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try


            FunctionsFrm.LoadLayout(Me, "")

            ' The sort is set on the binding source before CaricaDati fills the table, using the
            ' cSortMapsServers expression.
            Me.MapsServersBindingSource.Sort = cSortMapsServers
            ' Captures the designer layout as "Factory" before the saved user layout replaces it,
            ' so this call must stay ahead of LoadLayout.
            grdMapsServers.SaveLayout("Factory")
            grdMapsServers.LoadLayout("")


            CaricaDati()
            AddHandlersDataGridView(grdMapsServers)

            ' The filter lists are filled after the grid layout and data are loaded, and
            ' CaricaColumns reads the grid's column header texts.
            CaricaColumns()


            ' In choose mode the user only picks a row: the grid is read-only with no add row, and
            ' RowValidated also skips locking rows in this mode.
            If mChoose = True Then
                grdMapsServers.ReadOnly = True
                grdMapsServers.AllowUserToAddRows = False

                cmdApply.Visible = False
                lblDoubleClick.Visible = True
                lblContextMenu.Visible = False

                ' The filter controls are placed at fixed heights, Y 10 for the first filter and Y
                ' 36 for the second. The grid then starts at Y 62, another 26 pixels down.
                lblFilter1.Location = New System.Drawing.Point(lblFilter1.Location.X, 10)
                cboColumn1.Location = New System.Drawing.Point(cboColumn1.Location.X, 10)
                txtFilter1.Location = New System.Drawing.Point(txtFilter1.Location.X, 10)

                cboColumn2.Location = New System.Drawing.Point(cboColumn2.Location.X, 36)
                txtFilter2.Location = New System.Drawing.Point(txtFilter2.Location.X, 36)

                grdMapsServers.Location = New System.Drawing.Point(grdMapsServers.Location.X, 62)
                ' Filters are moved up into the space left by the hidden Apply button. With Height
                ' 500 and grpBottom 60, the grid gets 500 - 96 - 60 = 344.
                grdMapsServers.Size = New System.Drawing.Size(grdMapsServers.Width, Me.Height - 96 - grpBottom.Height)
            Else
                ' In edit mode the grid accepts edits and new rows. Each row that passes
                ' RowValidating is then locked by RowValidated.
                grdMapsServers.ReadOnly = False
                grdMapsServers.AllowUserToAddRows = True

                cmdApply.Visible = True
                lblDoubleClick.Visible = False
                lblContextMenu.Visible = True

            End If

        Catch ex As System.Exception
            App.FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub
    ''' <summary>
    ''' Both filter lists get the same headers in grid column order, so either filter can use any
    ''' text column.
    ''' </summary>
    Private Sub CaricaColumns()

        Try
            For Each oColum As DataGridViewColumn In grdMapsServers.Columns

                ' Only bound, visible text columns can be filtered; combo, check and button
                ' columns are left out.
                If oColum.DataPropertyName <> "" And oColum.Visible = True Then
                    If TypeOf oColum Is DataGridViewTextBoxColumn Then
                        cboColumn1.Items.Add(oColum.HeaderText)
                        cboColumn2.Items.Add(oColum.HeaderText)
                    End If
                End If
            Next

            ' Both default columns must stay in this list, or the drop-down list cannot select
            ' them.
            cboColumn1.Text = grdMapsServers.Columns(msvNameDataGridViewTextBoxColumn.Name).HeaderText
            cboColumn2.Text = grdMapsServers.Columns(msvCoveredDataGridViewTextBoxColumn.Name).HeaderText

        Catch ex As System.Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' The layouts are saved under the same empty key that Load reads back, so the next opening
    ''' restores them. The "Factory" layout is not written here.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            FunctionsFrm.SaveLayout(Me, "")
            grdMapsServers.SaveLayout("")

        Catch ex As System.Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#Region "Event handler"

    ''' <summary>
    ''' OK ends the form in both modes. In choose mode it records the picked server's name first,
    ''' and in edit mode it saves the data first.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try

            If mChoose = True Then
                ' With no rows or no current row, OK does nothing and the window stays open with
                ' no name picked.
                If grdMapsServers.RowCount <= 0 Then Exit Sub
                If IsNothing(grdMapsServers.CurrentRow) Then Exit Sub
                ' The placeholder new row has no data row behind it, so it cannot be picked.
                If grdMapsServers.CurrentRow.Index = grdMapsServers.NewRowIndex Then Exit Sub

                ' The row is read through the binding context because sorting or filtering can
                ' make grid indexes differ from table order.
                Dim oDataRow As DataRow = CType(Me.BindingContext(grdMapsServers.DataSource, "").Current, DataRowView).Row

                ' The name is read as text, so a DBNull name becomes an empty string.
                mWebMapName = oDataRow.Item("Name").ToString

            Else
                ' Validate commits any cell still being edited; if it fails, nothing is saved and
                ' the window stays open.
                If Not Me.Validate() Then Exit Sub

                SalvaDati()

            End If

            ' Close raises Form_Closing, which saves the window and grid layouts.
            Me.Close()

        Catch ex As System.Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region


End Class
