Partial Class frmAttribMapIcon
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribMapIcon))
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHref = New System.Windows.Forms.Label()
        Me.txtHref = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPosBitmap = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOpenFile = New System.Windows.Forms.Button()
        Me.cmdSelectFile = New System.Windows.Forms.Button()
        Me.cmdSelectPosBitmap = New System.Windows.Forms.Button()
        Me.cmdResetPosBitmap = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.txtCmt = New System.Windows.Forms.TextBox()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.lblShapeVis = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblOrientation = New System.Windows.Forms.Label()
        Me.numOrientation = New System.Windows.Forms.NumericUpDown()
        Me.chkScalable = New System.Windows.Forms.CheckBox()
        Me.lblScalable = New System.Windows.Forms.Label()
        Me.numWidthMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblWidthMeters = New System.Windows.Forms.Label()
        Me.numHeightMeters = New System.Windows.Forms.NumericUpDown()
        Me.lblHeightMeters = New System.Windows.Forms.Label()
        Me.lblWidthMeters1 = New System.Windows.Forms.Label()
        Me.lblHeightMeters1 = New System.Windows.Forms.Label()
        Me.lblOrientation1 = New System.Windows.Forms.Label()
        Me.lblDrawOrder1 = New System.Windows.Forms.Label()
        Me.numDrawOrder = New System.Windows.Forms.NumericUpDown()
        Me.lblDrawOrder = New System.Windows.Forms.Label()
        Me.chkKeepProportions = New System.Windows.Forms.CheckBox()
        Me.lblKeepProportions = New System.Windows.Forms.Label()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        Me.picPosBitmap = New System.Windows.Forms.PictureBox()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageCenter = New System.Windows.Forms.PictureBox()
        CType(Me.numOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeightMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDrawOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'lblHref
        '
        resources.ApplyResources(Me.lblHref, "lblHref")
        Me.lblHref.Name = "lblHref"
        '
        'txtHref
        '
        resources.ApplyResources(Me.txtHref, "txtHref")
        Me.txtHref.Name = "txtHref"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'lblPosBitmap
        '
        resources.ApplyResources(Me.lblPosBitmap, "lblPosBitmap")
        Me.lblPosBitmap.Name = "lblPosBitmap"
        '
        'cmdOpenFile
        '
        Me.cmdOpenFile.BackgroundImage = My.Resources.imgVarie.open
        resources.ApplyResources(Me.cmdOpenFile, "cmdOpenFile")
        Me.cmdOpenFile.Name = "cmdOpenFile"
        Me.ToolTip1.SetToolTip(Me.cmdOpenFile, resources.GetString("cmdOpenFile.ToolTip"))
        '
        'cmdSelectFile
        '
        resources.ApplyResources(Me.cmdSelectFile, "cmdSelectFile")
        Me.cmdSelectFile.Name = "cmdSelectFile"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFile, resources.GetString("cmdSelectFile.ToolTip"))
        '
        'cmdSelectPosBitmap
        '
        resources.ApplyResources(Me.cmdSelectPosBitmap, "cmdSelectPosBitmap")
        Me.cmdSelectPosBitmap.Name = "cmdSelectPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdSelectPosBitmap, resources.GetString("cmdSelectPosBitmap.ToolTip"))
        '
        'cmdResetPosBitmap
        '
        Me.cmdResetPosBitmap.BackgroundImage = My.Resources.imgVarie.clear
        resources.ApplyResources(Me.cmdResetPosBitmap, "cmdResetPosBitmap")
        Me.cmdResetPosBitmap.Name = "cmdResetPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdResetPosBitmap, resources.GetString("cmdResetPosBitmap.ToolTip"))
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'txtFile
        '
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.Name = "txtFile"
        '
        'lblFile
        '
        resources.ApplyResources(Me.lblFile, "lblFile")
        Me.lblFile.Name = "lblFile"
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
        'txtCmt
        '
        resources.ApplyResources(Me.txtCmt, "txtCmt")
        Me.txtCmt.Name = "txtCmt"
        '
        'lblCmt
        '
        resources.ApplyResources(Me.lblCmt, "lblCmt")
        Me.lblCmt.Name = "lblCmt"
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblOrientation
        '
        resources.ApplyResources(Me.lblOrientation, "lblOrientation")
        Me.lblOrientation.Name = "lblOrientation"
        '
        'numOrientation
        '
        Me.numOrientation.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        resources.ApplyResources(Me.numOrientation, "numOrientation")
        Me.numOrientation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numOrientation.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.numOrientation.Name = "numOrientation"
        '
        'chkScalable
        '
        Me.chkScalable.Checked = True
        Me.chkScalable.CheckState = System.Windows.Forms.CheckState.Indeterminate
        resources.ApplyResources(Me.chkScalable, "chkScalable")
        Me.chkScalable.Name = "chkScalable"
        Me.chkScalable.ThreeState = True
        Me.chkScalable.UseVisualStyleBackColor = True
        '
        'lblScalable
        '
        resources.ApplyResources(Me.lblScalable, "lblScalable")
        Me.lblScalable.Name = "lblScalable"
        '
        'numWidthMeters
        '
        Me.numWidthMeters.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numWidthMeters, "numWidthMeters")
        Me.numWidthMeters.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numWidthMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWidthMeters.Name = "numWidthMeters"
        Me.numWidthMeters.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWidthMeters
        '
        resources.ApplyResources(Me.lblWidthMeters, "lblWidthMeters")
        Me.lblWidthMeters.Name = "lblWidthMeters"
        '
        'numHeightMeters
        '
        Me.numHeightMeters.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numHeightMeters, "numHeightMeters")
        Me.numHeightMeters.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numHeightMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHeightMeters.Name = "numHeightMeters"
        Me.numHeightMeters.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblHeightMeters
        '
        resources.ApplyResources(Me.lblHeightMeters, "lblHeightMeters")
        Me.lblHeightMeters.Name = "lblHeightMeters"
        '
        'lblWidthMeters1
        '
        resources.ApplyResources(Me.lblWidthMeters1, "lblWidthMeters1")
        Me.lblWidthMeters1.Name = "lblWidthMeters1"
        '
        'lblHeightMeters1
        '
        resources.ApplyResources(Me.lblHeightMeters1, "lblHeightMeters1")
        Me.lblHeightMeters1.Name = "lblHeightMeters1"
        '
        'lblOrientation1
        '
        resources.ApplyResources(Me.lblOrientation1, "lblOrientation1")
        Me.lblOrientation1.Name = "lblOrientation1"
        '
        'lblDrawOrder1
        '
        resources.ApplyResources(Me.lblDrawOrder1, "lblDrawOrder1")
        Me.lblDrawOrder1.Name = "lblDrawOrder1"
        '
        'numDrawOrder
        '
        resources.ApplyResources(Me.numDrawOrder, "numDrawOrder")
        Me.numDrawOrder.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numDrawOrder.Name = "numDrawOrder"
        '
        'lblDrawOrder
        '
        resources.ApplyResources(Me.lblDrawOrder, "lblDrawOrder")
        Me.lblDrawOrder.Name = "lblDrawOrder"
        '
        'chkKeepProportions
        '
        resources.ApplyResources(Me.chkKeepProportions, "chkKeepProportions")
        Me.chkKeepProportions.Name = "chkKeepProportions"
        Me.chkKeepProportions.UseVisualStyleBackColor = True
        '
        'lblKeepProportions
        '
        resources.ApplyResources(Me.lblKeepProportions, "lblKeepProportions")
        Me.lblKeepProportions.Name = "lblKeepProportions"
        '
        'chkCenter
        '
        resources.ApplyResources(Me.chkCenter, "chkCenter")
        Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.UseVisualStyleBackColor = False
        '
        'picPosBitmap
        '
        resources.ApplyResources(Me.picPosBitmap, "picPosBitmap")
        Me.picPosBitmap.Name = "picPosBitmap"
        Me.picPosBitmap.TabStop = False
        '
        'picImageTopLeft
        '
        Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.imgVarie.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'picImageTopRight
        '
        Me.picImageTopRight.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = My.Resources.imgVarie.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
        '
        'picImageBottomLeft
        '
        Me.picImageBottomLeft.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = My.Resources.imgVarie.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageBottomRight
        '
        Me.picImageBottomRight.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = My.Resources.imgVarie.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageCenter
        '
        Me.picImageCenter.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        resources.ApplyResources(Me.picImageCenter, "picImageCenter")
        Me.picImageCenter.Image = My.Resources.imgVarie.attribImgCenter
        Me.picImageCenter.Name = "picImageCenter"
        Me.picImageCenter.TabStop = False
        '
        'frmAttribMapIcon
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkCenter)
        Me.Controls.Add(Me.chkKeepProportions)
        Me.Controls.Add(Me.lblKeepProportions)
        Me.Controls.Add(Me.lblDrawOrder1)
        Me.Controls.Add(Me.numDrawOrder)
        Me.Controls.Add(Me.lblDrawOrder)
        Me.Controls.Add(Me.lblOrientation1)
        Me.Controls.Add(Me.lblHeightMeters1)
        Me.Controls.Add(Me.lblWidthMeters1)
        Me.Controls.Add(Me.numHeightMeters)
        Me.Controls.Add(Me.lblHeightMeters)
        Me.Controls.Add(Me.numWidthMeters)
        Me.Controls.Add(Me.lblWidthMeters)
        Me.Controls.Add(Me.chkScalable)
        Me.Controls.Add(Me.lblScalable)
        Me.Controls.Add(Me.numOrientation)
        Me.Controls.Add(Me.lblOrientation)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.lblShapeVis)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.txtCmt)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.cmdOpenFile)
        Me.Controls.Add(Me.cmdSelectFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.cmdSelectPosBitmap)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdResetPosBitmap)
        Me.Controls.Add(Me.picPosBitmap)
        Me.Controls.Add(Me.lblPosBitmap)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtHref)
        Me.Controls.Add(Me.lblHref)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribMapIcon"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.numOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeightMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdApply As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents picImageTopLeft As PictureBox
    Friend WithEvents picImageBottomRight As PictureBox
    Friend WithEvents picImageBottomLeft As PictureBox
    Friend WithEvents picImageTopRight As PictureBox
    Friend WithEvents lblHref As Label
    Friend WithEvents txtHref As TextBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblPosBitmap As Label
    Friend WithEvents picPosBitmap As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdResetPosBitmap As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents txtFile As TextBox
    Friend WithEvents lblFile As Label
    Friend WithEvents cmdSelectFile As Button
    Friend WithEvents cmdOpenFile As Button
    Friend WithEvents txtDesc As TextBox
    Friend WithEvents lblDesc As Label
    Friend WithEvents txtCmt As TextBox
    Friend WithEvents lblCmt As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents chkVisible As CheckBox
    Friend WithEvents lblShapeVis As Label
    Friend WithEvents lblOrientation As Label
    Friend WithEvents numOrientation As NumericUpDown
    Friend WithEvents chkScalable As CheckBox
    Friend WithEvents lblScalable As Label
    Friend WithEvents numWidthMeters As NumericUpDown
    Friend WithEvents lblWidthMeters As Label
    Friend WithEvents numHeightMeters As NumericUpDown
    Friend WithEvents lblHeightMeters As Label
    Friend WithEvents lblWidthMeters1 As Label
    Friend WithEvents lblHeightMeters1 As Label
    Friend WithEvents lblOrientation1 As Label
    Friend WithEvents lblDrawOrder1 As Label
    Friend WithEvents numDrawOrder As NumericUpDown
    Friend WithEvents lblDrawOrder As Label
    Friend WithEvents chkKeepProportions As CheckBox
    Friend WithEvents lblKeepProportions As Label
    Friend WithEvents picImageCenter As PictureBox
    Friend WithEvents chkCenter As CheckBox
    Friend WithEvents cmdSelectPosBitmap As Button
End Class
