<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridExportOptions
    Inherits System.Windows.Forms.Form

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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridExportOptions))
        Me.chkGridColumn = New System.Windows.Forms.CheckedListBox()
        Me.lblColumnsToPrint = New System.Windows.Forms.Label()
        Me.pnlRowsToExport = New System.Windows.Forms.GroupBox()
        Me.optSelectedRows = New System.Windows.Forms.RadioButton()
        Me.optAllRows = New System.Windows.Forms.RadioButton()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlTipoExport = New System.Windows.Forms.GroupBox()
        Me.optHtml = New System.Windows.Forms.RadioButton()
        Me.optCsv = New System.Windows.Forms.RadioButton()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdUnselectAll = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.pnlRowsToExport.SuspendLayout()
        Me.pnlTipoExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkGridColumn
        '
        Me.chkGridColumn.CheckOnClick = True
        resources.ApplyResources(Me.chkGridColumn, "chkGridColumn")
        Me.chkGridColumn.FormattingEnabled = True
        Me.chkGridColumn.Name = "chkGridColumn"
        '
        'lblColumnsToPrint
        '
        resources.ApplyResources(Me.lblColumnsToPrint, "lblColumnsToPrint")
        Me.lblColumnsToPrint.Name = "lblColumnsToPrint"
        '
        'pnlRowsToExport
        '
        Me.pnlRowsToExport.Controls.Add(Me.optSelectedRows)
        Me.pnlRowsToExport.Controls.Add(Me.optAllRows)
        resources.ApplyResources(Me.pnlRowsToExport, "pnlRowsToExport")
        Me.pnlRowsToExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlRowsToExport.Name = "pnlRowsToExport"
        Me.pnlRowsToExport.TabStop = False
        '
        'optSelectedRows
        '
        resources.ApplyResources(Me.optSelectedRows, "optSelectedRows")
        Me.optSelectedRows.Name = "optSelectedRows"
        Me.optSelectedRows.UseVisualStyleBackColor = True
        '
        'optAllRows
        '
        resources.ApplyResources(Me.optAllRows, "optAllRows")
        Me.optAllRows.Checked = True
        Me.optAllRows.Name = "optAllRows"
        Me.optAllRows.TabStop = True
        Me.optAllRows.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'pnlTipoExport
        '
        Me.pnlTipoExport.Controls.Add(Me.optHtml)
        Me.pnlTipoExport.Controls.Add(Me.optCsv)
        resources.ApplyResources(Me.pnlTipoExport, "pnlTipoExport")
        Me.pnlTipoExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlTipoExport.Name = "pnlTipoExport"
        Me.pnlTipoExport.TabStop = False
        '
        'optHtml
        '
        resources.ApplyResources(Me.optHtml, "optHtml")
        Me.optHtml.Name = "optHtml"
        Me.optHtml.UseVisualStyleBackColor = True
        '
        'optCsv
        '
        resources.ApplyResources(Me.optCsv, "optCsv")
        Me.optCsv.Checked = True
        Me.optCsv.Name = "optCsv"
        Me.optCsv.TabStop = True
        Me.optCsv.UseVisualStyleBackColor = True
        '
        'cmdAccept
        '
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdUnselectAll
        '
        resources.ApplyResources(Me.cmdUnselectAll, "cmdUnselectAll")
        Me.cmdUnselectAll.Name = "cmdUnselectAll"
        '
        'cmdSelectAll
        '
        resources.ApplyResources(Me.cmdSelectAll, "cmdSelectAll")
        Me.cmdSelectAll.Name = "cmdSelectAll"
        '
        'frmGridExportOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmdUnselectAll)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.pnlTipoExport)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.pnlRowsToExport)
        Me.Controls.Add(Me.lblColumnsToPrint)
        Me.Controls.Add(Me.chkGridColumn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGridExportOptions"
        Me.pnlRowsToExport.ResumeLayout(False)
        Me.pnlRowsToExport.PerformLayout()
        Me.pnlTipoExport.ResumeLayout(False)
        Me.pnlTipoExport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkGridColumn As CheckedListBox
    Friend WithEvents lblColumnsToPrint As Label
    Friend WithEvents pnlRowsToExport As GroupBox
    Friend WithEvents optAllRows As RadioButton
    Friend WithEvents optSelectedRows As RadioButton
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents pnlTipoExport As GroupBox
    Friend WithEvents optHtml As RadioButton
    Friend WithEvents optCsv As RadioButton
    Friend WithEvents cmdAccept As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents cmdUnselectAll As Button
    Friend WithEvents cmdSelectAll As Button
End Class
