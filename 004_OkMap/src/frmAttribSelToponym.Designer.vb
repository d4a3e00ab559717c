<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribSelToponym
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblVisible As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribSelToponym))
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.cmdApply = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblVisible = New System.Windows.Forms.Label
        Me.chkVisible = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtType3 = New System.Windows.Forms.TextBox
        Me.txtType2 = New System.Windows.Forms.TextBox
        Me.txtType1 = New System.Windows.Forms.TextBox
        Me.lblSrc = New System.Windows.Forms.Label
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblCmt = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblMtPixDraw = New System.Windows.Forms.Label
        Me.txtMtPixDraw = New System.Windows.Forms.TextBox
        Me.lblShiftX = New System.Windows.Forms.Label
        Me.numShiftX = New System.Windows.Forms.NumericUpDown
        Me.lblShiftY = New System.Windows.Forms.Label
        Me.numShiftY = New System.Windows.Forms.NumericUpDown
        Me.lblRotation = New System.Windows.Forms.Label
        Me.numRotation = New System.Windows.Forms.NumericUpDown
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImage
        '
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Image = My.Resources.Immagini.attribImg
        Me.picImage.Name = "picImage"
        Me.picImage.TabStop = False
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblVisible
        '
        resources.ApplyResources(Me.lblVisible, "lblVisible")
        Me.lblVisible.BackColor = System.Drawing.Color.Yellow
        Me.lblVisible.Name = "lblVisible"
        '
        'chkVisible
        '
        Me.chkVisible.BackColor = System.Drawing.Color.Yellow
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.ThreeState = True
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Name = "Label1"
        '
        'txtType3
        '
        resources.ApplyResources(Me.txtType3, "txtType3")
        Me.txtType3.Name = "txtType3"
        '
        'txtType2
        '
        resources.ApplyResources(Me.txtType2, "txtType2")
        Me.txtType2.Name = "txtType2"
        '
        'txtType1
        '
        resources.ApplyResources(Me.txtType1, "txtType1")
        Me.txtType1.Name = "txtType1"
        '
        'lblSrc
        '
        resources.ApplyResources(Me.lblSrc, "lblSrc")
        Me.lblSrc.BackColor = System.Drawing.Color.Yellow
        Me.lblSrc.Name = "lblSrc"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.BackColor = System.Drawing.Color.Yellow
        Me.lblDesc.Name = "lblDesc"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.BackColor = System.Drawing.Color.Yellow
        Me.lblCmt.Name = "lblCmt"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblMtPixDraw
        '
        resources.ApplyResources(Me.lblMtPixDraw, "lblMtPixDraw")
        Me.lblMtPixDraw.BackColor = System.Drawing.Color.Yellow
        Me.lblMtPixDraw.Name = "lblMtPixDraw"
        '
        'txtMtPixDraw
        '
        resources.ApplyResources(Me.txtMtPixDraw, "txtMtPixDraw")
        Me.txtMtPixDraw.Name = "txtMtPixDraw"
        '
        'lblShiftX
        '
        resources.ApplyResources(Me.lblShiftX, "lblShiftX")
        Me.lblShiftX.BackColor = System.Drawing.Color.Yellow
        Me.lblShiftX.Name = "lblShiftX"
        '
        'numShiftX
        '
        resources.ApplyResources(Me.numShiftX, "numShiftX")
        Me.numShiftX.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numShiftX.Name = "numShiftX"
        '
        'lblShiftY
        '
        resources.ApplyResources(Me.lblShiftY, "lblShiftY")
        Me.lblShiftY.BackColor = System.Drawing.Color.Yellow
        Me.lblShiftY.Name = "lblShiftY"
        '
        'numShiftY
        '
        resources.ApplyResources(Me.numShiftY, "numShiftY")
        Me.numShiftY.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.numShiftY.Name = "numShiftY"
        '
        'lblRotation
        '
        resources.ApplyResources(Me.lblRotation, "lblRotation")
        Me.lblRotation.BackColor = System.Drawing.Color.Yellow
        Me.lblRotation.Name = "lblRotation"
        '
        'numRotation
        '
        Me.numRotation.DecimalPlaces = 1
        resources.ApplyResources(Me.numRotation, "numRotation")
        Me.numRotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numRotation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numRotation.Name = "numRotation"
        '
        'frmAttribSelToponym
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.numRotation)
        Me.Controls.Add(Me.lblRotation)
        Me.Controls.Add(Me.numShiftY)
        Me.Controls.Add(Me.lblShiftY)
        Me.Controls.Add(Me.numShiftX)
        Me.Controls.Add(Me.lblShiftX)
        Me.Controls.Add(Me.txtMtPixDraw)
        Me.Controls.Add(Me.lblMtPixDraw)
        Me.Controls.Add(Me.txtType3)
        Me.Controls.Add(Me.txtType2)
        Me.Controls.Add(Me.txtType1)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.lblVisible)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImage)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribSelToponym"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numShiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtType3 As System.Windows.Forms.TextBox
    Friend WithEvents txtType2 As System.Windows.Forms.TextBox
    Friend WithEvents txtType1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSrc As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblMtPixDraw As System.Windows.Forms.Label
    Friend WithEvents txtMtPixDraw As System.Windows.Forms.TextBox
    Friend WithEvents lblShiftX As System.Windows.Forms.Label
    Friend WithEvents numShiftX As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblShiftY As System.Windows.Forms.Label
    Friend WithEvents numShiftY As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRotation As System.Windows.Forms.Label
    Friend WithEvents numRotation As System.Windows.Forms.NumericUpDown
End Class
