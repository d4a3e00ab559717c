Namespace OkMap
Partial Class frmMdiUtGeocoding
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdGeocoding As System.Windows.Forms.Button
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents cntCoordinate As Cartography.Coordinate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdReverseGeocoding As System.Windows.Forms.Button
    Friend WithEvents cmdSelCoordinates As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtGeocoding))
        Me.Label3 = New System.Windows.Forms.Label
        Me.grpBottom = New System.Windows.Forms.GroupBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cmdGeocoding = New System.Windows.Forms.Button
        Me.lblResult = New System.Windows.Forms.Label
        Me.cntCoordinate = New Cartography.Coordinate
        Me.cmdReverseGeocoding = New System.Windows.Forms.Button
        Me.cmdSelCoordinates = New System.Windows.Forms.Button
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Name = "Label3"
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
        'txtSearch
        '
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'cmdGeocoding
        '
        resources.ApplyResources(Me.cmdGeocoding, "cmdGeocoding")
        Me.cmdGeocoding.Name = "cmdGeocoding"
        '
        'lblResult
        '
        resources.ApplyResources(Me.lblResult, "lblResult")
        Me.lblResult.Name = "lblResult"
        '
        'cntCoordinate
        '
        Me.cntCoordinate.DatumMet = CType(resources.GetObject("cntCoordinate.DatumAlt"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DatumRif = CType(resources.GetObject("cntCoordinate.DatumRif"), Cartography.XsdDatums.datumType)
        Me.cntCoordinate.DecimalMet = 1
        Me.cntCoordinate.DecimalDeg = 6
        Me.cntCoordinate.DecimalMin = 3
        Me.cntCoordinate.DecimalRad = 15
        Me.cntCoordinate.DecimalSec = 1
        Me.cntCoordinate.MetY = -1.7976931348623157E+308
        Me.cntCoordinate.LatitudeDeg = -1.7976931348623157E+308
        Me.cntCoordinate.LatitudeDMMDeg = -2147483648
        Me.cntCoordinate.LatitudeDMMMin = -1.7976931348623157E+308
        Me.cntCoordinate.LatitudeDMSDeg = -2147483648
        Me.cntCoordinate.LatitudeDMSMin = -2147483648
        Me.cntCoordinate.LatitudeDMSSec = -1.7976931348623157E+308
        Me.cntCoordinate.LatitudeGeoRef = -32768
        Me.cntCoordinate.LatitudeRad = -1.7976931348623157E+308
        Me.cntCoordinate.LatitudeUTM = -1.7976931348623157E+308
        resources.ApplyResources(Me.cntCoordinate, "cntCoordinate")
        Me.cntCoordinate.MetX = -1.7976931348623157E+308
        Me.cntCoordinate.LongitudeDeg = -1.7976931348623157E+308
        Me.cntCoordinate.LongitudeDMMDeg = -2147483648
        Me.cntCoordinate.LongitudeDMMMin = -1.7976931348623157E+308
        Me.cntCoordinate.LongitudeDMSDeg = -2147483648
        Me.cntCoordinate.LongitudeDMSMin = -2147483648
        Me.cntCoordinate.LongitudeDMSSec = -1.7976931348623157E+308
        Me.cntCoordinate.LongitudeGeoRef = -32768
        Me.cntCoordinate.LongitudeRad = -1.7976931348623157E+308
        Me.cntCoordinate.LongitudeUTM = -1.7976931348623157E+308
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.OnlyRead = False
        Me.cntCoordinate.ProjectionMet = Nothing
        Me.cntCoordinate.Q15DegGeoRef = ""
        Me.cntCoordinate.Q1DegGeoRef = ""
        Me.cntCoordinate.SQ100000USNG = ""
        Me.cntCoordinate.TabSelected = 0
        Me.cntCoordinate.XBNG = -2147483648
        Me.cntCoordinate.XECEF = -1.7976931348623157E+308
        Me.cntCoordinate.XIG = -2147483648
        Me.cntCoordinate.XUSNG = -2147483648
        Me.cntCoordinate.YBNG = -2147483648
        Me.cntCoordinate.YECEF = -1.7976931348623157E+308
        Me.cntCoordinate.YIG = -2147483648
        Me.cntCoordinate.YUSNG = -2147483648
        Me.cntCoordinate.ZECEF = -1.7976931348623157E+308
        Me.cntCoordinate.ZoneBNG = ""
        Me.cntCoordinate.ZoneIG = ""
        Me.cntCoordinate.ZoneNSUTM = Global.Microsoft.VisualBasic.ChrW(78)
        Me.cntCoordinate.ZoneUSNG = ""
        Me.cntCoordinate.ZoneUTM = ""
        '
        'cmdReverseGeocoding
        '
        resources.ApplyResources(Me.cmdReverseGeocoding, "cmdReverseGeocoding")
        Me.cmdReverseGeocoding.Name = "cmdReverseGeocoding"
        '
        'cmdSelCoordinates
        '
        resources.ApplyResources(Me.cmdSelCoordinates, "cmdSelCoordinates")
        Me.cmdSelCoordinates.Name = "cmdSelCoordinates"
        '
        'frmMdiUtGeocoding
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmdSelCoordinates)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdReverseGeocoding)
        Me.Controls.Add(Me.cntCoordinate)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.cmdGeocoding)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMdiUtGeocoding"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
