<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMdiUtGdalSrsInfo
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtGdalSrsInfo))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdSaveFile = New System.Windows.Forms.Button()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtSrsInfo = New System.Windows.Forms.TextBox()
        Me.txtSrsFile = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdMapFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdShowInfo = New System.Windows.Forms.Button()
        Me.lnkGdalInfo = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkSingleLine = New System.Windows.Forms.CheckBox()
        Me.chkValidateSrs = New System.Windows.Forms.CheckBox()
        Me.chkSearchForEpsgNumbers = New System.Windows.Forms.CheckBox()
        Me.cboOutput = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.optFileInfo = New System.Windows.Forms.RadioButton()
        Me.optEpsgInfo = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEpsg = New System.Windows.Forms.TextBox()
        Me.txtParams = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdSaveFile)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdSaveFile
        '
        resources.ApplyResources(Me.cmdSaveFile, "cmdSaveFile")
        Me.cmdSaveFile.Name = "cmdSaveFile"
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
        'txtSrsInfo
        '
        resources.ApplyResources(Me.txtSrsInfo, "txtSrsInfo")
        Me.txtSrsInfo.Name = "txtSrsInfo"
        Me.txtSrsInfo.ReadOnly = True
        '
        'txtSrsFile
        '
        resources.ApplyResources(Me.txtSrsFile, "txtSrsFile")
        Me.txtSrsFile.Name = "txtSrsFile"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'cmdMapFile
        '
        resources.ApplyResources(Me.cmdMapFile, "cmdMapFile")
        Me.cmdMapFile.BackgroundImage = Global.My.Resources.imgVarie.combo
        Me.cmdMapFile.Name = "cmdMapFile"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdShowInfo
        '
        resources.ApplyResources(Me.cmdShowInfo, "cmdShowInfo")
        Me.cmdShowInfo.Name = "cmdShowInfo"
        '
        'lnkGdalInfo
        '
        resources.ApplyResources(Me.lnkGdalInfo, "lnkGdalInfo")
        Me.lnkGdalInfo.Name = "lnkGdalInfo"
        Me.lnkGdalInfo.TabStop = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkSingleLine
        '
        resources.ApplyResources(Me.chkSingleLine, "chkSingleLine")
        Me.chkSingleLine.Name = "chkSingleLine"
        Me.chkSingleLine.UseVisualStyleBackColor = True
        '
        'chkValidateSrs
        '
        resources.ApplyResources(Me.chkValidateSrs, "chkValidateSrs")
        Me.chkValidateSrs.Name = "chkValidateSrs"
        Me.chkValidateSrs.UseVisualStyleBackColor = True
        '
        'chkSearchForEpsgNumbers
        '
        resources.ApplyResources(Me.chkSearchForEpsgNumbers, "chkSearchForEpsgNumbers")
        Me.chkSearchForEpsgNumbers.Name = "chkSearchForEpsgNumbers"
        Me.chkSearchForEpsgNumbers.UseVisualStyleBackColor = True
        '
        'cboOutput
        '
        Me.cboOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput.FormattingEnabled = True
        resources.ApplyResources(Me.cboOutput, "cboOutput")
        Me.cboOutput.Name = "cboOutput"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'optFileInfo
        '
        resources.ApplyResources(Me.optFileInfo, "optFileInfo")
        Me.optFileInfo.Checked = True
        Me.optFileInfo.Name = "optFileInfo"
        Me.optFileInfo.TabStop = True
        Me.optFileInfo.UseVisualStyleBackColor = True
        '
        'optEpsgInfo
        '
        resources.ApplyResources(Me.optEpsgInfo, "optEpsgInfo")
        Me.optEpsgInfo.Name = "optEpsgInfo"
        Me.optEpsgInfo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtEpsg
        '
        resources.ApplyResources(Me.txtEpsg, "txtEpsg")
        Me.txtEpsg.Name = "txtEpsg"
        '
        'txtParams
        '
        resources.ApplyResources(Me.txtParams, "txtParams")
        Me.txtParams.Name = "txtParams"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmMdiUtGdalSrsInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtParams)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEpsg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.optEpsgInfo)
        Me.Controls.Add(Me.optFileInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboOutput)
        Me.Controls.Add(Me.chkSearchForEpsgNumbers)
        Me.Controls.Add(Me.chkValidateSrs)
        Me.Controls.Add(Me.chkSingleLine)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkGdalInfo)
        Me.Controls.Add(Me.cmdShowInfo)
        Me.Controls.Add(Me.txtSrsFile)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmdMapFile)
        Me.Controls.Add(Me.txtSrsInfo)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtGdalSrsInfo"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtSrsInfo As TextBox
    Friend WithEvents txtSrsFile As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents cmdMapFile As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents cmdShowInfo As Button
    Friend WithEvents lnkGdalInfo As LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents chkSingleLine As CheckBox
    Friend WithEvents chkValidateSrs As CheckBox
    Friend WithEvents chkSearchForEpsgNumbers As CheckBox
    Friend WithEvents cboOutput As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdSaveFile As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents optFileInfo As RadioButton
    Friend WithEvents optEpsgInfo As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents txtEpsg As TextBox
    Friend WithEvents txtParams As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdCopyToClipboard As Button
End Class
