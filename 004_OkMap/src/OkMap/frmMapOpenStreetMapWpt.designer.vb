Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapOpenStreetMapWpt
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapOpenStreetMapWpt))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.proDownload = New System.Windows.Forms.ProgressBar()
        Me.numTimeout = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblWeb = New System.Windows.Forms.LinkLabel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grdOpenStreetMapFeatures = New WinForm.DataGridViewPlus()
        Me.SelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KeyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubkeyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumWptDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenStreetMapFeaturesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.lblHelp = New System.Windows.Forms.LinkLabel()
        Me.grpBottom.SuspendLayout()
        CType(Me.numTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOpenStreetMapFeatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.OpenStreetMapFeaturesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.lblHelp)
        Me.grpBottom.Controls.Add(Me.proDownload)
        Me.grpBottom.Controls.Add(Me.numTimeout)
        Me.grpBottom.Controls.Add(Me.Label3)
        Me.grpBottom.Controls.Add(Me.Label2)
        Me.grpBottom.Controls.Add(Me.lblWeb)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.Label1)
        Me.grpBottom.Controls.Add(Me.cmdDownload)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'proDownload
        '
        resources.ApplyResources(Me.proDownload, "proDownload")
        Me.proDownload.Name = "proDownload"
        '
        'numTimeout
        '
        resources.ApplyResources(Me.numTimeout, "numTimeout")
        Me.numTimeout.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTimeout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTimeout.Name = "numTimeout"
        Me.numTimeout.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblWeb
        '
        resources.ApplyResources(Me.lblWeb, "lblWeb")
        Me.lblWeb.BackColor = System.Drawing.Color.Transparent
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.TabStop = True
        Me.lblWeb.UseCompatibleTextRendering = True
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdDownload
        '
        resources.ApplyResources(Me.cmdDownload, "cmdDownload")
        Me.cmdDownload.Name = "cmdDownload"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdOpenStreetMapFeatures
        '
        Me.grdOpenStreetMapFeatures.AllowUserToAddRows = False
        Me.grdOpenStreetMapFeatures.AllowUserToDeleteRows = False
        Me.grdOpenStreetMapFeatures.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdOpenStreetMapFeatures, "grdOpenStreetMapFeatures")
        Me.grdOpenStreetMapFeatures.AutoGenerateColumns = False
        Me.grdOpenStreetMapFeatures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOpenStreetMapFeatures.ColumnReadOnlyColor = System.Drawing.Color.LightGray
        Me.grdOpenStreetMapFeatures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectedDataGridViewCheckBoxColumn, Me.KeyDataGridViewTextBoxColumn, Me.SubkeyDataGridViewTextBoxColumn, Me.ValueDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn, Me.DescDataGridViewTextBoxColumn, Me.NumWptDataGridViewTextBoxColumn})
        Me.grdOpenStreetMapFeatures.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdOpenStreetMapFeatures.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdOpenStreetMapFeatures.DataSource = Me.OpenStreetMapFeaturesBindingSource
        Me.grdOpenStreetMapFeatures.Name = "grdOpenStreetMapFeatures"
        Me.grdOpenStreetMapFeatures.RowTemplate.Height = 24
        '
        'SelectedDataGridViewCheckBoxColumn
        '
        Me.SelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(Me.SelectedDataGridViewCheckBoxColumn, "SelectedDataGridViewCheckBoxColumn")
        Me.SelectedDataGridViewCheckBoxColumn.Name = "SelectedDataGridViewCheckBoxColumn"
        '
        'KeyDataGridViewTextBoxColumn
        '
        Me.KeyDataGridViewTextBoxColumn.DataPropertyName = "Key"
        resources.ApplyResources(Me.KeyDataGridViewTextBoxColumn, "KeyDataGridViewTextBoxColumn")
        Me.KeyDataGridViewTextBoxColumn.Name = "KeyDataGridViewTextBoxColumn"
        '
        'SubkeyDataGridViewTextBoxColumn
        '
        Me.SubkeyDataGridViewTextBoxColumn.DataPropertyName = "Subkey"
        resources.ApplyResources(Me.SubkeyDataGridViewTextBoxColumn, "SubkeyDataGridViewTextBoxColumn")
        Me.SubkeyDataGridViewTextBoxColumn.Name = "SubkeyDataGridViewTextBoxColumn"
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        resources.ApplyResources(Me.ValueDataGridViewTextBoxColumn, "ValueDataGridViewTextBoxColumn")
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        resources.ApplyResources(Me.TypeDataGridViewTextBoxColumn, "TypeDataGridViewTextBoxColumn")
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        '
        'DescDataGridViewTextBoxColumn
        '
        Me.DescDataGridViewTextBoxColumn.DataPropertyName = "Desc"
        resources.ApplyResources(Me.DescDataGridViewTextBoxColumn, "DescDataGridViewTextBoxColumn")
        Me.DescDataGridViewTextBoxColumn.Name = "DescDataGridViewTextBoxColumn"
        '
        'NumWptDataGridViewTextBoxColumn
        '
        Me.NumWptDataGridViewTextBoxColumn.DataPropertyName = "NumWpt"
        resources.ApplyResources(Me.NumWptDataGridViewTextBoxColumn, "NumWptDataGridViewTextBoxColumn")
        Me.NumWptDataGridViewTextBoxColumn.Name = "NumWptDataGridViewTextBoxColumn"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.DeselectAllToolStripMenuItem, Me.ToolStripSeparator0, Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        resources.ApplyResources(Me.SelectAllToolStripMenuItem, "SelectAllToolStripMenuItem")
        '
        'DeselectAllToolStripMenuItem
        '
        Me.DeselectAllToolStripMenuItem.Name = "DeselectAllToolStripMenuItem"
        resources.ApplyResources(Me.DeselectAllToolStripMenuItem, "DeselectAllToolStripMenuItem")
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        resources.ApplyResources(Me.ToolStripSeparator0, "ToolStripSeparator0")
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
        'OpenStreetMapFeaturesBindingSource
        '
        Me.OpenStreetMapFeaturesBindingSource.DataMember = "OpenStreetMapFeatures"
        Me.OpenStreetMapFeaturesBindingSource.DataSource = Me.Dataset11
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
        'lblHelp
        '
        resources.ApplyResources(Me.lblHelp, "lblHelp")
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.TabStop = True
        Me.lblHelp.UseCompatibleTextRendering = True
        '
        'frmMapOpenStreetMapWpt
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.grdOpenStreetMapFeatures)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmMapOpenStreetMapWpt"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.numTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOpenStreetMapFeatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.OpenStreetMapFeaturesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents OpenStreetMapFeaturesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents proDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents SelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KeyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubkeyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumWptDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents grdOpenStreetMapFeatures As WinForm.DataGridViewPlus
End Class
End Namespace
