Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtPreferences))
        '
        'grdWmaApiKeys
        '
        Me.grdWmaApiKeys.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdWmaApiKeys.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.wmaGroupDataGridViewTextBoxColumn, Me.wmaApiKeyDataGridViewTextBoxColumn})
        Me.grdWmaApiKeys.DataSource = Me.ApiKeysBindingSource
        Me.grdWmaApiKeys.Name = "grdWmaApiKeys"
        Me.grdWmaApiKeys.RowTemplate.Height = 24
        Me.grdWmaApiKeys.ScalePercent = 100
        Me.grdWmaApiKeys.Theme = "light"
        '
        'wmaGroupDataGridViewTextBoxColumn
        '
        Me.wmaGroupDataGridViewTextBoxColumn.DataPropertyName = "Group"
        resources.ApplyResources(Me.wmaGroupDataGridViewTextBoxColumn, "wmaGroupDataGridViewTextBoxColumn")
        Me.wmaGroupDataGridViewTextBoxColumn.Name = "wmaGroupDataGridViewTextBoxColumn"
        '
        'wmaApiKeyDataGridViewTextBoxColumn
        '
        Me.wmaApiKeyDataGridViewTextBoxColumn.DataPropertyName = "ApiKey"
        resources.ApplyResources(Me.wmaApiKeyDataGridViewTextBoxColumn, "wmaApiKeyDataGridViewTextBoxColumn")
        Me.wmaApiKeyDataGridViewTextBoxColumn.Name = "wmaApiKeyDataGridViewTextBoxColumn"
        '
        'ApiKeysBindingSource
        '
        Me.ApiKeysBindingSource.DataMember = "ApiKeys"
        Me.ApiKeysBindingSource.DataSource = Me.Dataset1
        '
        'Dataset1
        '
        Me.Dataset1.DataSetName = "Dataset1"
        Me.Dataset1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'grids
        '
        Me.grids.BackColor = System.Drawing.SystemColors.Control
        Me.grids.Controls.Add(Me.cboGridLonLatCoordFormat)
        Me.grids.Controls.Add(Me.Label114)
        Me.grids.Controls.Add(Me.lblGridMetTextBackColor)
        Me.grids.Controls.Add(Me.Label118)
        Me.grids.Controls.Add(Me.lblGridMetText)
        Me.grids.Controls.Add(Me.Label120)
        Me.grids.Controls.Add(Me.lblGridLonLatTextBackColor)
        Me.grids.Controls.Add(Me.Label117)
        Me.grids.Controls.Add(Me.lblGridLonLatText)
        Me.grids.Controls.Add(Me.Label115)
        Me.grids.Controls.Add(Me.cboGridEastWidth)
        Me.grids.Controls.Add(Me.cboGridNorthWidth)
        Me.grids.Controls.Add(Me.cboGridStdLatWidth)
        Me.grids.Controls.Add(Me.cboGridLatWidth)
        Me.grids.Controls.Add(Me.Label103)
        Me.grids.Controls.Add(Me.cboGridStdLonWidth)
        Me.grids.Controls.Add(Me.Label104)
        Me.grids.Controls.Add(Me.Label102)
        Me.grids.Controls.Add(Me.cboGridLonWidth)
        Me.grids.Controls.Add(Me.Label101)
        Me.grids.Controls.Add(Me.lblGridEastColor)
        Me.grids.Controls.Add(Me.lblGridNorthColor)
        Me.grids.Controls.Add(Me.Label48)
        Me.grids.Controls.Add(Me.Label56)
        Me.grids.Controls.Add(Me.lblGridStdLatColor)
        Me.grids.Controls.Add(Me.lblGridStdLonColor)
        Me.grids.Controls.Add(Me.lblGridLatColor)
        Me.grids.Controls.Add(Me.lblGridLonColor)
        Me.grids.Controls.Add(Me.Label11)
        Me.grids.Controls.Add(Me.Label10)
        Me.grids.Controls.Add(Me.Label9)
        Me.grids.Controls.Add(Me.Label8)
        Me.grids.Controls.Add(Me.cmdGridMetTextBackColor)
        Me.grids.Controls.Add(Me.cmdGridMetText)
        Me.grids.Controls.Add(Me.cmdGridLonLatTextBackColor)
        Me.grids.Controls.Add(Me.cmdGridLonLatText)
        Me.grids.Controls.Add(Me.cmdGridStdLatColor)
        Me.grids.Controls.Add(Me.cmdGridStdLonColor)
        Me.grids.Controls.Add(Me.cmdGridEastColor)
        Me.grids.Controls.Add(Me.cmdGridNorthColor)
        Me.grids.Controls.Add(Me.cmdGridLatColor)
        Me.grids.Controls.Add(Me.cmdGridLonColor)
        resources.ApplyResources(Me.grids, "grids")
        Me.grids.Name = "grids"
        '
        'cboGridLonLatCoordFormat
        '
        Me.cboGridLonLatCoordFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLonLatCoordFormat, "cboGridLonLatCoordFormat")
        Me.cboGridLonLatCoordFormat.Name = "cboGridLonLatCoordFormat"
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.Name = "Label114"
        '
        'lblGridMetTextBackColor
        '
        resources.ApplyResources(Me.lblGridMetTextBackColor, "lblGridMetTextBackColor")
        Me.lblGridMetTextBackColor.Name = "lblGridMetTextBackColor"
        '
        'Label118
        '
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'lblGridMetText
        '
        resources.ApplyResources(Me.lblGridMetText, "lblGridMetText")
        Me.lblGridMetText.Name = "lblGridMetText"
        '
        'Label120
        '
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'lblGridLonLatTextBackColor
        '
        resources.ApplyResources(Me.lblGridLonLatTextBackColor, "lblGridLonLatTextBackColor")
        Me.lblGridLonLatTextBackColor.Name = "lblGridLonLatTextBackColor"
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'lblGridLonLatText
        '
        resources.ApplyResources(Me.lblGridLonLatText, "lblGridLonLatText")
        Me.lblGridLonLatText.Name = "lblGridLonLatText"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'cboGridEastWidth
        '
        Me.cboGridEastWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridEastWidth, "cboGridEastWidth")
        Me.cboGridEastWidth.Name = "cboGridEastWidth"
        '
        'cboGridNorthWidth
        '
        Me.cboGridNorthWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridNorthWidth, "cboGridNorthWidth")
        Me.cboGridNorthWidth.Name = "cboGridNorthWidth"
        '
        'cboGridStdLatWidth
        '
        Me.cboGridStdLatWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridStdLatWidth, "cboGridStdLatWidth")
        Me.cboGridStdLatWidth.Name = "cboGridStdLatWidth"
        '
        'cboGridLatWidth
        '
        Me.cboGridLatWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLatWidth, "cboGridLatWidth")
        Me.cboGridLatWidth.Name = "cboGridLatWidth"
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.Name = "Label103"
        '
        'cboGridStdLonWidth
        '
        Me.cboGridStdLonWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridStdLonWidth, "cboGridStdLonWidth")
        Me.cboGridStdLonWidth.Name = "cboGridStdLonWidth"
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'Label102
        '
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        '
        'cboGridLonWidth
        '
        Me.cboGridLonWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGridLonWidth, "cboGridLonWidth")
        Me.cboGridLonWidth.Name = "cboGridLonWidth"
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'lblGridEastColor
        '
        resources.ApplyResources(Me.lblGridEastColor, "lblGridEastColor")
        Me.lblGridEastColor.Name = "lblGridEastColor"
        '
        'lblGridNorthColor
        '
        resources.ApplyResources(Me.lblGridNorthColor, "lblGridNorthColor")
        Me.lblGridNorthColor.Name = "lblGridNorthColor"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'lblGridStdLatColor
        '
        resources.ApplyResources(Me.lblGridStdLatColor, "lblGridStdLatColor")
        Me.lblGridStdLatColor.Name = "lblGridStdLatColor"
        '
        'lblGridStdLonColor
        '
        resources.ApplyResources(Me.lblGridStdLonColor, "lblGridStdLonColor")
        Me.lblGridStdLonColor.Name = "lblGridStdLonColor"
        '
        'lblGridLatColor
        '
        resources.ApplyResources(Me.lblGridLatColor, "lblGridLatColor")
        Me.lblGridLatColor.Name = "lblGridLatColor"
        '
        'lblGridLonColor
        '
        resources.ApplyResources(Me.lblGridLonColor, "lblGridLonColor")
        Me.lblGridLonColor.Name = "lblGridLonColor"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmdGridMetTextBackColor
        '
        resources.ApplyResources(Me.cmdGridMetTextBackColor, "cmdGridMetTextBackColor")
        Me.cmdGridMetTextBackColor.Name = "cmdGridMetTextBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridMetTextBackColor, resources.GetString("cmdGridMetTextBackColor.ToolTip"))
        '
        'cmdGridMetText
        '
        resources.ApplyResources(Me.cmdGridMetText, "cmdGridMetText")
        Me.cmdGridMetText.Name = "cmdGridMetText"
        Me.ToolTip1.SetToolTip(Me.cmdGridMetText, resources.GetString("cmdGridMetText.ToolTip"))
        '
        'cmdGridLonLatTextBackColor
        '
        resources.ApplyResources(Me.cmdGridLonLatTextBackColor, "cmdGridLonLatTextBackColor")
        Me.cmdGridLonLatTextBackColor.Name = "cmdGridLonLatTextBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonLatTextBackColor, resources.GetString("cmdGridLonLatTextBackColor.ToolTip"))
        '
        'cmdGridLonLatText
        '
        resources.ApplyResources(Me.cmdGridLonLatText, "cmdGridLonLatText")
        Me.cmdGridLonLatText.Name = "cmdGridLonLatText"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonLatText, resources.GetString("cmdGridLonLatText.ToolTip"))
        '
        'cmdGridStdLatColor
        '
        resources.ApplyResources(Me.cmdGridStdLatColor, "cmdGridStdLatColor")
        Me.cmdGridStdLatColor.Name = "cmdGridStdLatColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridStdLatColor, resources.GetString("cmdGridStdLatColor.ToolTip"))
        '
        'cmdGridStdLonColor
        '
        resources.ApplyResources(Me.cmdGridStdLonColor, "cmdGridStdLonColor")
        Me.cmdGridStdLonColor.Name = "cmdGridStdLonColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridStdLonColor, resources.GetString("cmdGridStdLonColor.ToolTip"))
        '
        'cmdGridEastColor
        '
        resources.ApplyResources(Me.cmdGridEastColor, "cmdGridEastColor")
        Me.cmdGridEastColor.Name = "cmdGridEastColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridEastColor, resources.GetString("cmdGridEastColor.ToolTip"))
        '
        'cmdGridNorthColor
        '
        resources.ApplyResources(Me.cmdGridNorthColor, "cmdGridNorthColor")
        Me.cmdGridNorthColor.Name = "cmdGridNorthColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridNorthColor, resources.GetString("cmdGridNorthColor.ToolTip"))
        '
        'cmdGridLatColor
        '
        resources.ApplyResources(Me.cmdGridLatColor, "cmdGridLatColor")
        Me.cmdGridLatColor.Name = "cmdGridLatColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLatColor, resources.GetString("cmdGridLatColor.ToolTip"))
        '
        'cmdGridLonColor
        '
        resources.ApplyResources(Me.cmdGridLonColor, "cmdGridLonColor")
        Me.cmdGridLonColor.Name = "cmdGridLonColor"
        Me.ToolTip1.SetToolTip(Me.cmdGridLonColor, resources.GetString("cmdGridLonColor.ToolTip"))
        '
        'tiling
        '
        Me.tiling.BackColor = System.Drawing.SystemColors.Control
        Me.tiling.Controls.Add(Me.Label1)
        Me.tiling.Controls.Add(Me.cboTilImageFormat)
        Me.tiling.Controls.Add(Me.numTilGarminMaxTiles)
        Me.tiling.Controls.Add(Me.Label166)
        Me.tiling.Controls.Add(Me.numTilZoomMax)
        Me.tiling.Controls.Add(Me.Label229)
        Me.tiling.Controls.Add(Me.numTilZoomMin)
        Me.tiling.Controls.Add(Me.Label230)
        Me.tiling.Controls.Add(Me.cboTilScaleJnx)
        Me.tiling.Controls.Add(Me.Label231)
        Me.tiling.Controls.Add(Me.Label232)
        Me.tiling.Controls.Add(Me.cboTilResizeFilter)
        Me.tiling.Controls.Add(Me.numTilJpegQuality)
        Me.tiling.Controls.Add(Me.Label233)
        Me.tiling.Controls.Add(Me.Label234)
        Me.tiling.Controls.Add(Me.numTilDrawOrder)
        Me.tiling.Controls.Add(Me.Label235)
        Me.tiling.Controls.Add(Me.numTilTransparency)
        resources.ApplyResources(Me.tiling, "tiling")
        Me.tiling.Name = "tiling"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboTilImageFormat
        '
        Me.cboTilImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilImageFormat.FormattingEnabled = True
        Me.cboTilImageFormat.Items.AddRange(New Object() {resources.GetString("cboTilImageFormat.Items"), resources.GetString("cboTilImageFormat.Items1"), resources.GetString("cboTilImageFormat.Items2"), resources.GetString("cboTilImageFormat.Items3"), resources.GetString("cboTilImageFormat.Items4")})
        resources.ApplyResources(Me.cboTilImageFormat, "cboTilImageFormat")
        Me.cboTilImageFormat.Name = "cboTilImageFormat"
        '
        'numTilGarminMaxTiles
        '
        Me.numTilGarminMaxTiles.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        resources.ApplyResources(Me.numTilGarminMaxTiles, "numTilGarminMaxTiles")
        Me.numTilGarminMaxTiles.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTilGarminMaxTiles.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numTilGarminMaxTiles.Name = "numTilGarminMaxTiles"
        Me.numTilGarminMaxTiles.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label166
        '
        resources.ApplyResources(Me.Label166, "Label166")
        Me.Label166.Name = "Label166"
        '
        'numTilZoomMax
        '
        Me.numTilZoomMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMax, "numTilZoomMax")
        Me.numTilZoomMax.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMax.Name = "numTilZoomMax"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMax, resources.GetString("numTilZoomMax.ToolTip"))
        '
        'Label229
        '
        resources.ApplyResources(Me.Label229, "Label229")
        Me.Label229.Name = "Label229"
        '
        'numTilZoomMin
        '
        Me.numTilZoomMin.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTilZoomMin, "numTilZoomMin")
        Me.numTilZoomMin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numTilZoomMin.Name = "numTilZoomMin"
        Me.ToolTip1.SetToolTip(Me.numTilZoomMin, resources.GetString("numTilZoomMin.ToolTip"))
        '
        'Label230
        '
        resources.ApplyResources(Me.Label230, "Label230")
        Me.Label230.Name = "Label230"
        '
        'cboTilScaleJnx
        '
        Me.cboTilScaleJnx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilScaleJnx.FormattingEnabled = True
        Me.cboTilScaleJnx.Items.AddRange(New Object() {resources.GetString("cboTilScaleJnx.Items"), resources.GetString("cboTilScaleJnx.Items1"), resources.GetString("cboTilScaleJnx.Items2"), resources.GetString("cboTilScaleJnx.Items3"), resources.GetString("cboTilScaleJnx.Items4"), resources.GetString("cboTilScaleJnx.Items5"), resources.GetString("cboTilScaleJnx.Items6"), resources.GetString("cboTilScaleJnx.Items7"), resources.GetString("cboTilScaleJnx.Items8"), resources.GetString("cboTilScaleJnx.Items9"), resources.GetString("cboTilScaleJnx.Items10"), resources.GetString("cboTilScaleJnx.Items11"), resources.GetString("cboTilScaleJnx.Items12"), resources.GetString("cboTilScaleJnx.Items13"), resources.GetString("cboTilScaleJnx.Items14"), resources.GetString("cboTilScaleJnx.Items15"), resources.GetString("cboTilScaleJnx.Items16"), resources.GetString("cboTilScaleJnx.Items17"), resources.GetString("cboTilScaleJnx.Items18"), resources.GetString("cboTilScaleJnx.Items19"), resources.GetString("cboTilScaleJnx.Items20"), resources.GetString("cboTilScaleJnx.Items21"), resources.GetString("cboTilScaleJnx.Items22"), resources.GetString("cboTilScaleJnx.Items23"), resources.GetString("cboTilScaleJnx.Items24"), resources.GetString("cboTilScaleJnx.Items25"), resources.GetString("cboTilScaleJnx.Items26")})
        resources.ApplyResources(Me.cboTilScaleJnx, "cboTilScaleJnx")
        Me.cboTilScaleJnx.Name = "cboTilScaleJnx"
        '
        'Label231
        '
        resources.ApplyResources(Me.Label231, "Label231")
        Me.Label231.Name = "Label231"
        '
        'Label232
        '
        resources.ApplyResources(Me.Label232, "Label232")
        Me.Label232.Name = "Label232"
        '
        'cboTilResizeFilter
        '
        Me.cboTilResizeFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTilResizeFilter.FormattingEnabled = True
        Me.cboTilResizeFilter.Items.AddRange(New Object() {resources.GetString("cboTilResizeFilter.Items"), resources.GetString("cboTilResizeFilter.Items1"), resources.GetString("cboTilResizeFilter.Items2"), resources.GetString("cboTilResizeFilter.Items3"), resources.GetString("cboTilResizeFilter.Items4"), resources.GetString("cboTilResizeFilter.Items5")})
        resources.ApplyResources(Me.cboTilResizeFilter, "cboTilResizeFilter")
        Me.cboTilResizeFilter.Name = "cboTilResizeFilter"
        Me.ToolTip1.SetToolTip(Me.cboTilResizeFilter, resources.GetString("cboTilResizeFilter.ToolTip"))
        '
        'numTilJpegQuality
        '
        resources.ApplyResources(Me.numTilJpegQuality, "numTilJpegQuality")
        Me.numTilJpegQuality.Name = "numTilJpegQuality"
        Me.ToolTip1.SetToolTip(Me.numTilJpegQuality, resources.GetString("numTilJpegQuality.ToolTip"))
        '
        'Label233
        '
        resources.ApplyResources(Me.Label233, "Label233")
        Me.Label233.Name = "Label233"
        '
        'Label234
        '
        resources.ApplyResources(Me.Label234, "Label234")
        Me.Label234.Name = "Label234"
        '
        'numTilDrawOrder
        '
        resources.ApplyResources(Me.numTilDrawOrder, "numTilDrawOrder")
        Me.numTilDrawOrder.Name = "numTilDrawOrder"
        Me.ToolTip1.SetToolTip(Me.numTilDrawOrder, resources.GetString("numTilDrawOrder.ToolTip"))
        '
        'Label235
        '
        resources.ApplyResources(Me.Label235, "Label235")
        Me.Label235.Name = "Label235"
        '
        'numTilTransparency
        '
        resources.ApplyResources(Me.numTilTransparency, "numTilTransparency")
        Me.numTilTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTilTransparency.Name = "numTilTransparency"
        Me.ToolTip1.SetToolTip(Me.numTilTransparency, resources.GetString("numTilTransparency.ToolTip"))
        '
        'dem
        '
        Me.dem.BackColor = System.Drawing.SystemColors.Control
        Me.dem.Controls.Add(Me.Label295)
        Me.dem.Controls.Add(Me.chkDemdirectoryOthersSubdir)
        Me.dem.Controls.Add(Me.cmdDemOthersCheck)
        Me.dem.Controls.Add(Me.cboDemPriority)
        Me.dem.Controls.Add(Me.Label297)
        Me.dem.Controls.Add(Me.txtDemDirectoryOthers)
        Me.dem.Controls.Add(Me.Label291)
        Me.dem.Controls.Add(Me.cboDemInterpolation)
        Me.dem.Controls.Add(Me.Label177)
        Me.dem.Controls.Add(Me.txtDemDirectorySRTM)
        Me.dem.Controls.Add(Me.Label107)
        Me.dem.Controls.Add(Me.cboDemNaBoundsLineWidth)
        Me.dem.Controls.Add(Me.Label98)
        Me.dem.Controls.Add(Me.cboDemAvBoundsLineWidth)
        Me.dem.Controls.Add(Me.Label97)
        Me.dem.Controls.Add(Me.lblDemNaText)
        Me.dem.Controls.Add(Me.Label94)
        Me.dem.Controls.Add(Me.lblDemNaBoundsLineColor)
        Me.dem.Controls.Add(Me.Label96)
        Me.dem.Controls.Add(Me.Label92)
        Me.dem.Controls.Add(Me.Label91)
        Me.dem.Controls.Add(Me.lblDemAvText)
        Me.dem.Controls.Add(Me.Label84)
        Me.dem.Controls.Add(Me.lblDemAvBoundsLineColor)
        Me.dem.Controls.Add(Me.Label86)
        Me.dem.Controls.Add(Me.cmdDemDirectoryOthers)
        Me.dem.Controls.Add(Me.cmdDemNaBoundsLineColor)
        Me.dem.Controls.Add(Me.cmdDemAvBoundsLineColor)
        Me.dem.Controls.Add(Me.cmdDemDirectorySRTM)
        Me.dem.Controls.Add(Me.cmdDemNaText)
        Me.dem.Controls.Add(Me.cmdDemAvText)
        resources.ApplyResources(Me.dem, "dem")
        Me.dem.Name = "dem"
        '
        'Label295
        '
        resources.ApplyResources(Me.Label295, "Label295")
        Me.Label295.Name = "Label295"
        '
        'chkDemdirectoryOthersSubdir
        '
        resources.ApplyResources(Me.chkDemdirectoryOthersSubdir, "chkDemdirectoryOthersSubdir")
        Me.chkDemdirectoryOthersSubdir.Name = "chkDemdirectoryOthersSubdir"
        '
        'cmdDemOthersCheck
        '
        resources.ApplyResources(Me.cmdDemOthersCheck, "cmdDemOthersCheck")
        Me.cmdDemOthersCheck.Name = "cmdDemOthersCheck"
        '
        'cboDemPriority
        '
        Me.cboDemPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemPriority, "cboDemPriority")
        Me.cboDemPriority.Name = "cboDemPriority"
        Me.cboDemPriority.Sorted = True
        '
        'Label297
        '
        resources.ApplyResources(Me.Label297, "Label297")
        Me.Label297.Name = "Label297"
        '
        'txtDemDirectoryOthers
        '
        resources.ApplyResources(Me.txtDemDirectoryOthers, "txtDemDirectoryOthers")
        Me.txtDemDirectoryOthers.Name = "txtDemDirectoryOthers"
        '
        'Label291
        '
        resources.ApplyResources(Me.Label291, "Label291")
        Me.Label291.Name = "Label291"
        '
        'cboDemInterpolation
        '
        Me.cboDemInterpolation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemInterpolation, "cboDemInterpolation")
        Me.cboDemInterpolation.Name = "cboDemInterpolation"
        Me.cboDemInterpolation.Sorted = True
        '
        'Label177
        '
        resources.ApplyResources(Me.Label177, "Label177")
        Me.Label177.Name = "Label177"
        '
        'txtDemDirectorySRTM
        '
        resources.ApplyResources(Me.txtDemDirectorySRTM, "txtDemDirectorySRTM")
        Me.txtDemDirectorySRTM.Name = "txtDemDirectorySRTM"
        '
        'Label107
        '
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        '
        'cboDemNaBoundsLineWidth
        '
        Me.cboDemNaBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemNaBoundsLineWidth, "cboDemNaBoundsLineWidth")
        Me.cboDemNaBoundsLineWidth.Name = "cboDemNaBoundsLineWidth"
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'cboDemAvBoundsLineWidth
        '
        Me.cboDemAvBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDemAvBoundsLineWidth, "cboDemAvBoundsLineWidth")
        Me.cboDemAvBoundsLineWidth.Name = "cboDemAvBoundsLineWidth"
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.Name = "Label97"
        '
        'lblDemNaText
        '
        resources.ApplyResources(Me.lblDemNaText, "lblDemNaText")
        Me.lblDemNaText.Name = "lblDemNaText"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        '
        'lblDemNaBoundsLineColor
        '
        resources.ApplyResources(Me.lblDemNaBoundsLineColor, "lblDemNaBoundsLineColor")
        Me.lblDemNaBoundsLineColor.Name = "lblDemNaBoundsLineColor"
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'lblDemAvText
        '
        resources.ApplyResources(Me.lblDemAvText, "lblDemAvText")
        Me.lblDemAvText.Name = "lblDemAvText"
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'lblDemAvBoundsLineColor
        '
        resources.ApplyResources(Me.lblDemAvBoundsLineColor, "lblDemAvBoundsLineColor")
        Me.lblDemAvBoundsLineColor.Name = "lblDemAvBoundsLineColor"
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'cmdDemDirectoryOthers
        '
        Me.cmdDemDirectoryOthers.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdDemDirectoryOthers, "cmdDemDirectoryOthers")
        Me.cmdDemDirectoryOthers.Name = "cmdDemDirectoryOthers"
        '
        'cmdDemNaBoundsLineColor
        '
        resources.ApplyResources(Me.cmdDemNaBoundsLineColor, "cmdDemNaBoundsLineColor")
        Me.cmdDemNaBoundsLineColor.Name = "cmdDemNaBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDemNaBoundsLineColor, resources.GetString("cmdDemNaBoundsLineColor.ToolTip"))
        '
        'cmdDemAvBoundsLineColor
        '
        resources.ApplyResources(Me.cmdDemAvBoundsLineColor, "cmdDemAvBoundsLineColor")
        Me.cmdDemAvBoundsLineColor.Name = "cmdDemAvBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdDemAvBoundsLineColor, resources.GetString("cmdDemAvBoundsLineColor.ToolTip"))
        '
        'cmdDemDirectorySRTM
        '
        Me.cmdDemDirectorySRTM.BackgroundImage = Global.My.Resources.imgVarie.combo
        resources.ApplyResources(Me.cmdDemDirectorySRTM, "cmdDemDirectorySRTM")
        Me.cmdDemDirectorySRTM.Name = "cmdDemDirectorySRTM"
        '
        'cmdDemNaText
        '
        resources.ApplyResources(Me.cmdDemNaText, "cmdDemNaText")
        Me.cmdDemNaText.Name = "cmdDemNaText"
        Me.ToolTip1.SetToolTip(Me.cmdDemNaText, resources.GetString("cmdDemNaText.ToolTip"))
        '
        'cmdDemAvText
        '
        resources.ApplyResources(Me.cmdDemAvText, "cmdDemAvText")
        Me.cmdDemAvText.Name = "cmdDemAvText"
        Me.ToolTip1.SetToolTip(Me.cmdDemAvText, resources.GetString("cmdDemAvText.ToolTip"))
        '
        'gpx
        '
        Me.gpx.BackColor = System.Drawing.SystemColors.Control
        Me.gpx.Controls.Add(Me.Label310)
        Me.gpx.Controls.Add(Me.cboGpxBoundsLineWidth)
        Me.gpx.Controls.Add(Me.Label312)
        Me.gpx.Controls.Add(Me.lblGpxText)
        Me.gpx.Controls.Add(Me.Label314)
        Me.gpx.Controls.Add(Me.lblGpxBoundsLineColor)
        Me.gpx.Controls.Add(Me.Label316)
        Me.gpx.Controls.Add(Me.cmdGpxBoundsLineColor)
        Me.gpx.Controls.Add(Me.cmdGpxText)
        Me.gpx.Controls.Add(Me.lisIndexGpx)
        Me.gpx.Controls.Add(Me.Label203)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories3)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories2)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories1)
        Me.gpx.Controls.Add(Me.chkGpxIncludeSubDirectories0)
        Me.gpx.Controls.Add(Me.txtGpxDir3)
        Me.gpx.Controls.Add(Me.Label210)
        Me.gpx.Controls.Add(Me.txtGpxDir2)
        Me.gpx.Controls.Add(Me.Label216)
        Me.gpx.Controls.Add(Me.txtGpxDir1)
        Me.gpx.Controls.Add(Me.Label238)
        Me.gpx.Controls.Add(Me.txtGpxDir0)
        Me.gpx.Controls.Add(Me.Label242)
        Me.gpx.Controls.Add(Me.Label127)
        Me.gpx.Controls.Add(Me.cboActionGpx)
        Me.gpx.Controls.Add(Me.Label38)
        Me.gpx.Controls.Add(Me.cmdGpxDir3)
        Me.gpx.Controls.Add(Me.cmdGpxDir2)
        Me.gpx.Controls.Add(Me.cmdGpxDir1)
        Me.gpx.Controls.Add(Me.cmdGpxDir0)
        resources.ApplyResources(Me.gpx, "gpx")
        Me.gpx.Name = "gpx"
        '
        'Label310
        '
        resources.ApplyResources(Me.Label310, "Label310")
        Me.Label310.Name = "Label310"
        '
        'cboGpxBoundsLineWidth
        '
        Me.cboGpxBoundsLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGpxBoundsLineWidth, "cboGpxBoundsLineWidth")
        Me.cboGpxBoundsLineWidth.Name = "cboGpxBoundsLineWidth"
        '
        'Label312
        '
        resources.ApplyResources(Me.Label312, "Label312")
        Me.Label312.Name = "Label312"
        '
        'lblGpxText
        '
        resources.ApplyResources(Me.lblGpxText, "lblGpxText")
        Me.lblGpxText.Name = "lblGpxText"
        '
        'Label314
        '
        resources.ApplyResources(Me.Label314, "Label314")
        Me.Label314.Name = "Label314"
        '
        'lblGpxBoundsLineColor
        '
        resources.ApplyResources(Me.lblGpxBoundsLineColor, "lblGpxBoundsLineColor")
        Me.lblGpxBoundsLineColor.Name = "lblGpxBoundsLineColor"
        '
        'Label316
        '
        resources.ApplyResources(Me.Label316, "Label316")
        Me.Label316.Name = "Label316"
        '
        'cmdGpxBoundsLineColor
        '
        resources.ApplyResources(Me.cmdGpxBoundsLineColor, "cmdGpxBoundsLineColor")
        Me.cmdGpxBoundsLineColor.Name = "cmdGpxBoundsLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdGpxBoundsLineColor, resources.GetString("cmdGpxBoundsLineColor.ToolTip"))
        '
        'cmdGpxText
        '
        resources.ApplyResources(Me.cmdGpxText, "cmdGpxText")
        Me.cmdGpxText.Name = "cmdGpxText"
        Me.ToolTip1.SetToolTip(Me.cmdGpxText, resources.GetString("cmdGpxText.ToolTip"))
        '
        'lisIndexGpx
        '
        Me.lisIndexGpx.FormattingEnabled = True
        resources.ApplyResources(Me.lisIndexGpx, "lisIndexGpx")
        Me.lisIndexGpx.Name = "lisIndexGpx"
        '
        'Label203
        '
        resources.ApplyResources(Me.Label203, "Label203")
        Me.Label203.Name = "Label203"
        '
        'chkGpxIncludeSubDirectories3
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories3, "chkGpxIncludeSubDirectories3")
        Me.chkGpxIncludeSubDirectories3.Name = "chkGpxIncludeSubDirectories3"
        '
        'chkGpxIncludeSubDirectories2
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories2, "chkGpxIncludeSubDirectories2")
        Me.chkGpxIncludeSubDirectories2.Name = "chkGpxIncludeSubDirectories2"
        '
        'chkGpxIncludeSubDirectories1
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories1, "chkGpxIncludeSubDirectories1")
        Me.chkGpxIncludeSubDirectories1.Name = "chkGpxIncludeSubDirectories1"
        '
        'chkGpxIncludeSubDirectories0
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories0, "chkGpxIncludeSubDirectories0")
        Me.chkGpxIncludeSubDirectories0.Name = "chkGpxIncludeSubDirectories0"
        '
        'txtGpxDir3
        '
        resources.ApplyResources(Me.txtGpxDir3, "txtGpxDir3")
        Me.txtGpxDir3.Name = "txtGpxDir3"
        '
        'Label210
        '
        resources.ApplyResources(Me.Label210, "Label210")
        Me.Label210.Name = "Label210"
        '
        'txtGpxDir2
        '
        resources.ApplyResources(Me.txtGpxDir2, "txtGpxDir2")
        Me.txtGpxDir2.Name = "txtGpxDir2"
        '
        'Label216
        '
        resources.ApplyResources(Me.Label216, "Label216")
        Me.Label216.Name = "Label216"
        '
        'txtGpxDir1
        '
        resources.ApplyResources(Me.txtGpxDir1, "txtGpxDir1")
        Me.txtGpxDir1.Name = "txtGpxDir1"
        '
        'Label238
        '
        resources.ApplyResources(Me.Label238, "Label238")
        Me.Label238.Name = "Label238"
        '
        'txtGpxDir0
        '
        resources.ApplyResources(Me.txtGpxDir0, "txtGpxDir0")
        Me.txtGpxDir0.Name = "txtGpxDir0"
        '
        'Label242
        '
        resources.ApplyResources(Me.Label242, "Label242")
        Me.Label242.Name = "Label242"
        '
        'Label127
        '
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        '
        'cboActionGpx
        '
        Me.cboActionGpx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboActionGpx, "cboActionGpx")
        Me.cboActionGpx.Name = "cboActionGpx"
        Me.cboActionGpx.Sorted = True
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'cmdGpxDir3
        '
        resources.ApplyResources(Me.cmdGpxDir3, "cmdGpxDir3")
        Me.cmdGpxDir3.Name = "cmdGpxDir3"
        '
        'cmdGpxDir2
        '
        resources.ApplyResources(Me.cmdGpxDir2, "cmdGpxDir2")
        Me.cmdGpxDir2.Name = "cmdGpxDir2"
        '
        'cmdGpxDir1
        '
        resources.ApplyResources(Me.cmdGpxDir1, "cmdGpxDir1")
        Me.cmdGpxDir1.Name = "cmdGpxDir1"
        '
        'cmdGpxDir0
        '
        resources.ApplyResources(Me.cmdGpxDir0, "cmdGpxDir0")
        Me.cmdGpxDir0.Name = "cmdGpxDir0"
        '
        'waypoints
        '
        Me.waypoints.BackColor = System.Drawing.SystemColors.Control
        Me.waypoints.Controls.Add(Me.chkWaypointShowCluster)
        Me.waypoints.Controls.Add(Me.Label243)
        Me.waypoints.Controls.Add(Me.lblWaypointProxCircleWidthUM)
        Me.waypoints.Controls.Add(Me.numSoundDistance)
        Me.waypoints.Controls.Add(Me.Label239)
        Me.waypoints.Controls.Add(Me.numWaypointProxCircleFillOpacity)
        Me.waypoints.Controls.Add(Me.Label240)
        Me.waypoints.Controls.Add(Me.numWaypointProxCircleWidth)
        Me.waypoints.Controls.Add(Me.Label241)
        Me.waypoints.Controls.Add(Me.lblWaypointProxCircleColor)
        Me.waypoints.Controls.Add(Me.numWaypointNameMaxLen)
        Me.waypoints.Controls.Add(Me.lblSoundDistanceUM)
        Me.waypoints.Controls.Add(Me.Label85)
        Me.waypoints.Controls.Add(Me.Label72)
        Me.waypoints.Controls.Add(Me.Label66)
        Me.waypoints.Controls.Add(Me.txtWaypointPosBitmap)
        Me.waypoints.Controls.Add(Me.Label12)
        Me.waypoints.Controls.Add(Me.lblWaypointText)
        Me.waypoints.Controls.Add(Me.Label13)
        Me.waypoints.Controls.Add(Me.cmdWaypointProxCircleColor)
        Me.waypoints.Controls.Add(Me.cmdWaypointText)
        Me.waypoints.Controls.Add(Me.cmdWaypointPosBitmap)
        Me.waypoints.Controls.Add(Me.picWaypointPosBitmap)
        resources.ApplyResources(Me.waypoints, "waypoints")
        Me.waypoints.Name = "waypoints"
        '
        'chkWaypointShowCluster
        '
        resources.ApplyResources(Me.chkWaypointShowCluster, "chkWaypointShowCluster")
        Me.chkWaypointShowCluster.Name = "chkWaypointShowCluster"
        '
        'Label243
        '
        resources.ApplyResources(Me.Label243, "Label243")
        Me.Label243.Name = "Label243"
        '
        'lblWaypointProxCircleWidthUM
        '
        resources.ApplyResources(Me.lblWaypointProxCircleWidthUM, "lblWaypointProxCircleWidthUM")
        Me.lblWaypointProxCircleWidthUM.Name = "lblWaypointProxCircleWidthUM"
        '
        'numSoundDistance
        '
        Me.numSoundDistance.DecimalPlaces = 1
        Me.numSoundDistance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numSoundDistance, "numSoundDistance")
        Me.numSoundDistance.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numSoundDistance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSoundDistance.Name = "numSoundDistance"
        Me.numSoundDistance.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label239
        '
        resources.ApplyResources(Me.Label239, "Label239")
        Me.Label239.Name = "Label239"
        '
        'numWaypointProxCircleFillOpacity
        '
        Me.numWaypointProxCircleFillOpacity.DecimalPlaces = 2
        Me.numWaypointProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numWaypointProxCircleFillOpacity, "numWaypointProxCircleFillOpacity")
        Me.numWaypointProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWaypointProxCircleFillOpacity.Name = "numWaypointProxCircleFillOpacity"
        Me.numWaypointProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label240
        '
        resources.ApplyResources(Me.Label240, "Label240")
        Me.Label240.Name = "Label240"
        '
        'numWaypointProxCircleWidth
        '
        Me.numWaypointProxCircleWidth.DecimalPlaces = 1
        Me.numWaypointProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numWaypointProxCircleWidth, "numWaypointProxCircleWidth")
        Me.numWaypointProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numWaypointProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWaypointProxCircleWidth.Name = "numWaypointProxCircleWidth"
        Me.numWaypointProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label241
        '
        resources.ApplyResources(Me.Label241, "Label241")
        Me.Label241.Name = "Label241"
        '
        'lblWaypointProxCircleColor
        '
        resources.ApplyResources(Me.lblWaypointProxCircleColor, "lblWaypointProxCircleColor")
        Me.lblWaypointProxCircleColor.Name = "lblWaypointProxCircleColor"
        '
        'numWaypointNameMaxLen
        '
        resources.ApplyResources(Me.numWaypointNameMaxLen, "numWaypointNameMaxLen")
        Me.numWaypointNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numWaypointNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numWaypointNameMaxLen.Name = "numWaypointNameMaxLen"
        Me.numWaypointNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblSoundDistanceUM
        '
        resources.ApplyResources(Me.lblSoundDistanceUM, "lblSoundDistanceUM")
        Me.lblSoundDistanceUM.Name = "lblSoundDistanceUM"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'txtWaypointPosBitmap
        '
        resources.ApplyResources(Me.txtWaypointPosBitmap, "txtWaypointPosBitmap")
        Me.txtWaypointPosBitmap.Name = "txtWaypointPosBitmap"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblWaypointText
        '
        resources.ApplyResources(Me.lblWaypointText, "lblWaypointText")
        Me.lblWaypointText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblWaypointText.Name = "lblWaypointText"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cmdWaypointProxCircleColor
        '
        resources.ApplyResources(Me.cmdWaypointProxCircleColor, "cmdWaypointProxCircleColor")
        Me.cmdWaypointProxCircleColor.Name = "cmdWaypointProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdWaypointProxCircleColor, resources.GetString("cmdWaypointProxCircleColor.ToolTip"))
        '
        'cmdWaypointText
        '
        resources.ApplyResources(Me.cmdWaypointText, "cmdWaypointText")
        Me.cmdWaypointText.Name = "cmdWaypointText"
        Me.ToolTip1.SetToolTip(Me.cmdWaypointText, resources.GetString("cmdWaypointText.ToolTip"))
        '
        'cmdWaypointPosBitmap
        '
        resources.ApplyResources(Me.cmdWaypointPosBitmap, "cmdWaypointPosBitmap")
        Me.cmdWaypointPosBitmap.Name = "cmdWaypointPosBitmap"
        '
        'picWaypointPosBitmap
        '
        resources.ApplyResources(Me.picWaypointPosBitmap, "picWaypointPosBitmap")
        Me.picWaypointPosBitmap.Name = "picWaypointPosBitmap"
        Me.picWaypointPosBitmap.TabStop = False
        '
        'routes
        '
        Me.routes.BackColor = System.Drawing.SystemColors.Control
        Me.routes.Controls.Add(Me.cboRouteLinePattern)
        Me.routes.Controls.Add(Me.Label264)
        Me.routes.Controls.Add(Me.lblRouteProxCircleWidthUM)
        Me.routes.Controls.Add(Me.Label245)
        Me.routes.Controls.Add(Me.numRouteProxCircleFillOpacity)
        Me.routes.Controls.Add(Me.Label246)
        Me.routes.Controls.Add(Me.numRouteProxCircleWidth)
        Me.routes.Controls.Add(Me.Label247)
        Me.routes.Controls.Add(Me.lblRouteProxCircleColor)
        Me.routes.Controls.Add(Me.Label249)
        Me.routes.Controls.Add(Me.numRouteNameMaxLen)
        Me.routes.Controls.Add(Me.txtRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.Label168)
        Me.routes.Controls.Add(Me.Label73)
        Me.routes.Controls.Add(Me.Label74)
        Me.routes.Controls.Add(Me.cboRouteLineWidth)
        Me.routes.Controls.Add(Me.Label57)
        Me.routes.Controls.Add(Me.lblRouteLineColor)
        Me.routes.Controls.Add(Me.lblRouteText)
        Me.routes.Controls.Add(Me.Label21)
        Me.routes.Controls.Add(Me.Label16)
        Me.routes.Controls.Add(Me.cmdRouteProxCircleColor)
        Me.routes.Controls.Add(Me.cmdRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.picRouteWaypointPosBitmap)
        Me.routes.Controls.Add(Me.cmdRouteLineColor)
        Me.routes.Controls.Add(Me.cmdRouteText)
        resources.ApplyResources(Me.routes, "routes")
        Me.routes.Name = "routes"
        '
        'cboRouteLinePattern
        '
        Me.cboRouteLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRouteLinePattern, "cboRouteLinePattern")
        Me.cboRouteLinePattern.Items.AddRange(New Object() {resources.GetString("cboRouteLinePattern.Items"), resources.GetString("cboRouteLinePattern.Items1"), resources.GetString("cboRouteLinePattern.Items2"), resources.GetString("cboRouteLinePattern.Items3"), resources.GetString("cboRouteLinePattern.Items4"), resources.GetString("cboRouteLinePattern.Items5")})
        Me.cboRouteLinePattern.Name = "cboRouteLinePattern"
        Me.cboRouteLinePattern.Sorted = True
        '
        'Label264
        '
        resources.ApplyResources(Me.Label264, "Label264")
        Me.Label264.Name = "Label264"
        '
        'lblRouteProxCircleWidthUM
        '
        resources.ApplyResources(Me.lblRouteProxCircleWidthUM, "lblRouteProxCircleWidthUM")
        Me.lblRouteProxCircleWidthUM.Name = "lblRouteProxCircleWidthUM"
        '
        'Label245
        '
        resources.ApplyResources(Me.Label245, "Label245")
        Me.Label245.Name = "Label245"
        '
        'numRouteProxCircleFillOpacity
        '
        Me.numRouteProxCircleFillOpacity.DecimalPlaces = 2
        Me.numRouteProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numRouteProxCircleFillOpacity, "numRouteProxCircleFillOpacity")
        Me.numRouteProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRouteProxCircleFillOpacity.Name = "numRouteProxCircleFillOpacity"
        Me.numRouteProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label246
        '
        resources.ApplyResources(Me.Label246, "Label246")
        Me.Label246.Name = "Label246"
        '
        'numRouteProxCircleWidth
        '
        Me.numRouteProxCircleWidth.DecimalPlaces = 1
        Me.numRouteProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numRouteProxCircleWidth, "numRouteProxCircleWidth")
        Me.numRouteProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numRouteProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRouteProxCircleWidth.Name = "numRouteProxCircleWidth"
        Me.numRouteProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label247
        '
        resources.ApplyResources(Me.Label247, "Label247")
        Me.Label247.Name = "Label247"
        '
        'lblRouteProxCircleColor
        '
        resources.ApplyResources(Me.lblRouteProxCircleColor, "lblRouteProxCircleColor")
        Me.lblRouteProxCircleColor.Name = "lblRouteProxCircleColor"
        '
        'Label249
        '
        resources.ApplyResources(Me.Label249, "Label249")
        Me.Label249.Name = "Label249"
        '
        'numRouteNameMaxLen
        '
        resources.ApplyResources(Me.numRouteNameMaxLen, "numRouteNameMaxLen")
        Me.numRouteNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numRouteNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numRouteNameMaxLen.Name = "numRouteNameMaxLen"
        Me.numRouteNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'txtRouteWaypointPosBitmap
        '
        resources.ApplyResources(Me.txtRouteWaypointPosBitmap, "txtRouteWaypointPosBitmap")
        Me.txtRouteWaypointPosBitmap.Name = "txtRouteWaypointPosBitmap"
        '
        'Label168
        '
        resources.ApplyResources(Me.Label168, "Label168")
        Me.Label168.Name = "Label168"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'cboRouteLineWidth
        '
        Me.cboRouteLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRouteLineWidth, "cboRouteLineWidth")
        Me.cboRouteLineWidth.Name = "cboRouteLineWidth"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'lblRouteLineColor
        '
        resources.ApplyResources(Me.lblRouteLineColor, "lblRouteLineColor")
        Me.lblRouteLineColor.Name = "lblRouteLineColor"
        '
        'lblRouteText
        '
        resources.ApplyResources(Me.lblRouteText, "lblRouteText")
        Me.lblRouteText.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblRouteText.Name = "lblRouteText"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cmdRouteProxCircleColor
        '
        resources.ApplyResources(Me.cmdRouteProxCircleColor, "cmdRouteProxCircleColor")
        Me.cmdRouteProxCircleColor.Name = "cmdRouteProxCircleColor"
        Me.ToolTip1.SetToolTip(Me.cmdRouteProxCircleColor, resources.GetString("cmdRouteProxCircleColor.ToolTip"))
        '
        'cmdRouteWaypointPosBitmap
        '
        resources.ApplyResources(Me.cmdRouteWaypointPosBitmap, "cmdRouteWaypointPosBitmap")
        Me.cmdRouteWaypointPosBitmap.Name = "cmdRouteWaypointPosBitmap"
        '
        'picRouteWaypointPosBitmap
        '
        resources.ApplyResources(Me.picRouteWaypointPosBitmap, "picRouteWaypointPosBitmap")
        Me.picRouteWaypointPosBitmap.Name = "picRouteWaypointPosBitmap"
        Me.picRouteWaypointPosBitmap.TabStop = False
        '
        'cmdRouteLineColor
        '
        resources.ApplyResources(Me.cmdRouteLineColor, "cmdRouteLineColor")
        Me.cmdRouteLineColor.Name = "cmdRouteLineColor"
        Me.ToolTip1.SetToolTip(Me.cmdRouteLineColor, resources.GetString("cmdRouteLineColor.ToolTip"))
        '
        'cmdRouteText
        '
        resources.ApplyResources(Me.cmdRouteText, "cmdRouteText")
        Me.cmdRouteText.Name = "cmdRouteText"
        Me.ToolTip1.SetToolTip(Me.cmdRouteText, resources.GetString("cmdRouteText.ToolTip"))
        '
        'tracks
        '
        Me.tracks.BackColor = System.Drawing.SystemColors.Control
        Me.tracks.Controls.Add(Me.Label306)
        Me.tracks.Controls.Add(Me.lblTrackPointsSpacingUM)
        Me.tracks.Controls.Add(Me.numTrackPointsSpacing)
        Me.tracks.Controls.Add(Me.Label299)
        Me.tracks.Controls.Add(Me.cboTrackColoringAccordingTo)
        Me.tracks.Controls.Add(Me.Label44)
        Me.tracks.Controls.Add(Me.numTrackSimplifyTolerance)
        Me.tracks.Controls.Add(Me.Label289)
        Me.tracks.Controls.Add(Me.Label286)
        Me.tracks.Controls.Add(Me.lblTrackClusterRadiusUM)
        Me.tracks.Controls.Add(Me.numTrackClusterRadius)
        Me.tracks.Controls.Add(Me.numTrackClusterPoints)
        Me.tracks.Controls.Add(Me.cboTrackLinePattern)
        Me.tracks.Controls.Add(Me.Label263)
        Me.tracks.Controls.Add(Me.Label227)
        Me.tracks.Controls.Add(Me.numTrackSlopeSolidColor)
        Me.tracks.Controls.Add(Me.Label225)
        Me.tracks.Controls.Add(Me.cboTrackSmoothingPoints)
        Me.tracks.Controls.Add(Me.lblFreeHandUM)
        Me.tracks.Controls.Add(Me.lblTrackBandWidthUM)
        Me.tracks.Controls.Add(Me.lblTrackProxCircleWidthUM)
        Me.tracks.Controls.Add(Me.Label223)
        Me.tracks.Controls.Add(Me.numFreeHand)
        Me.tracks.Controls.Add(Me.Label217)
        Me.tracks.Controls.Add(Me.Label211)
        Me.tracks.Controls.Add(Me.numTrackProxCircleFillOpacity)
        Me.tracks.Controls.Add(Me.Label212)
        Me.tracks.Controls.Add(Me.numTrackProxCircleWidth)
        Me.tracks.Controls.Add(Me.Label213)
        Me.tracks.Controls.Add(Me.lblTrackProxCircleColor)
        Me.tracks.Controls.Add(Me.Label215)
        Me.tracks.Controls.Add(Me.numTrackSimplifyMaxPoints)
        Me.tracks.Controls.Add(Me.numTrackNameMaxLen)
        Me.tracks.Controls.Add(Me.Label199)
        Me.tracks.Controls.Add(Me.numTrackBandFillOpacity)
        Me.tracks.Controls.Add(Me.Label200)
        Me.tracks.Controls.Add(Me.numTrackBandWidth)
        Me.tracks.Controls.Add(Me.Label182)
        Me.tracks.Controls.Add(Me.lblTrackBandColor)
        Me.tracks.Controls.Add(Me.Label181)
        Me.tracks.Controls.Add(Me.cboTrackBearingWidth)
        Me.tracks.Controls.Add(Me.Label178)
        Me.tracks.Controls.Add(Me.lblTrackBearingColor)
        Me.tracks.Controls.Add(Me.Label180)
        Me.tracks.Controls.Add(Me.Label106)
        Me.tracks.Controls.Add(Me.Label75)
        Me.tracks.Controls.Add(Me.Label76)
        Me.tracks.Controls.Add(Me.txtTrackEndPosBitmap)
        Me.tracks.Controls.Add(Me.Label46)
        Me.tracks.Controls.Add(Me.cboTrackLineWidth)
        Me.tracks.Controls.Add(Me.Label58)
        Me.tracks.Controls.Add(Me.lblTrackLineColor)
        Me.tracks.Controls.Add(Me.lblTrackText)
        Me.tracks.Controls.Add(Me.Label24)
        Me.tracks.Controls.Add(Me.Label17)
        Me.tracks.Controls.Add(Me.cmdTrackProxCircleColor)
        Me.tracks.Controls.Add(Me.cmdTrackBandColor)
        Me.tracks.Controls.Add(Me.cmdTrackBearingColor)
        Me.tracks.Controls.Add(Me.cmdTrackText)
        Me.tracks.Controls.Add(Me.cmdTrackLineColor)
        Me.tracks.Controls.Add(Me.cmdTrackEndPosBitmap)
        Me.tracks.Controls.Add(Me.picTrackEndPosBitmap)
        resources.ApplyResources(Me.tracks, "tracks")
        Me.tracks.Name = "tracks"
        '
        'Label306
        '
        resources.ApplyResources(Me.Label306, "Label306")
        Me.Label306.Name = "Label306"
        '
        'lblTrackPointsSpacingUM
        '
        resources.ApplyResources(Me.lblTrackPointsSpacingUM, "lblTrackPointsSpacingUM")
        Me.lblTrackPointsSpacingUM.Name = "lblTrackPointsSpacingUM"
        '
        'numTrackPointsSpacing
        '
        resources.ApplyResources(Me.numTrackPointsSpacing, "numTrackPointsSpacing")
        Me.numTrackPointsSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTrackPointsSpacing.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numTrackPointsSpacing.Name = "numTrackPointsSpacing"
        Me.numTrackPointsSpacing.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label299
        '
        resources.ApplyResources(Me.Label299, "Label299")
        Me.Label299.Name = "Label299"
        '
        'cboTrackColoringAccordingTo
        '
        Me.cboTrackColoringAccordingTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackColoringAccordingTo, "cboTrackColoringAccordingTo")
        Me.cboTrackColoringAccordingTo.Name = "cboTrackColoringAccordingTo"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'numTrackSimplifyTolerance
        '
        Me.numTrackSimplifyTolerance.DecimalPlaces = 4
        Me.numTrackSimplifyTolerance.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.numTrackSimplifyTolerance, "numTrackSimplifyTolerance")
        Me.numTrackSimplifyTolerance.Maximum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numTrackSimplifyTolerance.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.numTrackSimplifyTolerance.Name = "numTrackSimplifyTolerance"
        Me.numTrackSimplifyTolerance.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Label289
        '
        resources.ApplyResources(Me.Label289, "Label289")
        Me.Label289.Name = "Label289"
        '
        'Label286
        '
        resources.ApplyResources(Me.Label286, "Label286")
        Me.Label286.Name = "Label286"
        '
        'lblTrackClusterRadiusUM
        '
        resources.ApplyResources(Me.lblTrackClusterRadiusUM, "lblTrackClusterRadiusUM")
        Me.lblTrackClusterRadiusUM.Name = "lblTrackClusterRadiusUM"
        '
        'numTrackClusterRadius
        '
        resources.ApplyResources(Me.numTrackClusterRadius, "numTrackClusterRadius")
        Me.numTrackClusterRadius.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numTrackClusterRadius.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackClusterRadius.Name = "numTrackClusterRadius"
        Me.numTrackClusterRadius.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numTrackClusterPoints
        '
        resources.ApplyResources(Me.numTrackClusterPoints, "numTrackClusterPoints")
        Me.numTrackClusterPoints.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackClusterPoints.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numTrackClusterPoints.Name = "numTrackClusterPoints"
        Me.numTrackClusterPoints.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'cboTrackLinePattern
        '
        Me.cboTrackLinePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackLinePattern, "cboTrackLinePattern")
        Me.cboTrackLinePattern.Items.AddRange(New Object() {resources.GetString("cboTrackLinePattern.Items"), resources.GetString("cboTrackLinePattern.Items1"), resources.GetString("cboTrackLinePattern.Items2"), resources.GetString("cboTrackLinePattern.Items3"), resources.GetString("cboTrackLinePattern.Items4"), resources.GetString("cboTrackLinePattern.Items5")})
        Me.cboTrackLinePattern.Name = "cboTrackLinePattern"
        Me.cboTrackLinePattern.Sorted = True
        '
        'Label263
        '
        resources.ApplyResources(Me.Label263, "Label263")
        Me.Label263.Name = "Label263"
        '
        'Label227
        '
        resources.ApplyResources(Me.Label227, "Label227")
        Me.Label227.Name = "Label227"
        '
        'numTrackSlopeSolidColor
        '
        Me.numTrackSlopeSolidColor.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.numTrackSlopeSolidColor, "numTrackSlopeSolidColor")
        Me.numTrackSlopeSolidColor.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numTrackSlopeSolidColor.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numTrackSlopeSolidColor.Name = "numTrackSlopeSolidColor"
        Me.numTrackSlopeSolidColor.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label225
        '
        resources.ApplyResources(Me.Label225, "Label225")
        Me.Label225.Name = "Label225"
        '
        'cboTrackSmoothingPoints
        '
        Me.cboTrackSmoothingPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackSmoothingPoints, "cboTrackSmoothingPoints")
        Me.cboTrackSmoothingPoints.Name = "cboTrackSmoothingPoints"
        '
        'lblFreeHandUM
        '
        resources.ApplyResources(Me.lblFreeHandUM, "lblFreeHandUM")
        Me.lblFreeHandUM.Name = "lblFreeHandUM"
        '
        'lblTrackBandWidthUM
        '
        resources.ApplyResources(Me.lblTrackBandWidthUM, "lblTrackBandWidthUM")
        Me.lblTrackBandWidthUM.Name = "lblTrackBandWidthUM"
        '
        'lblTrackProxCircleWidthUM
        '
        resources.ApplyResources(Me.lblTrackProxCircleWidthUM, "lblTrackProxCircleWidthUM")
        Me.lblTrackProxCircleWidthUM.Name = "lblTrackProxCircleWidthUM"
        '
        'Label223
        '
        resources.ApplyResources(Me.Label223, "Label223")
        Me.Label223.Name = "Label223"
        '
        'numFreeHand
        '
        Me.numFreeHand.DecimalPlaces = 1
        Me.numFreeHand.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.numFreeHand, "numFreeHand")
        Me.numFreeHand.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numFreeHand.Name = "numFreeHand"
        Me.numFreeHand.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label217
        '
        resources.ApplyResources(Me.Label217, "Label217")
        Me.Label217.Name = "Label217"
        '
        'Label211
        '
        resources.ApplyResources(Me.Label211, "Label211")
        Me.Label211.Name = "Label211"
        '
        'numTrackProxCircleFillOpacity
        '
        Me.numTrackProxCircleFillOpacity.DecimalPlaces = 2
        Me.numTrackProxCircleFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numTrackProxCircleFillOpacity, "numTrackProxCircleFillOpacity")
        Me.numTrackProxCircleFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackProxCircleFillOpacity.Name = "numTrackProxCircleFillOpacity"
        Me.numTrackProxCircleFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label212
        '
        resources.ApplyResources(Me.Label212, "Label212")
        Me.Label212.Name = "Label212"
        '
        'numTrackProxCircleWidth
        '
        Me.numTrackProxCircleWidth.DecimalPlaces = 1
        Me.numTrackProxCircleWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackProxCircleWidth, "numTrackProxCircleWidth")
        Me.numTrackProxCircleWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numTrackProxCircleWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackProxCircleWidth.Name = "numTrackProxCircleWidth"
        Me.numTrackProxCircleWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label213
        '
        resources.ApplyResources(Me.Label213, "Label213")
        Me.Label213.Name = "Label213"
        '
        'lblTrackProxCircleColor
        '
        resources.ApplyResources(Me.lblTrackProxCircleColor, "lblTrackProxCircleColor")
        Me.lblTrackProxCircleColor.Name = "lblTrackProxCircleColor"
        '
        'Label215
        '
        resources.ApplyResources(Me.Label215, "Label215")
        Me.Label215.Name = "Label215"
        '
        'numTrackSimplifyMaxPoints
        '
        Me.numTrackSimplifyMaxPoints.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackSimplifyMaxPoints, "numTrackSimplifyMaxPoints")
        Me.numTrackSimplifyMaxPoints.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Name = "numTrackSimplifyMaxPoints"
        Me.numTrackSimplifyMaxPoints.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'numTrackNameMaxLen
        '
        resources.ApplyResources(Me.numTrackNameMaxLen, "numTrackNameMaxLen")
        Me.numTrackNameMaxLen.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numTrackNameMaxLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numTrackNameMaxLen.Name = "numTrackNameMaxLen"
        Me.numTrackNameMaxLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label199
        '
        resources.ApplyResources(Me.Label199, "Label199")
        Me.Label199.Name = "Label199"
        '
        'numTrackBandFillOpacity
        '
        Me.numTrackBandFillOpacity.DecimalPlaces = 2
        Me.numTrackBandFillOpacity.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numTrackBandFillOpacity, "numTrackBandFillOpacity")
        Me.numTrackBandFillOpacity.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackBandFillOpacity.Name = "numTrackBandFillOpacity"
        Me.numTrackBandFillOpacity.Value = New Decimal(New Integer() {25, 0, 0, 131072})
        '
        'Label200
        '
        resources.ApplyResources(Me.Label200, "Label200")
        Me.Label200.Name = "Label200"
        '
        'numTrackBandWidth
        '
        Me.numTrackBandWidth.DecimalPlaces = 1
        Me.numTrackBandWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackBandWidth, "numTrackBandWidth")
        Me.numTrackBandWidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTrackBandWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTrackBandWidth.Name = "numTrackBandWidth"
        Me.numTrackBandWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label182
        '
        resources.ApplyResources(Me.Label182, "Label182")
        Me.Label182.Name = "Label182"
        '
        'lblTrackBandColor
        '
        resources.ApplyResources(Me.lblTrackBandColor, "lblTrackBandColor")
        Me.lblTrackBandColor.Name = "lblTrackBandColor"
        '
        'Label181
        '
        resources.ApplyResources(Me.Label181, "Label181")
        Me.Label181.Name = "Label181"
        '
        'cboTrackBearingWidth
        '
        Me.cboTrackBearingWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackBearingWidth, "cboTrackBearingWidth")
        Me.cboTrackBearingWidth.Name = "cboTrackBearingWidth"
        '
        'Label178
        '
        resources.ApplyResources(Me.Label178, "Label178")
        Me.Label178.Name = "Label178"
        '
        'lblTrackBearingColor
        '
        resources.ApplyResources(Me.lblTrackBearingColor, "lblTrackBearingColor")
        Me.lblTrackBearingColor.Name = "lblTrackBearingColor"
        '
        'Label180
        '
        resources.ApplyResources(Me.Label180, "Label180")
        Me.Label180.Name = "Label180"
        '
        'Label106
        '
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.Name = "Label106"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
    End Sub

End Class
