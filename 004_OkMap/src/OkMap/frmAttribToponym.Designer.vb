Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttribToponym
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (components IsNot Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribToponym))
        Me.lblSrc = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblCmt = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtType1 = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
        Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
        Me.picImageTopRight = New System.Windows.Forms.PictureBox()
        Me.lblEle = New System.Windows.Forms.Label()
        Me.txtType2 = New System.Windows.Forms.TextBox()
        Me.txtType3 = New System.Windows.Forms.TextBox()
        Me.txtEle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVisibile = New System.Windows.Forms.Label()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdSelLocation = New System.Windows.Forms.Button()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
        Me.CntCoordinateTop = New Cartography.Coordinate()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'txtType1
        '
        resources.ApplyResources(Me.txtType1, "txtType1")
        Me.txtType1.Name = "txtType1"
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
        'lblEle
        '
        resources.ApplyResources(Me.lblEle, "lblEle")
        Me.lblEle.BackColor = System.Drawing.Color.Yellow
        Me.lblEle.Name = "lblEle"
        '
        'txtType2
        '
        resources.ApplyResources(Me.txtType2, "txtType2")
        Me.txtType2.Name = "txtType2"
        '
        'txtType3
        '
        resources.ApplyResources(Me.txtType3, "txtType3")
        Me.txtType3.Name = "txtType3"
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
        'lblVisibile
        '
        resources.ApplyResources(Me.lblVisibile, "lblVisibile")
        Me.lblVisibile.BackColor = System.Drawing.Color.Yellow
        Me.lblVisibile.Name = "lblVisibile"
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
        'picImageTopLeft
        '
        resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
        Me.picImageTopLeft.Image = My.Resources.Immagini.attribImgTopLeft
        Me.picImageTopLeft.Name = "picImageTopLeft"
        Me.picImageTopLeft.TabStop = False
        '
        'CntCoordinateTop
        '
        Me.CntCoordinateTop.BackColor = System.Drawing.Color.Yellow
        Me.CntCoordinateTop.DatumAlt = CType(resources.GetObject("CntCoordinateTop.DatumAlt"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateTop.DatumRif = CType(resources.GetObject("CntCoordinateTop.DatumRif"), Cartography.XsdDatums.datumType)
        Me.CntCoordinateTop.DecimalAlt = 1
        Me.CntCoordinateTop.DecimalDeg = 6
        Me.CntCoordinateTop.DecimalMin = 3
        Me.CntCoordinateTop.DecimalRad = 15
        Me.CntCoordinateTop.DecimalSec = 1
        Me.CntCoordinateTop.LatitudeAlt = Double.MinValue
        Me.CntCoordinateTop.LatitudeDeg = Double.MinValue
        Me.CntCoordinateTop.LatitudeDMMDeg = Integer.MinValue
        Me.CntCoordinateTop.LatitudeDMMMin = Double.MinValue
        Me.CntCoordinateTop.LatitudeDMSDeg = Integer.MinValue
        Me.CntCoordinateTop.LatitudeDMSMin = Integer.MinValue
        Me.CntCoordinateTop.LatitudeDMSSec = Double.MinValue
        Me.CntCoordinateTop.LatitudeGeoRef = CType(-32768, Short)
        Me.CntCoordinateTop.LatitudeRad = Double.MinValue
        Me.CntCoordinateTop.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.CntCoordinateTop, "CntCoordinateTop")
        Me.CntCoordinateTop.LongitudeAlt = Double.MinValue
        Me.CntCoordinateTop.LongitudeDeg = Double.MinValue
        Me.CntCoordinateTop.LongitudeDMMDeg = Integer.MinValue
        Me.CntCoordinateTop.LongitudeDMMMin = Double.MinValue
        Me.CntCoordinateTop.LongitudeDMSDeg = Integer.MinValue
        Me.CntCoordinateTop.LongitudeDMSMin = Integer.MinValue
        Me.CntCoordinateTop.LongitudeDMSSec = Double.MinValue
        Me.CntCoordinateTop.LongitudeGeoRef = CType(-32768, Short)
        Me.CntCoordinateTop.LongitudeRad = Double.MinValue
        Me.CntCoordinateTop.LongitudeUTM = Double.MinValue
        Me.CntCoordinateTop.Name = "CntCoordinateTop"
        Me.CntCoordinateTop.OnlyRead = False
        Me.CntCoordinateTop.ProjectionAlt = Nothing
        Me.CntCoordinateTop.Q15DegGeoRef = ""
        Me.CntCoordinateTop.Q1DegGeoRef = ""
        Me.CntCoordinateTop.SQ100000USNG = ""
        Me.CntCoordinateTop.TabSelected = 0
        Me.CntCoordinateTop.XBNG = Integer.MinValue
        Me.CntCoordinateTop.XECEF = Double.MinValue
        Me.CntCoordinateTop.XIG = Integer.MinValue
        Me.CntCoordinateTop.XUSNG = Integer.MinValue
        Me.CntCoordinateTop.YBNG = Integer.MinValue
        Me.CntCoordinateTop.YECEF = Double.MinValue
        Me.CntCoordinateTop.YIG = Integer.MinValue
        Me.CntCoordinateTop.YUSNG = Integer.MinValue
        Me.CntCoordinateTop.ZECEF = Double.MinValue
        Me.CntCoordinateTop.ZoneBNG = ""
        Me.CntCoordinateTop.ZoneIG = ""
        Me.CntCoordinateTop.ZoneNSUTM = "N"c
        Me.CntCoordinateTop.ZoneUSNG = ""
        Me.CntCoordinateTop.ZoneUTM = ""
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmAttribToponym
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblScale)
        Me.Controls.Add(Me.cmdSelLocation)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.CntCoordinateTop)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.lblVisibile)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtEle)
        Me.Controls.Add(Me.txtType3)
        Me.Controls.Add(Me.txtType2)
        Me.Controls.Add(Me.lblEle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtType1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblCmt)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picImageTopRight)
        Me.Controls.Add(Me.picImageBottomLeft)
        Me.Controls.Add(Me.picImageBottomRight)
        Me.Controls.Add(Me.picImageTopLeft)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmAttribToponym"
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 0)
        CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents picImageBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblCmt As System.Windows.Forms.Label
    Friend WithEvents lblSrc As System.Windows.Forms.Label
    Friend WithEvents lblEle As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtType1 As System.Windows.Forms.TextBox
    Friend WithEvents txtType2 As System.Windows.Forms.TextBox
    Friend WithEvents txtType3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVisibile As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSelLocation As System.Windows.Forms.Button
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents picImageTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents CntCoordinateTop As Cartography.Coordinate
End Class
End Namespace
