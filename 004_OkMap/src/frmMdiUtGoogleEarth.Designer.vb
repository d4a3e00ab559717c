Partial Class frmMdiUtGoogleEarth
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtGoogleEarth))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtKmzFile = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.gpbDestination = New System.Windows.Forms.GroupBox()
        Me.optSaveOnly = New System.Windows.Forms.RadioButton()
        Me.optGoogleEarthDesktop = New System.Windows.Forms.RadioButton()
        Me.optGoogleEarthWeb = New System.Windows.Forms.RadioButton()
        Me.chkExt22 = New System.Windows.Forms.CheckBox()
        Me.gpbContent = New System.Windows.Forms.GroupBox()
        Me.chkPho = New System.Windows.Forms.CheckBox()
        Me.chkRte = New System.Windows.Forms.CheckBox()
        Me.chkTrk = New System.Windows.Forms.CheckBox()
        Me.chkWpt = New System.Windows.Forms.CheckBox()
        Me.chkMap = New System.Windows.Forms.CheckBox()
        Me.lblGEWebInstructions = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblAdvise = New System.Windows.Forms.Label()
        Me.cmdKmzFile = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpBottom.SuspendLayout()
        Me.gpbDestination.SuspendLayout()
        Me.gpbContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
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
        'txtKmzFile
        '
        resources.ApplyResources(Me.txtKmzFile, "txtKmzFile")
        Me.txtKmzFile.Name = "txtKmzFile"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'gpbDestination
        '
        Me.gpbDestination.Controls.Add(Me.optSaveOnly)
        Me.gpbDestination.Controls.Add(Me.optGoogleEarthDesktop)
        Me.gpbDestination.Controls.Add(Me.optGoogleEarthWeb)
        resources.ApplyResources(Me.gpbDestination, "gpbDestination")
        Me.gpbDestination.Name = "gpbDestination"
        Me.gpbDestination.TabStop = False
        '
        'optSaveOnly
        '
        resources.ApplyResources(Me.optSaveOnly, "optSaveOnly")
        Me.optSaveOnly.Name = "optSaveOnly"
        Me.optSaveOnly.UseVisualStyleBackColor = True
        '
        'optGoogleEarthDesktop
        '
        resources.ApplyResources(Me.optGoogleEarthDesktop, "optGoogleEarthDesktop")
        Me.optGoogleEarthDesktop.Name = "optGoogleEarthDesktop"
        Me.optGoogleEarthDesktop.UseVisualStyleBackColor = True
        '
        'optGoogleEarthWeb
        '
        resources.ApplyResources(Me.optGoogleEarthWeb, "optGoogleEarthWeb")
        Me.optGoogleEarthWeb.Checked = True
        Me.optGoogleEarthWeb.Name = "optGoogleEarthWeb"
        Me.optGoogleEarthWeb.TabStop = True
        Me.optGoogleEarthWeb.UseVisualStyleBackColor = True
        '
        'chkExt22
        '
        resources.ApplyResources(Me.chkExt22, "chkExt22")
        Me.chkExt22.Name = "chkExt22"
        Me.chkExt22.UseVisualStyleBackColor = True
        '
        'gpbContent
        '
        Me.gpbContent.Controls.Add(Me.chkPho)
        Me.gpbContent.Controls.Add(Me.chkRte)
        Me.gpbContent.Controls.Add(Me.chkTrk)
        Me.gpbContent.Controls.Add(Me.chkWpt)
        Me.gpbContent.Controls.Add(Me.chkMap)
        resources.ApplyResources(Me.gpbContent, "gpbContent")
        Me.gpbContent.Name = "gpbContent"
        Me.gpbContent.TabStop = False
        '
        'chkPho
        '
        resources.ApplyResources(Me.chkPho, "chkPho")
        Me.chkPho.Name = "chkPho"
        Me.chkPho.UseVisualStyleBackColor = True
        '
        'chkRte
        '
        resources.ApplyResources(Me.chkRte, "chkRte")
        Me.chkRte.Name = "chkRte"
        Me.chkRte.UseVisualStyleBackColor = True
        '
        'chkTrk
        '
        resources.ApplyResources(Me.chkTrk, "chkTrk")
        Me.chkTrk.Name = "chkTrk"
        Me.chkTrk.UseVisualStyleBackColor = True
        '
        'chkWpt
        '
        resources.ApplyResources(Me.chkWpt, "chkWpt")
        Me.chkWpt.Name = "chkWpt"
        Me.chkWpt.UseVisualStyleBackColor = True
        '
        'chkMap
        '
        resources.ApplyResources(Me.chkMap, "chkMap")
        Me.chkMap.Name = "chkMap"
        Me.chkMap.UseVisualStyleBackColor = True
        '
        'lblGEWebInstructions
        '
        resources.ApplyResources(Me.lblGEWebInstructions, "lblGEWebInstructions")
        Me.lblGEWebInstructions.Name = "lblGEWebInstructions"
        '
        'lblAdvise
        '
        Me.lblAdvise.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblAdvise, "lblAdvise")
        Me.lblAdvise.Name = "lblAdvise"
        '
        'cmdKmzFile
        '
        resources.ApplyResources(Me.cmdKmzFile, "cmdKmzFile")
        Me.cmdKmzFile.BackgroundImage = Global.My.Resources.imgVarie.combo
        Me.cmdKmzFile.Name = "cmdKmzFile"
        Me.ToolTip1.SetToolTip(Me.cmdKmzFile, resources.GetString("cmdKmzFile.ToolTip"))
        '
        'frmMdiUtGoogleEarth
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblAdvise)
        Me.Controls.Add(Me.lblGEWebInstructions)
        Me.Controls.Add(Me.gpbContent)
        Me.Controls.Add(Me.chkExt22)
        Me.Controls.Add(Me.gpbDestination)
        Me.Controls.Add(Me.txtKmzFile)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmdKmzFile)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtGoogleEarth"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.gpbDestination.ResumeLayout(False)
        Me.gpbDestination.PerformLayout()
        Me.gpbContent.ResumeLayout(False)
        Me.gpbContent.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdCancel As Button
    Friend WithEvents txtKmzFile As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents cmdKmzFile As Button
    Friend WithEvents gpbDestination As GroupBox
    Friend WithEvents chkExt22 As CheckBox
    Friend WithEvents optSaveOnly As RadioButton
    Friend WithEvents optGoogleEarthDesktop As RadioButton
    Friend WithEvents optGoogleEarthWeb As RadioButton
    Friend WithEvents gpbContent As GroupBox
    Friend WithEvents chkTrk As CheckBox
    Friend WithEvents chkWpt As CheckBox
    Friend WithEvents chkMap As CheckBox
    Friend WithEvents chkPho As CheckBox
    Friend WithEvents chkRte As CheckBox
    Friend WithEvents lblGEWebInstructions As Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents lblAdvise As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdOk As Button
End Class
