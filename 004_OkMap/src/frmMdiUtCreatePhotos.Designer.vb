Partial Friend Class frmMdiUtCreatePhotos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtCreatePhotos))
        Me.cmdCreateIndex = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cmdOutputFile = New System.Windows.Forms.Button()
        Me.cmdInputDir = New System.Windows.Forms.Button()
        Me.txtOutputFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtInputDir = New System.Windows.Forms.TextBox()
        Me.chkIncludeSubDirectories = New System.Windows.Forms.CheckBox()
        Me.chkUpdateOutputFile = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.proPho = New System.Windows.Forms.ProgressBar()
        Me.chkStoreImage = New System.Windows.Forms.CheckBox()
        Me.numPreviewWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.lblNumPhos = New System.Windows.Forms.Label()
        Me.lblPho = New System.Windows.Forms.Label()
        Me.lblTopLeftCoordinates = New System.Windows.Forms.Label()
        Me.lblBottomRightCoordinates = New System.Windows.Forms.Label()
        Me.cntCoordinate2 = New Cartography.Coordinate()
        Me.cntCoordinate1 = New Cartography.Coordinate()
        Me.gpbOutput = New System.Windows.Forms.GroupBox()
        Me.optFilePhoto = New System.Windows.Forms.RadioButton()
        Me.optFileGpx = New System.Windows.Forms.RadioButton()
        Me.grpBottom.SuspendLayout()
        CType(Me.numPreviewWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCreateIndex
        '
        resources.ApplyResources(Me.cmdCreateIndex, "cmdCreateIndex")
        Me.cmdCreateIndex.Name = "cmdCreateIndex"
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
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOutputFile
        '
        resources.ApplyResources(Me.cmdOutputFile, "cmdOutputFile")
        Me.cmdOutputFile.Name = "cmdOutputFile"
        '
        'cmdInputDir
        '
        resources.ApplyResources(Me.cmdInputDir, "cmdInputDir")
        Me.cmdInputDir.Name = "cmdInputDir"
        '
        'txtOutputFile
        '
        resources.ApplyResources(Me.txtOutputFile, "txtOutputFile")
        Me.txtOutputFile.Name = "txtOutputFile"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtInputDir
        '
        resources.ApplyResources(Me.txtInputDir, "txtInputDir")
        Me.txtInputDir.Name = "txtInputDir"
        '
        'chkIncludeSubDirectories
        '
        resources.ApplyResources(Me.chkIncludeSubDirectories, "chkIncludeSubDirectories")
        Me.chkIncludeSubDirectories.Name = "chkIncludeSubDirectories"
        Me.chkIncludeSubDirectories.UseVisualStyleBackColor = True
        '
        'chkUpdateOutputFile
        '
        resources.ApplyResources(Me.chkUpdateOutputFile, "chkUpdateOutputFile")
        Me.chkUpdateOutputFile.Name = "chkUpdateOutputFile"
        Me.chkUpdateOutputFile.UseVisualStyleBackColor = True
        '
        'proPho
        '
        resources.ApplyResources(Me.proPho, "proPho")
        Me.proPho.Name = "proPho"
        '
        'chkStoreImage
        '
        Me.chkStoreImage.Checked = True
        Me.chkStoreImage.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkStoreImage, "chkStoreImage")
        Me.chkStoreImage.Name = "chkStoreImage"
        Me.chkStoreImage.UseVisualStyleBackColor = True
        '
        'numPreviewWidth
        '
        resources.ApplyResources(Me.numPreviewWidth, "numPreviewWidth")
        Me.numPreviewWidth.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.numPreviewWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numPreviewWidth.Name = "numPreviewWidth"
        Me.numPreviewWidth.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'lblNumPhos
        '
        resources.ApplyResources(Me.lblNumPhos, "lblNumPhos")
        Me.lblNumPhos.Name = "lblNumPhos"
        '
        'lblPho
        '
        resources.ApplyResources(Me.lblPho, "lblPho")
        Me.lblPho.Name = "lblPho"
        '
        'lblTopLeftCoordinates
        '
        resources.ApplyResources(Me.lblTopLeftCoordinates, "lblTopLeftCoordinates")
        Me.lblTopLeftCoordinates.Name = "lblTopLeftCoordinates"
        '
        'lblBottomRightCoordinates
        '
        resources.ApplyResources(Me.lblBottomRightCoordinates, "lblBottomRightCoordinates")
        Me.lblBottomRightCoordinates.Name = "lblBottomRightCoordinates"
        '
        'cntCoordinate2
        '
        Me.cntCoordinate2.CodeOLC = ""
        Me.cntCoordinate2.CoordFound = Nothing
        Me.cntCoordinate2.CoordGps = Nothing
        Me.cntCoordinate2.CoordHome = Nothing
        Me.cntCoordinate2.DatumFound = Nothing
        Me.cntCoordinate2.DatumGps = Nothing
        Me.cntCoordinate2.DatumHome = Nothing
        Me.cntCoordinate2.DatumMet = Nothing
        Me.cntCoordinate2.DatumRif = CType(resources.GetObject("cntCoordinate2.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate2.DatumStd = Nothing
        Me.cntCoordinate2.DecimalDeg = 6
        Me.cntCoordinate2.DecimalMet = 1
        Me.cntCoordinate2.DecimalMin = 3
        Me.cntCoordinate2.DecimalRad = 15
        Me.cntCoordinate2.DecimalSec = 1
        Me.cntCoordinate2.DefEastWest = "E"
        Me.cntCoordinate2.DefNorthSouth = "N"
        Me.cntCoordinate2.LatitudeDeg = Double.MinValue
        Me.cntCoordinate2.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate2.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate2.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate2.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate2.LatitudeRad = Double.MinValue
        Me.cntCoordinate2.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate2, "cntCoordinate2")
        Me.cntCoordinate2.LongitudeDeg = Double.MinValue
        Me.cntCoordinate2.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate2.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate2.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate2.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate2.LongitudeRad = Double.MinValue
        Me.cntCoordinate2.LongitudeUTM = Double.MinValue
        Me.cntCoordinate2.MetricAdvise = Nothing
        Me.cntCoordinate2.MetX = Double.MinValue
        Me.cntCoordinate2.MetY = Double.MinValue
        Me.cntCoordinate2.Name = "cntCoordinate2"
        Me.cntCoordinate2.OnlyRead = False
        Me.cntCoordinate2.PlaceOLC = ""
        Me.cntCoordinate2.ProjectionMet = Nothing
        Me.cntCoordinate2.ProxyHost = ""
        Me.cntCoordinate2.ProxyPassword = ""
        Me.cntCoordinate2.ProxyPort = 0
        Me.cntCoordinate2.ProxyUserName = ""
        Me.cntCoordinate2.Q15DegGeoRef = ""
        Me.cntCoordinate2.Q1DegGeoRef = ""
        Me.cntCoordinate2.SQ100000MGRS = ""
        Me.cntCoordinate2.SQ100000USNG = ""
        Me.cntCoordinate2.TabSelected = 0
        Me.cntCoordinate2.Theme = "light"
        Me.cntCoordinate2.XBNG = Integer.MinValue
        Me.cntCoordinate2.XECEF = Double.MinValue
        Me.cntCoordinate2.XIG = Integer.MinValue
        Me.cntCoordinate2.XMGRS = Integer.MinValue
        Me.cntCoordinate2.XUSNG = Integer.MinValue
        Me.cntCoordinate2.YBNG = Integer.MinValue
        Me.cntCoordinate2.YECEF = Double.MinValue
        Me.cntCoordinate2.YIG = Integer.MinValue
        Me.cntCoordinate2.YMGRS = Integer.MinValue
        Me.cntCoordinate2.YUSNG = Integer.MinValue
        Me.cntCoordinate2.ZECEF = Double.MinValue
        Me.cntCoordinate2.ZoneBNG = ""
        Me.cntCoordinate2.ZoneIG = ""
        Me.cntCoordinate2.ZoneMGRS = ""
        Me.cntCoordinate2.ZoneNSUTM = "N"c
        Me.cntCoordinate2.ZoneUSNG = ""
        Me.cntCoordinate2.ZoneUTM = ""
        '
        'cntCoordinate1
        '
        Me.cntCoordinate1.CodeOLC = ""
        Me.cntCoordinate1.CoordFound = Nothing
        Me.cntCoordinate1.CoordGps = Nothing
        Me.cntCoordinate1.CoordHome = Nothing
        Me.cntCoordinate1.DatumFound = Nothing
        Me.cntCoordinate1.DatumGps = Nothing
        Me.cntCoordinate1.DatumHome = Nothing
        Me.cntCoordinate1.DatumMet = Nothing
        Me.cntCoordinate1.DatumRif = CType(resources.GetObject("cntCoordinate1.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate1.DatumStd = Nothing
        Me.cntCoordinate1.DecimalDeg = 6
        Me.cntCoordinate1.DecimalMet = 1
        Me.cntCoordinate1.DecimalMin = 3
        Me.cntCoordinate1.DecimalRad = 15
        Me.cntCoordinate1.DecimalSec = 1
        Me.cntCoordinate1.DefEastWest = "E"
        Me.cntCoordinate1.DefNorthSouth = "N"
        Me.cntCoordinate1.LatitudeDeg = Double.MinValue
        Me.cntCoordinate1.LatitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMMMin = Double.MinValue
        Me.cntCoordinate1.LatitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMSMin = Integer.MinValue
        Me.cntCoordinate1.LatitudeDMSSec = Double.MinValue
        Me.cntCoordinate1.LatitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate1.LatitudeRad = Double.MinValue
        Me.cntCoordinate1.LatitudeUTM = Double.MinValue
        resources.ApplyResources(Me.cntCoordinate1, "cntCoordinate1")
        Me.cntCoordinate1.LongitudeDeg = Double.MinValue
        Me.cntCoordinate1.LongitudeDMMDeg = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMMMin = Double.MinValue
        Me.cntCoordinate1.LongitudeDMSDeg = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMSMin = Integer.MinValue
        Me.cntCoordinate1.LongitudeDMSSec = Double.MinValue
        Me.cntCoordinate1.LongitudeGeoRef = CType(-32768, Short)
        Me.cntCoordinate1.LongitudeRad = Double.MinValue
        Me.cntCoordinate1.LongitudeUTM = Double.MinValue
        Me.cntCoordinate1.MetricAdvise = Nothing
        Me.cntCoordinate1.MetX = Double.MinValue
        Me.cntCoordinate1.MetY = Double.MinValue
        Me.cntCoordinate1.Name = "cntCoordinate1"
        Me.cntCoordinate1.OnlyRead = False
        Me.cntCoordinate1.PlaceOLC = ""
        Me.cntCoordinate1.ProjectionMet = Nothing
        Me.cntCoordinate1.ProxyHost = ""
        Me.cntCoordinate1.ProxyPassword = ""
        Me.cntCoordinate1.ProxyPort = 0
        Me.cntCoordinate1.ProxyUserName = ""
        Me.cntCoordinate1.Q15DegGeoRef = ""
        Me.cntCoordinate1.Q1DegGeoRef = ""
        Me.cntCoordinate1.SQ100000MGRS = ""
        Me.cntCoordinate1.SQ100000USNG = ""
        Me.cntCoordinate1.TabSelected = 0
        Me.cntCoordinate1.Theme = "light"
        Me.cntCoordinate1.XBNG = Integer.MinValue
        Me.cntCoordinate1.XECEF = Double.MinValue
        Me.cntCoordinate1.XIG = Integer.MinValue
        Me.cntCoordinate1.XMGRS = Integer.MinValue
        Me.cntCoordinate1.XUSNG = Integer.MinValue
        Me.cntCoordinate1.YBNG = Integer.MinValue
        Me.cntCoordinate1.YECEF = Double.MinValue
        Me.cntCoordinate1.YIG = Integer.MinValue
        Me.cntCoordinate1.YMGRS = Integer.MinValue
        Me.cntCoordinate1.YUSNG = Integer.MinValue
        Me.cntCoordinate1.ZECEF = Double.MinValue
        Me.cntCoordinate1.ZoneBNG = ""
        Me.cntCoordinate1.ZoneIG = ""
        Me.cntCoordinate1.ZoneMGRS = ""
        Me.cntCoordinate1.ZoneNSUTM = "N"c
        Me.cntCoordinate1.ZoneUSNG = ""
        Me.cntCoordinate1.ZoneUTM = ""
        '
        'gpbOutput
        '
        Me.gpbOutput.Controls.Add(Me.optFilePhoto)
        Me.gpbOutput.Controls.Add(Me.optFileGpx)
        Me.gpbOutput.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gpbOutput, "gpbOutput")
        Me.gpbOutput.Name = "gpbOutput"
        Me.gpbOutput.TabStop = False
        '
        'optFilePhoto
        '
        resources.ApplyResources(Me.optFilePhoto, "optFilePhoto")
        Me.optFilePhoto.Name = "optFilePhoto"
        Me.optFilePhoto.UseVisualStyleBackColor = True
        '
        'optFileGpx
        '
        resources.ApplyResources(Me.optFileGpx, "optFileGpx")
        Me.optFileGpx.Checked = True
        Me.optFileGpx.Name = "optFileGpx"
        Me.optFileGpx.TabStop = True
        Me.optFileGpx.UseVisualStyleBackColor = True
        '
        'frmMdiUtCreatePhotos
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.gpbOutput)
        Me.Controls.Add(Me.lblTopLeftCoordinates)
        Me.Controls.Add(Me.lblBottomRightCoordinates)
        Me.Controls.Add(Me.cntCoordinate2)
        Me.Controls.Add(Me.cntCoordinate1)
        Me.Controls.Add(Me.lblNumPhos)
        Me.Controls.Add(Me.lblPho)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.numPreviewWidth)
        Me.Controls.Add(Me.chkStoreImage)
        Me.Controls.Add(Me.proPho)
        Me.Controls.Add(Me.chkUpdateOutputFile)
        Me.Controls.Add(Me.chkIncludeSubDirectories)
        Me.Controls.Add(Me.cmdOutputFile)
        Me.Controls.Add(Me.cmdInputDir)
        Me.Controls.Add(Me.txtOutputFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtInputDir)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdCreateIndex)
        Me.Controls.Add(Me.cmdCancel)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtCreatePhotos"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numPreviewWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbOutput.ResumeLayout(False)
        Me.gpbOutput.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdCreateIndex As Button
    Friend WithEvents grpBottom As GroupBox
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdOutputFile As Button
    Friend WithEvents cmdInputDir As Button
    Friend WithEvents txtOutputFile As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtInputDir As TextBox
    Friend WithEvents chkIncludeSubDirectories As CheckBox
    Friend WithEvents chkUpdateOutputFile As CheckBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents proPho As ProgressBar
    Friend WithEvents cmdCancel As Button
    Friend WithEvents chkStoreImage As CheckBox
    Friend WithEvents numPreviewWidth As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents txtInfo As TextBox
    Friend WithEvents cmdCopyToClipboard As Button
    Friend WithEvents lblNumPhos As Label
    Friend WithEvents lblPho As Label
    Friend WithEvents lblTopLeftCoordinates As Label
    Friend WithEvents lblBottomRightCoordinates As Label
    Friend WithEvents cntCoordinate2 As Cartography.Coordinate
    Friend WithEvents cntCoordinate1 As Cartography.Coordinate
    Friend WithEvents gpbOutput As GroupBox
    Friend WithEvents optFilePhoto As RadioButton
    Friend WithEvents optFileGpx As RadioButton
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class
