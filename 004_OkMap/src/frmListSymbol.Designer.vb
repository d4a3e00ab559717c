<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListSymbol
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents SymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdAccept As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents NumDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents cboColumn1 As ComboBox
    Friend WithEvents lblFilter1 As Label
    Friend WithEvents txtFilter1 As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents grdSymbols As WinForm.DataGridViewPlus
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListSymbol))
        Me.Dataset11 = New Dataset1()
        Me.SymbolsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.grdSymbols = New WinForm.DataGridViewPlus()
        Me.DescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SymbolsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SymbolsBindingSource
        '
        Me.SymbolsBindingSource.DataMember = "Symbols"
        Me.SymbolsBindingSource.DataSource = Me.Dataset11
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Controls.Add(Me.Label1)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdAccept)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        '
        'grdSymbols
        '
        Me.grdSymbols.AllowUserToAddRows = False
        Me.grdSymbols.AllowUserToDeleteRows = False
        Me.grdSymbols.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grdSymbols, "grdSymbols")
        Me.grdSymbols.AutoGenerateColumns = False
        Me.grdSymbols.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSymbols.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DescDataGridViewTextBoxColumn})
        Me.grdSymbols.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdSymbols.DataSource = Me.SymbolsBindingSource
        Me.grdSymbols.Name = "grdSymbols"
        Me.grdSymbols.ReadOnly = True
        Me.grdSymbols.RowTemplate.Height = 24
        Me.grdSymbols.ScalePercent = 100
        Me.grdSymbols.Theme = "light"
        '
        'DescDataGridViewTextBoxColumn
        '
        Me.DescDataGridViewTextBoxColumn.DataPropertyName = "Desc"
        resources.ApplyResources(Me.DescDataGridViewTextBoxColumn, "DescDataGridViewTextBoxColumn")
        Me.DescDataGridViewTextBoxColumn.Name = "DescDataGridViewTextBoxColumn"
        Me.DescDataGridViewTextBoxColumn.ReadOnly = True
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
        'frmListSymbol
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdSymbols)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListSymbol"
        Me.ShowInTaskbar = False
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SymbolsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
