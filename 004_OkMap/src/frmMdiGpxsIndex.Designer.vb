Imports System.Windows.Forms

Partial Class frmMdiGpxsIndex
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblGpx As System.Windows.Forms.Label
    Friend WithEvents proGpx As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCreateIndex As System.Windows.Forms.Button
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents lblNumGpxs As System.Windows.Forms.Label
    Friend WithEvents lisIndexGpx As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents chkGpxIncludeSubDirectories3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtGpxDir3 As System.Windows.Forms.TextBox
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents txtGpxDir2 As System.Windows.Forms.TextBox
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents txtGpxDir1 As System.Windows.Forms.TextBox
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents txtGpxDir0 As System.Windows.Forms.TextBox
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents cmdGpxDir3 As System.Windows.Forms.Button
    Friend WithEvents cmdGpxDir2 As System.Windows.Forms.Button
    Friend WithEvents cmdGpxDir1 As System.Windows.Forms.Button
    Friend WithEvents cmdGpxDir0 As System.Windows.Forms.Button
    Friend WithEvents chkUpdateIndexFile As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiGpxsIndex))
        Me.lblGpx = New System.Windows.Forms.Label()
        Me.proGpx = New System.Windows.Forms.ProgressBar()
        Me.cmdCreateIndex = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblNumGpxs = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.lisIndexGpx = New System.Windows.Forms.CheckedListBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.chkGpxIncludeSubDirectories3 = New System.Windows.Forms.CheckBox()
        Me.chkGpxIncludeSubDirectories2 = New System.Windows.Forms.CheckBox()
        Me.chkGpxIncludeSubDirectories1 = New System.Windows.Forms.CheckBox()
        Me.chkGpxIncludeSubDirectories0 = New System.Windows.Forms.CheckBox()
        Me.txtGpxDir3 = New System.Windows.Forms.TextBox()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.txtGpxDir2 = New System.Windows.Forms.TextBox()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.txtGpxDir1 = New System.Windows.Forms.TextBox()
        Me.Label238 = New System.Windows.Forms.Label()
        Me.txtGpxDir0 = New System.Windows.Forms.TextBox()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.cmdGpxDir3 = New System.Windows.Forms.Button()
        Me.cmdGpxDir2 = New System.Windows.Forms.Button()
        Me.cmdGpxDir1 = New System.Windows.Forms.Button()
        Me.cmdGpxDir0 = New System.Windows.Forms.Button()
        Me.chkUpdateIndexFile = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblGpx
        '
        resources.ApplyResources(Me.lblGpx, "lblGpx")
        Me.lblGpx.Name = "lblGpx"
        '
        'proGpx
        '
        resources.ApplyResources(Me.proGpx, "proGpx")
        Me.proGpx.Name = "proGpx"
        '
        'cmdCreateIndex
        '
        resources.ApplyResources(Me.cmdCreateIndex, "cmdCreateIndex")
        Me.cmdCreateIndex.Name = "cmdCreateIndex"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblNumGpxs
        '
        resources.ApplyResources(Me.lblNumGpxs, "lblNumGpxs")
        Me.lblNumGpxs.Name = "lblNumGpxs"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'lisIndexGpx
        '
        resources.ApplyResources(Me.lisIndexGpx, "lisIndexGpx")
        Me.lisIndexGpx.FormattingEnabled = True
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
        Me.chkGpxIncludeSubDirectories3.UseVisualStyleBackColor = True
        '
        'chkGpxIncludeSubDirectories2
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories2, "chkGpxIncludeSubDirectories2")
        Me.chkGpxIncludeSubDirectories2.Name = "chkGpxIncludeSubDirectories2"
        Me.chkGpxIncludeSubDirectories2.UseVisualStyleBackColor = True
        '
        'chkGpxIncludeSubDirectories1
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories1, "chkGpxIncludeSubDirectories1")
        Me.chkGpxIncludeSubDirectories1.Name = "chkGpxIncludeSubDirectories1"
        Me.chkGpxIncludeSubDirectories1.UseVisualStyleBackColor = True
        '
        'chkGpxIncludeSubDirectories0
        '
        resources.ApplyResources(Me.chkGpxIncludeSubDirectories0, "chkGpxIncludeSubDirectories0")
        Me.chkGpxIncludeSubDirectories0.Name = "chkGpxIncludeSubDirectories0"
        Me.chkGpxIncludeSubDirectories0.UseVisualStyleBackColor = True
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
        'chkUpdateIndexFile
        '
        resources.ApplyResources(Me.chkUpdateIndexFile, "chkUpdateIndexFile")
        Me.chkUpdateIndexFile.Name = "chkUpdateIndexFile"
        Me.chkUpdateIndexFile.UseVisualStyleBackColor = True
        '
        'frmMdiGpxsIndex
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.chkUpdateIndexFile)
        Me.Controls.Add(Me.lisIndexGpx)
        Me.Controls.Add(Me.Label203)
        Me.Controls.Add(Me.chkGpxIncludeSubDirectories3)
        Me.Controls.Add(Me.chkGpxIncludeSubDirectories2)
        Me.Controls.Add(Me.chkGpxIncludeSubDirectories1)
        Me.Controls.Add(Me.chkGpxIncludeSubDirectories0)
        Me.Controls.Add(Me.txtGpxDir3)
        Me.Controls.Add(Me.Label210)
        Me.Controls.Add(Me.txtGpxDir2)
        Me.Controls.Add(Me.Label216)
        Me.Controls.Add(Me.txtGpxDir1)
        Me.Controls.Add(Me.Label238)
        Me.Controls.Add(Me.txtGpxDir0)
        Me.Controls.Add(Me.Label242)
        Me.Controls.Add(Me.cmdGpxDir3)
        Me.Controls.Add(Me.cmdGpxDir2)
        Me.Controls.Add(Me.cmdGpxDir1)
        Me.Controls.Add(Me.cmdGpxDir0)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.lblNumGpxs)
        Me.Controls.Add(Me.proGpx)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdCreateIndex)
        Me.Controls.Add(Me.lblGpx)
        Me.Controls.Add(Me.cmdCancel)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaximizeBox = False
        Me.Name = "frmMdiGpxsIndex"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
