Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribTrackPoint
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
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents lblSym As System.Windows.Forms.Label
    Friend WithEvents lblSrc As System.Windows.Forms.Label
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents lblEle As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSrc As System.Windows.Forms.TextBox
    Friend WithEvents txtHref As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents txtEle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtSym As System.Windows.Forms.TextBox
    Friend WithEvents cmdSym As System.Windows.Forms.Button
    Friend WithEvents cmdSelLocation As System.Windows.Forms.Button
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDateTime As System.Windows.Forms.TextBox
    Friend WithEvents CntCoordinateWpt As Cartography.Coordinate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribTrackPoint))
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox
        Me.lblSym = New System.Windows.Forms.Label
        Me.lblSrc = New System.Windows.Forms.Label
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblCmt = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.cmdApply = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtCmt = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox
        Me.picImageTopRight = New System.Windows.Forms.PictureBox
        Me.lblHref = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.lblEle = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtSrc = New System.Windows.Forms.TextBox
        Me.txtHref = New System.Windows.Forms.TextBox
        Me.txtType = New System.Windows.Forms.TextBox
        Me.txtEle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.CntCoordinateWpt = New Cartography.Coordinate
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSym = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtSym = New System.Windows.Forms.TextBox
        Me.cmdSelLocation = New System.Windows.Forms.Button
        Me.lblScale = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDateTime = New System.Windows.Forms.TextBox
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImageTopLeft
        '
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.Immagini.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'lblSym
        '
        resources.ApplyResources(Me.lblSym, "lblSym")
        Me.lblSym.BackColor = System.Drawing.Color.Yellow
        Me.lblSym.Name = "lblSym"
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
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.BackColor = System.Drawing.Color.Yellow
        Me.lblName.Name = "lblName"
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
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
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.BackColor = System.Drawing.Color.Yellow
        Me.lblType.Name = "lblType"
        '
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.BackColor = System.Drawing.Color.Yellow
        Me.lblEle.Name = "lblEle"
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.Name = "txtDesc"
        '
        'txtSrc
        '
        resources.ApplyResources(Me.txtSrc, "txtSrc")
        Me.txtSrc.Name = "txtSrc"
        '
        'txtHref
        '
        resources.ApplyResources(Me.txtHref, "txtHref")
        Me.txtHref.Name = "txtHref"
        '
        'txtType
        '
        resources.ApplyResources(Me.txtType, "txtType")
        Me.txtType.Name = "txtType"
        '
        'txtEle
        '
        resources.ApplyResources(Me.txtEle, "txtEle")
        Me.txtEle.Name = "txtEle"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.BackColor = System.Drawing.Color.Yellow
        Me.lblTitle.Name = "lblTitle"
        '
        'CntCoordinateWpt
        '
        Me.CntCoordinateWpt.BackColor = System.Drawing.Color.Yellow
        Me.CntCoordinateWpt.DatumAlt = CType(resources.GetObject("CntCoordinateWpt.DatumAlt"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateWpt.DatumRif = CType(resources.GetObject("CntCoordinateWpt.DatumRif"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateWpt.DecimalAlt = 1
        Me.CntCoordinateWpt.DecimalDeg = 6
        Me.CntCoordinateWpt.DecimalMin = 3
        Me.CntCoordinateWpt.DecimalRad = 15
        Me.CntCoordinateWpt.DecimalSec = 1
        Me.CntCoordinateWpt.LatitudeAlt = System.Double.MinValue
        Me.CntCoordinateWpt.LatitudeDeg = System.Double.MinValue
        Me.CntCoordinateWpt.LatitudeDMMDeg = System.Int32.MinValue
        Me.CntCoordinateWpt.LatitudeDMMMin = System.Double.MinValue
        Me.CntCoordinateWpt.LatitudeDMSDeg = System.Int32.MinValue
        Me.CntCoordinateWpt.LatitudeDMSMin = System.Int32.MinValue
        Me.CntCoordinateWpt.LatitudeDMSSec = System.Double.MinValue
        Me.CntCoordinateWpt.LatitudeGeoRef = CType(-32768, Short)
        Me.CntCoordinateWpt.LatitudeRad = System.Double.MinValue
        Me.CntCoordinateWpt.LatitudeUTM = System.Double.MinValue
        resources.ApplyResources(Me.CntCoordinateWpt, "CntCoordinateWpt")
        Me.CntCoordinateWpt.LongitudeAlt = System.Double.MinValue
        Me.CntCoordinateWpt.LongitudeDeg = System.Double.MinValue
        Me.CntCoordinateWpt.LongitudeDMMDeg = System.Int32.MinValue
        Me.CntCoordinateWpt.LongitudeDMMMin = System.Double.MinValue
        Me.CntCoordinateWpt.LongitudeDMSDeg = System.Int32.MinValue
        Me.CntCoordinateWpt.LongitudeDMSMin = System.Int32.MinValue
        Me.CntCoordinateWpt.LongitudeDMSSec = System.Double.MinValue
        Me.CntCoordinateWpt.LongitudeGeoRef = CType(-32768, Short)
        Me.CntCoordinateWpt.LongitudeRad = System.Double.MinValue
        Me.CntCoordinateWpt.LongitudeUTM = System.Double.MinValue
        Me.CntCoordinateWpt.Name = "CntCoordinateWpt"
        Me.CntCoordinateWpt.OnlyRead = False
        Me.CntCoordinateWpt.ProjectionAlt = Nothing
        Me.CntCoordinateWpt.Q15DegGeoRef = ""
        Me.CntCoordinateWpt.Q1DegGeoRef = ""
        Me.CntCoordinateWpt.SQ100000USNG = ""
        Me.CntCoordinateWpt.TabSelected = 0
        Me.CntCoordinateWpt.XBNG = System.Int32.MinValue
        Me.CntCoordinateWpt.XECEF = System.Double.MinValue
        Me.CntCoordinateWpt.XIG = System.Int32.MinValue
        Me.CntCoordinateWpt.XUSNG = System.Int32.MinValue
        Me.CntCoordinateWpt.YBNG = System.Int32.MinValue
        Me.CntCoordinateWpt.YECEF = System.Double.MinValue
        Me.CntCoordinateWpt.YIG = System.Int32.MinValue
        Me.CntCoordinateWpt.YUSNG = System.Int32.MinValue
        Me.CntCoordinateWpt.ZECEF = System.Double.MinValue
        Me.CntCoordinateWpt.ZoneBNG = ""
        Me.CntCoordinateWpt.ZoneIG = ""
        Me.CntCoordinateWpt.ZoneNSUTM = CType("N", Char)
        Me.CntCoordinateWpt.ZoneUSNG = ""
        Me.CntCoordinateWpt.ZoneUTM = ""
        '
        'cmdSym
        '
        resources.ApplyResources(Me.cmdSym, "cmdSym")
        Me.cmdSym.Name = "cmdSym"
        Me.ToolTip1.SetToolTip(Me.cmdSym, resources.GetString("cmdSym.ToolTip"))
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'txtSym
        '
        resources.ApplyResources(Me.txtSym, "txtSym")
        Me.txtSym.Name = "txtSym"
        '
        'cmdSelLocation
        '
        resources.ApplyResources(Me.cmdSelLocation, "cmdSelLocation")
        Me.cmdSelLocation.Name = "cmdSelLocation"
        Me.cmdSelLocation.UseVisualStyleBackColor = True
        '
        'lblScale
        '
        Me.lblScale.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.lblScale, "lblScale")
        Me.lblScale.Name = "lblScale"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Name = "Label1"
        '
        'txtDateTime
        '
        resources.ApplyResources(Me.txtDateTime, "txtDateTime")
        Me.txtDateTime.Name = "txtDateTime"
        '
        'frmAttribTrackPoint
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.txtDateTime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblScale)
        Me.Controls.Add(Me.cmdSelLocation)
        Me.Controls.Add(Me.cmdSym)
        Me.Controls.Add(Me.txtSym)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.CntCoordinateWpt)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtEle)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.txtHref)
        Me.Controls.Add(Me.txtSrc)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.lblEle)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblHref)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtCmt)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.lblSym)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribTrackPoint"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
