Partial Class frmMdiUtGdalInfo
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtGdalInfo))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.txtMapFile = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdMapFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdShowInfo = New System.Windows.Forms.Button()
        Me.optJson = New System.Windows.Forms.RadioButton()
        Me.optProj4 = New System.Windows.Forms.RadioButton()
        Me.txtParams = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkGdalInfo = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboOutput = New System.Windows.Forms.ComboBox()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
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
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'txtMapFile
        '
        resources.ApplyResources(Me.txtMapFile, "txtMapFile")
        Me.txtMapFile.Name = "txtMapFile"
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
        'optJson
        '
        resources.ApplyResources(Me.optJson, "optJson")
        Me.optJson.Name = "optJson"
        Me.optJson.UseVisualStyleBackColor = True
        '
        'optProj4
        '
        resources.ApplyResources(Me.optProj4, "optProj4")
        Me.optProj4.Checked = True
        Me.optProj4.Name = "optProj4"
        Me.optProj4.TabStop = True
        Me.optProj4.UseVisualStyleBackColor = True
        '
        'txtParams
        '
        resources.ApplyResources(Me.txtParams, "txtParams")
        Me.txtParams.Name = "txtParams"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cboOutput
        '
        Me.cboOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput.FormattingEnabled = True
        resources.ApplyResources(Me.cboOutput, "cboOutput")
        Me.cboOutput.Name = "cboOutput"
        '
        'frmMdiUtGdalInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.optProj4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optJson)
        Me.Controls.Add(Me.cboOutput)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkGdalInfo)
        Me.Controls.Add(Me.txtParams)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdShowInfo)
        Me.Controls.Add(Me.txtMapFile)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmdMapFile)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtGdalInfo"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As Windows.Forms.GroupBox
    Friend WithEvents cmdClose As Windows.Forms.Button
    Friend WithEvents txtInfo As Windows.Forms.TextBox
    Friend WithEvents txtMapFile As Windows.Forms.TextBox
    Friend WithEvents Label26 As Windows.Forms.Label
    Friend WithEvents cmdMapFile As Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As Windows.Forms.OpenFileDialog
    Friend WithEvents cmdShowInfo As Windows.Forms.Button
    Friend WithEvents optJson As Windows.Forms.RadioButton
    Friend WithEvents optProj4 As Windows.Forms.RadioButton
    Friend WithEvents txtParams As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents lnkGdalInfo As Windows.Forms.LinkLabel
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents cboOutput As Windows.Forms.ComboBox
    Friend WithEvents cmdCopyToClipboard As Windows.Forms.Button
End Class
