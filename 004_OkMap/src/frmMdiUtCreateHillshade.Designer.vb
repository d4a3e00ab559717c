Partial Class frmMdiUtCreateHillshade
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdCreateMap As System.Windows.Forms.Button
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDemFile As System.Windows.Forms.Button
    Friend WithEvents txtDemFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLightAzimuth As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLightAltitude As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbOutput As System.Windows.Forms.GroupBox
    Friend WithEvents optColorRelief As System.Windows.Forms.RadioButton
    Friend WithEvents optHillshade As System.Windows.Forms.RadioButton
    Friend WithEvents gpbHillshade As System.Windows.Forms.GroupBox
    Friend WithEvents gpbColorRelief As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdGdalColorTable As System.Windows.Forms.Button
    Friend WithEvents txtGdalColorTable As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla poiché codice specifico dell'editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtCreateHillshade))
        Me.cmdCreateMap = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDemFile = New System.Windows.Forms.Button()
        Me.txtDemFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numTransparency = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numZoom = New System.Windows.Forms.NumericUpDown()
        Me.numLightAzimuth = New System.Windows.Forms.NumericUpDown()
        Me.numLightAltitude = New System.Windows.Forms.NumericUpDown()
        Me.gpbOutput = New System.Windows.Forms.GroupBox()
        Me.optHillshade = New System.Windows.Forms.RadioButton()
        Me.optColorRelief = New System.Windows.Forms.RadioButton()
        Me.gpbHillshade = New System.Windows.Forms.GroupBox()
        Me.gpbColorRelief = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdGdalColorTable = New System.Windows.Forms.Button()
        Me.txtGdalColorTable = New System.Windows.Forms.TextBox()
        Me.grpBottom.SuspendLayout()
        CType(Me.numTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLightAzimuth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLightAltitude, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbOutput.SuspendLayout()
        Me.gpbHillshade.SuspendLayout()
        Me.gpbColorRelief.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCreateMap
        '
        resources.ApplyResources(Me.cmdCreateMap, "cmdCreateMap")
        Me.cmdCreateMap.Name = "cmdCreateMap"
        Me.cmdCreateMap.Tag = ""
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdDemFile
        '
        resources.ApplyResources(Me.cmdDemFile, "cmdDemFile")
        Me.cmdDemFile.Name = "cmdDemFile"
        '
        'txtDemFile
        '
        resources.ApplyResources(Me.txtDemFile, "txtDemFile")
        Me.txtDemFile.Name = "txtDemFile"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'numTransparency
        '
        resources.ApplyResources(Me.numTransparency, "numTransparency")
        Me.numTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numTransparency.Name = "numTransparency"
        Me.numTransparency.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'numZoom
        '
        resources.ApplyResources(Me.numZoom, "numZoom")
        Me.numZoom.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numZoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numZoom.Name = "numZoom"
        Me.numZoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numLightAzimuth
        '
        resources.ApplyResources(Me.numLightAzimuth, "numLightAzimuth")
        Me.numLightAzimuth.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.numLightAzimuth.Name = "numLightAzimuth"
        Me.numLightAzimuth.Value = New Decimal(New Integer() {315, 0, 0, 0})
        '
        'numLightAltitude
        '
        resources.ApplyResources(Me.numLightAltitude, "numLightAltitude")
        Me.numLightAltitude.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.numLightAltitude.Name = "numLightAltitude"
        Me.numLightAltitude.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'gpbOutput
        '
        Me.gpbOutput.Controls.Add(Me.optColorRelief)
        Me.gpbOutput.Controls.Add(Me.optHillshade)
        resources.ApplyResources(Me.gpbOutput, "gpbOutput")
        Me.gpbOutput.Name = "gpbOutput"
        Me.gpbOutput.TabStop = False
        '
        'optHillshade
        '
        resources.ApplyResources(Me.optHillshade, "optHillshade")
        Me.optHillshade.Checked = True
        Me.optHillshade.Name = "optHillshade"
        Me.optHillshade.TabStop = True
        Me.optHillshade.UseVisualStyleBackColor = True
        '
        'optColorRelief
        '
        resources.ApplyResources(Me.optColorRelief, "optColorRelief")
        Me.optColorRelief.Name = "optColorRelief"
        Me.optColorRelief.UseVisualStyleBackColor = True
        '
        'gpbHillshade
        '
        Me.gpbHillshade.Controls.Add(Me.Label3)
        Me.gpbHillshade.Controls.Add(Me.Label4)
        Me.gpbHillshade.Controls.Add(Me.Label5)
        Me.gpbHillshade.Controls.Add(Me.numLightAltitude)
        Me.gpbHillshade.Controls.Add(Me.numZoom)
        Me.gpbHillshade.Controls.Add(Me.numLightAzimuth)
        resources.ApplyResources(Me.gpbHillshade, "gpbHillshade")
        Me.gpbHillshade.Name = "gpbHillshade"
        Me.gpbHillshade.TabStop = False
        '
        'gpbColorRelief
        '
        resources.ApplyResources(Me.gpbColorRelief, "gpbColorRelief")
        Me.gpbColorRelief.Controls.Add(Me.cmdGdalColorTable)
        Me.gpbColorRelief.Controls.Add(Me.txtGdalColorTable)
        Me.gpbColorRelief.Controls.Add(Me.Label6)
        Me.gpbColorRelief.Name = "gpbColorRelief"
        Me.gpbColorRelief.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmdGdalColorTable
        '
        resources.ApplyResources(Me.cmdGdalColorTable, "cmdGdalColorTable")
        Me.cmdGdalColorTable.Name = "cmdGdalColorTable"
        '
        'txtGdalColorTable
        '
        resources.ApplyResources(Me.txtGdalColorTable, "txtGdalColorTable")
        Me.txtGdalColorTable.Name = "txtGdalColorTable"
        '
        'frmMdiUtCreateHillshade
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.gpbColorRelief)
        Me.Controls.Add(Me.gpbHillshade)
        Me.Controls.Add(Me.gpbOutput)
        Me.Controls.Add(Me.numTransparency)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDemFile)
        Me.Controls.Add(Me.txtDemFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdCreateMap)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtCreateHillshade"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLightAzimuth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLightAltitude, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbOutput.ResumeLayout(False)
        Me.gpbOutput.PerformLayout()
        Me.gpbHillshade.ResumeLayout(False)
        Me.gpbHillshade.PerformLayout()
        Me.gpbColorRelief.ResumeLayout(False)
        Me.gpbColorRelief.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
