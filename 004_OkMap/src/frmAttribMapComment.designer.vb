Partial Class frmAttribMapComment
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblLineWidth As System.Windows.Forms.Label
    Friend WithEvents lblBorderCol As System.Windows.Forms.Label
    Friend WithEvents lblBackCol As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents cboLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents lblBorderColor As System.Windows.Forms.Label
    Friend WithEvents lblBackColor As System.Windows.Forms.Label
    Friend WithEvents txtCmt As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents cmdResetBackColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetBorderColor As System.Windows.Forms.Button
    Friend WithEvents cmdResetFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblFont1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSelectBackColor As System.Windows.Forms.Button
    Friend WithEvents cmdSelectBorderColor As System.Windows.Forms.Button
    Friend WithEvents cmdSelectFont As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtHref As System.Windows.Forms.TextBox
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents txtSizeWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtSizeHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents txtOpacity As System.Windows.Forms.TextBox
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblShapeVis As System.Windows.Forms.Label
    Friend WithEvents picImageCenter As System.Windows.Forms.PictureBox
    Friend WithEvents chkCenter As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribMapComment))
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.lblBorderCol = New System.Windows.Forms.Label()
        Me.lblBackCol = New System.Windows.Forms.Label()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.cboLineWidth = New System.Windows.Forms.ComboBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.lblBorderColor = New System.Windows.Forms.Label()
        Me.lblBackColor = New System.Windows.Forms.Label()
        Me.txtCmt = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cmdResetBackColor = New System.Windows.Forms.Button()
        Me.cmdResetBorderColor = New System.Windows.Forms.Button()
        Me.cmdResetFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdSelectBackColor = New System.Windows.Forms.Button()
        Me.cmdSelectBorderColor = New System.Windows.Forms.Button()
        Me.cmdSelectFont = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtHref = New System.Windows.Forms.TextBox()
        Me.lblHref = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.txtSizeWidth = New System.Windows.Forms.TextBox()
        Me.txtSizeHeight = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblOpacity = New System.Windows.Forms.Label()
        Me.txtOpacity = New System.Windows.Forms.TextBox()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.picImageCenter = New System.Windows.Forms.PictureBox()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLineWidth
        '
        resources.ApplyResources(Me.lblLineWidth, "lblLineWidth")
        Me.lblLineWidth.Name = "lblLineWidth"
        '
        'lblBorderCol
        '
        resources.ApplyResources(Me.lblBorderCol, "lblBorderCol")
        Me.lblBorderCol.Name = "lblBorderCol"
        '
        'lblBackCol
        '
        resources.ApplyResources(Me.lblBackCol, "lblBackCol")
        Me.lblBackCol.Name = "lblBackCol"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.Name = "lblCmt"
        '
        'cboLineWidth
        '
        Me.cboLineWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLineWidth, "cboLineWidth")
        Me.cboLineWidth.Name = "cboLineWidth"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'lblBorderColor
        '
        Me.lblBorderColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBorderColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblBorderColor, "lblBorderColor")
        Me.lblBorderColor.Name = "lblBorderColor"
        '
        'lblBackColor
        '
        Me.lblBackColor.BackColor = System.Drawing.SystemColors.Window
        Me.lblBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackColor.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lblBackColor, "lblBackColor")
        Me.lblBackColor.Name = "lblBackColor"
        '
        'txtCmt
        '
        resources.ApplyResources(Me.txtCmt, "txtCmt")
        Me.txtCmt.Name = "txtCmt"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'cmdResetBackColor
        '
        resources.ApplyResources(Me.cmdResetBackColor, "cmdResetBackColor")
        Me.cmdResetBackColor.Name = "cmdResetBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetBackColor, resources.GetString("cmdResetBackColor.ToolTip"))
        '
        'cmdResetBorderColor
        '
        resources.ApplyResources(Me.cmdResetBorderColor, "cmdResetBorderColor")
        Me.cmdResetBorderColor.Name = "cmdResetBorderColor"
        Me.ToolTip1.SetToolTip(Me.cmdResetBorderColor, resources.GetString("cmdResetBorderColor.ToolTip"))
        '
        'cmdResetFont
        '
        resources.ApplyResources(Me.cmdResetFont, "cmdResetFont")
        Me.cmdResetFont.Name = "cmdResetFont"
        Me.ToolTip1.SetToolTip(Me.cmdResetFont, resources.GetString("cmdResetFont.ToolTip"))
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFont.Name = "lblFont"
        '
        'lblFont1
        '
        resources.ApplyResources(Me.lblFont1, "lblFont1")
        Me.lblFont1.Name = "lblFont1"
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdSelectBackColor
        '
        resources.ApplyResources(Me.cmdSelectBackColor, "cmdSelectBackColor")
        Me.cmdSelectBackColor.Name = "cmdSelectBackColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectBackColor, resources.GetString("cmdSelectBackColor.ToolTip"))
        '
        'cmdSelectBorderColor
        '
        resources.ApplyResources(Me.cmdSelectBorderColor, "cmdSelectBorderColor")
        Me.cmdSelectBorderColor.Name = "cmdSelectBorderColor"
        Me.ToolTip1.SetToolTip(Me.cmdSelectBorderColor, resources.GetString("cmdSelectBorderColor.ToolTip"))
        '
        'cmdSelectFont
        '
        resources.ApplyResources(Me.cmdSelectFont, "cmdSelectFont")
        Me.cmdSelectFont.Name = "cmdSelectFont"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFont, resources.GetString("cmdSelectFont.ToolTip"))
        '
        'txtHref
        '
        resources.ApplyResources(Me.txtHref, "txtHref")
        Me.txtHref.Name = "txtHref"
        '
        'lblHref
        '
        resources.ApplyResources(Me.lblHref, "lblHref")
        Me.lblHref.Name = "lblHref"
        '
        'lblSize
        '
        resources.ApplyResources(Me.lblSize, "lblSize")
        Me.lblSize.Name = "lblSize"
        '
        'txtSizeWidth
        '
        resources.ApplyResources(Me.txtSizeWidth, "txtSizeWidth")
        Me.txtSizeWidth.Name = "txtSizeWidth"
        '
        'txtSizeHeight
        '
        resources.ApplyResources(Me.txtSizeHeight, "txtSizeHeight")
        Me.txtSizeHeight.Name = "txtSizeHeight"
        '
        'lblX
        '
        resources.ApplyResources(Me.lblX, "lblX")
        Me.lblX.Name = "lblX"
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.Name = "txtDesc"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.Name = "lblDesc"
        '
        'lblOpacity
        '
        resources.ApplyResources(Me.lblOpacity, "lblOpacity")
        Me.lblOpacity.Name = "lblOpacity"
        '
        'txtOpacity
        '
        resources.ApplyResources(Me.txtOpacity, "txtOpacity")
        Me.txtOpacity.Name = "txtOpacity"
        '
        'chkVisible
        '
        Me.chkVisible.Checked = True
        Me.chkVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.ThreeState = True
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = Global.My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'picImageTopRight
        '
        Me.picImageTopRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = Global.My.Resources.imgVarie.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
        '
        'picImageBottomLeft
        '
        Me.picImageBottomLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = Global.My.Resources.imgVarie.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageBottomRight
        '
        Me.picImageBottomRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = Global.My.Resources.imgVarie.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'picImageCenter
        '
        Me.picImageCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picImageCenter, "picImageCenter")
        Me.picImageCenter.Image = Global.My.Resources.imgVarie.attribImgCenter
        Me.picImageCenter.Name = "picImageCenter"
        Me.picImageCenter.TabStop = False
        '
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'frmAttribMapComment
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtOpacity)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.lblX)
        Me.Controls.Add(Me.txtSizeHeight)
        Me.Controls.Add(Me.txtSizeWidth)
        Me.Controls.Add(Me.txtHref)
        Me.Controls.Add(Me.cmdSelectFont)
        Me.Controls.Add(Me.cmdSelectBorderColor)
        Me.Controls.Add(Me.cmdSelectBackColor)
        Me.Controls.Add(Me.cmdResetFont)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.cmdResetBorderColor)
        Me.Controls.Add(Me.cmdResetBackColor)
        Me.Controls.Add(Me.txtCmt)
        Me.Controls.Add(Me.lblBorderColor)
        Me.Controls.Add(Me.lblBackColor)
        Me.Controls.Add(Me.cboLineWidth)
        Me.Controls.Add(Me.lblShapeVis)
        Me.Controls.Add(Me.lblOpacity)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.lblHref)
        Me.Controls.Add(Me.lblFont1)
        Me.Controls.Add(Me.lblLineWidth)
        Me.Controls.Add(Me.lblBorderCol)
        Me.Controls.Add(Me.lblBackCol)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribMapComment"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
