Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribMapIcon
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribMapIcon))
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.lblHref = New System.Windows.Forms.Label()
        Me.txtHref = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPosBitmap = New System.Windows.Forms.Label()
        Me.picPosBitmap = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdResetPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectPosBitmap = New System.Windows.Forms.Button()
        Me.cmdSelectFile = New System.Windows.Forms.Button()
        Me.cmdOpenFile = New System.Windows.Forms.Button()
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
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWidthMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeightMeters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDrawOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImageTopLeft
        '
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.Immagini.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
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
        'picImageBottomRight
        '
        resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
        Me.picImageBottomRight.Image = My.Resources.Immagini.attribImgBottomRight
        Me.picImageBottomRight.Name = "picImageBottomRight"
        Me.picImageBottomRight.TabStop = False
        '
        'picImageBottomLeft
        '
        resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
        Me.picImageBottomLeft.Image = My.Resources.Immagini.attribImgBottomLeft
        Me.picImageBottomLeft.Name = "picImageBottomLeft"
        Me.picImageBottomLeft.TabStop = False
        '
        'picImageTopRight
        '
        resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
        Me.picImageTopRight.Image = My.Resources.Immagini.attribImgTopRight
        Me.picImageTopRight.Name = "picImageTopRight"
        Me.picImageTopRight.TabStop = False
        '
        'lblHref
        '
        resources.ApplyResources(Me.lblHref, "lblHref")
        Me.lblHref.BackColor = System.Drawing.Color.Yellow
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
        Me.lblTitle.BackColor = System.Drawing.Color.Yellow
        Me.lblTitle.Name = "lblTitle"
        '
        'lblPosBitmap
        '
        resources.ApplyResources(Me.lblPosBitmap, "lblPosBitmap")
        Me.lblPosBitmap.BackColor = System.Drawing.Color.Yellow
        Me.lblPosBitmap.Name = "lblPosBitmap"
        '
        'picPosBitmap
        '
        Me.picPosBitmap.BackColor = System.Drawing.Color.Yellow
        Me.picPosBitmap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picPosBitmap, "picPosBitmap")
        Me.picPosBitmap.MaximumSize = New System.Drawing.Size(60, 60)
        Me.picPosBitmap.Name = "picPosBitmap"
        Me.picPosBitmap.TabStop = False
        '
        'cmdResetPosBitmap
        '
        resources.ApplyResources(Me.cmdResetPosBitmap, "cmdResetPosBitmap")
        Me.cmdResetPosBitmap.Image = My.Resources.Immagini.clear
        Me.cmdResetPosBitmap.Name = "cmdResetPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdResetPosBitmap, resources.GetString("cmdResetPosBitmap.ToolTip"))
        '
        'cmdSelectPosBitmap
        '
        resources.ApplyResources(Me.cmdSelectPosBitmap, "cmdSelectPosBitmap")
        Me.cmdSelectPosBitmap.Image = My.Resources.Immagini.combo
        Me.cmdSelectPosBitmap.Name = "cmdSelectPosBitmap"
        Me.ToolTip1.SetToolTip(Me.cmdSelectPosBitmap, resources.GetString("cmdSelectPosBitmap.ToolTip"))
        '
        'cmdSelectFile
        '
        resources.ApplyResources(Me.cmdSelectFile, "cmdSelectFile")
        Me.cmdSelectFile.Image = My.Resources.Immagini.combo
        Me.cmdSelectFile.Name = "cmdSelectFile"
        Me.ToolTip1.SetToolTip(Me.cmdSelectFile, resources.GetString("cmdSelectFile.ToolTip"))
        '
        'cmdOpenFile
        '
        resources.ApplyResources(Me.cmdOpenFile, "cmdOpenFile")
        Me.cmdOpenFile.Image = My.Resources.Immagini.open
        Me.cmdOpenFile.Name = "cmdOpenFile"
        Me.ToolTip1.SetToolTip(Me.cmdOpenFile, resources.GetString("cmdOpenFile.ToolTip"))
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
        Me.lblFile.BackColor = System.Drawing.Color.Yellow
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
        Me.lblDesc.BackColor = System.Drawing.Color.Yellow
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
        Me.lblCmt.BackColor = System.Drawing.Color.Yellow
        Me.lblCmt.Name = "lblCmt"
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
        'lblShapeVis
        '
        resources.ApplyResources(Me.lblShapeVis, "lblShapeVis")
        Me.lblShapeVis.BackColor = System.Drawing.Color.Yellow
        Me.lblShapeVis.Name = "lblShapeVis"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblOrientation
        '
        resources.ApplyResources(Me.lblOrientation, "lblOrientation")
        Me.lblOrientation.BackColor = System.Drawing.Color.Yellow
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
        Me.chkScalable.BackColor = System.Drawing.Color.Yellow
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
        Me.lblScalable.BackColor = System.Drawing.Color.Yellow
        Me.lblScalable.Name = "lblScalable"
        '
        'numWidthMeters
        '
        Me.numWidthMeters.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numWidthMeters, "numWidthMeters")
        Me.numWidthMeters.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numWidthMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWidthMeters.Name = "numWidthMeters"
        Me.numWidthMeters.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWidthMeters
        '
        resources.ApplyResources(Me.lblWidthMeters, "lblWidthMeters")
        Me.lblWidthMeters.BackColor = System.Drawing.Color.Yellow
        Me.lblWidthMeters.Name = "lblWidthMeters"
        '
        'numHeightMeters
        '
        Me.numHeightMeters.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numHeightMeters, "numHeightMeters")
        Me.numHeightMeters.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numHeightMeters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHeightMeters.Name = "numHeightMeters"
        Me.numHeightMeters.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblHeightMeters
        '
        resources.ApplyResources(Me.lblHeightMeters, "lblHeightMeters")
        Me.lblHeightMeters.BackColor = System.Drawing.Color.Yellow
        Me.lblHeightMeters.Name = "lblHeightMeters"
        '
        'lblWidthMeters1
        '
        resources.ApplyResources(Me.lblWidthMeters1, "lblWidthMeters1")
        Me.lblWidthMeters1.BackColor = System.Drawing.Color.Yellow
        Me.lblWidthMeters1.Name = "lblWidthMeters1"
        '
        'lblHeightMeters1
        '
        resources.ApplyResources(Me.lblHeightMeters1, "lblHeightMeters1")
        Me.lblHeightMeters1.BackColor = System.Drawing.Color.Yellow
        Me.lblHeightMeters1.Name = "lblHeightMeters1"
        '
        'lblOrientation1
        '
        resources.ApplyResources(Me.lblOrientation1, "lblOrientation1")
        Me.lblOrientation1.BackColor = System.Drawing.Color.Yellow
        Me.lblOrientation1.Name = "lblOrientation1"
        '
        'lblDrawOrder1
        '
        resources.ApplyResources(Me.lblDrawOrder1, "lblDrawOrder1")
        Me.lblDrawOrder1.BackColor = System.Drawing.Color.Yellow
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
        Me.lblDrawOrder.BackColor = System.Drawing.Color.Yellow
        Me.lblDrawOrder.Name = "lblDrawOrder"
        '
        'chkKeepProportions
        '
        Me.chkKeepProportions.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.chkKeepProportions, "chkKeepProportions")
        Me.chkKeepProportions.Name = "chkKeepProportions"
        Me.chkKeepProportions.UseVisualStyleBackColor = True
        '
        'lblKeepProportions
        '
        resources.ApplyResources(Me.lblKeepProportions, "lblKeepProportions")
        Me.lblKeepProportions.BackColor = System.Drawing.Color.Yellow
        Me.lblKeepProportions.Name = "lblKeepProportions"
        '
        'frmAttribMapIcon
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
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
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribMapIcon"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPosBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWidthMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeightMeters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents txtHref As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblPosBitmap As System.Windows.Forms.Label
    Friend WithEvents picPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdResetPosBitmap As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents cmdSelectFile As System.Windows.Forms.Button
    Friend WithEvents cmdOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtCmt As System.Windows.Forms.TextBox
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblShapeVis As System.Windows.Forms.Label
    Friend WithEvents lblOrientation As System.Windows.Forms.Label
    Friend WithEvents numOrientation As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkScalable As System.Windows.Forms.CheckBox
    Friend WithEvents lblScalable As System.Windows.Forms.Label
    Friend WithEvents numWidthMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWidthMeters As System.Windows.Forms.Label
    Friend WithEvents numHeightMeters As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHeightMeters As System.Windows.Forms.Label
    Friend WithEvents lblWidthMeters1 As System.Windows.Forms.Label
    Friend WithEvents lblHeightMeters1 As System.Windows.Forms.Label
    Friend WithEvents lblOrientation1 As System.Windows.Forms.Label
    Friend WithEvents lblDrawOrder1 As System.Windows.Forms.Label
    Friend WithEvents numDrawOrder As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDrawOrder As System.Windows.Forms.Label
    Friend WithEvents chkKeepProportions As System.Windows.Forms.CheckBox
    Friend WithEvents lblKeepProportions As System.Windows.Forms.Label
    Friend WithEvents cmdSelectPosBitmap As System.Windows.Forms.Button
End Class
End Namespace
