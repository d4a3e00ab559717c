' Event handlers for the Coordinate user control. They fill the hemisphere and UTM zone lists,
' tidy grid-reference text boxes when they lose focus, and control the tabs: a tab can be left
' only when its fields validate, and PerformConversions then carries the position into the newly
' chosen tab. The context menu is rebuilt each time it opens, using a history kept by
' CoordinateClipboard in the standard datum mDatumStd. That history is converted into the
' reference datum mDatumRif for display, and the current position is converted back when it is
' copied. Every paste path (history, Home, Found, GPS, geocoding) sets LongitudeRad and
' LatitudeRad in the reference datum and then calls PerformConversions(3).
Imports Cartography.XsdDatums
Imports System.Device
Imports System.Device.Location
Imports Cartography.XsdMap
Imports datumType = Cartography.XsdDatums.datumType

Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

    'Variabili private che comprendono le impostazioni del componente

    'Variabili Private che definiscono lo standard 

    Public Property CoordHome As FunctionsCoord.GeoCoordRad
        Get
            Return mCoordHome
        End Get
        Set(value As FunctionsCoord.GeoCoordRad)
            mCoordHome = value
        End Set
    End Property

    ''' <summary>
    ''' Home, Found and GPS each pair a coordinate with the datum it is expressed in. The matching
    ''' paste handler converts the coordinate from its paired datum into mDatumRif, so setting a
    ''' coordinate without its datum gives a shifted position.
    ''' </summary>
    Public Property DatumHome As datumType
        Get
            Return mDatumHome
        End Get
        Set(value As datumType)
            mDatumHome = value
        End Set
    End Property

    Public Property CoordFound As FunctionsCoord.GeoCoordRad
        Get
            Return mCoordFound
        End Get
        Set(value As FunctionsCoord.GeoCoordRad)
            mCoordFound = value
        End Set
    End Property

    Public Property DatumFound As datumType
        Get
            Return mDatumFound
        End Get
        Set(value As datumType)
            mDatumFound = value
        End Set
    End Property

    Public Property CoordGps As FunctionsCoord.GeoCoordRad
        Get
            Return mCoordGps
        End Get
        Set(value As FunctionsCoord.GeoCoordRad)
            mCoordGps = value
        End Set
    End Property

    Public Property DatumGps As datumType
        Get
            Return mDatumGps
        End Get
        Set(value As datumType)
            mDatumGps = value
        End Set
    End Property

    'Metodi di Inizializzazione della pagina
    Public Sub InitializeMyComponent()

        ' aggiunte un po di voci ai combobox
        Me.DegcboLongitudeEW.Items.Add("E")
        ' Each of the three notations (decimal degrees, degrees and minutes,
        ' degrees-minutes-seconds) has its own pair of hemisphere lists. All of them get the same
        ' letters in the same order.
        Me.DegcboLongitudeEW.Items.Add("W")
        Me.DegcboLatitudeNS.Items.Add("N")
        Me.DegcboLatitudeNS.Items.Add("S")

        Me.DMMcboLongitudeEW.Items.Add("E")
        Me.DMMcboLongitudeEW.Items.Add("W")
        Me.DMMcboLatitudeNS.Items.Add("N")
        Me.DMMcboLatitudeNS.Items.Add("S")

        Me.DMScboLongitudeEW.Items.Add("E")
        Me.DMScboLongitudeEW.Items.Add("W")
        Me.DMScboLatitudeNS.Items.Add("N")
        Me.DMScboLatitudeNS.Items.Add("S")

        ' The blank first entry lets the UTM zone stay empty; it is also the default set below.
        ' Zones 1 to 60 follow as plain numbers, so their list index equals the zone number.
        Me.UTMcboZone.Items.Add("")

        For nZone As Integer = 1 To 60
            Me.UTMcboZone.Items.Add(nZone.ToString)
        Next

        Me.UTMcboNSZone.Items.Add("N")
        Me.UTMcboNSZone.Items.Add("S")

        ' Defaults are east, north and no zone. Setting Text directly picks a value that already
        ' exists in each list.
        Me.DegcboLongitudeEW.Text = "E"
        Me.DegcboLatitudeNS.Text = "N"
        Me.DMMcboLongitudeEW.Text = "E"
        Me.DMMcboLatitudeNS.Text = "N"
        Me.DMScboLongitudeEW.Text = "E"
        Me.DMScboLatitudeNS.Text = "N"
        Me.UTMcboZone.Text = ""
        Me.UTMcboNSZone.Text = "N"

        ' Opens on the first tab. mSelTab is not touched here, so it must already agree with index
        ' 0 for validation and conversion on the first tab switch to use the right fields.
        Me.TabControl1.SelectedIndex = 0

    End Sub

    'Nel caricamento del componente sulla pagina viene modificata la visualizzazione del metrictxtEasting e del MetrictxtNorthing. 
    Private Sub Coordinate_Load(sender As Object, e As EventArgs) Handles Me.Paint

        ' This handler is bound to Paint, so the tooltip and the metric fields are refreshed on
        ' every redraw, not only once at load. The tooltip text comes from the current tab, the
        ' reference datum and the metric datum and projection.
        ToolTip1.SetToolTip(ImgInfo, GetCoordInformation(mSelTab, mDatumRif, mDatumMet, mProjectionMet))

        ' The metric easting/northing inputs make sense only with a named projection. Without one,
        ' all six metric controls are hidden and the advice label shows mMetricAdvise instead.
        If Not IsNothing(mProjectionMet) AndAlso Not IsNothing(mProjectionMet.name) Then
            MetriclblAdvise.Visible = False
            MetriclblAdvise.Text = ""
            MetriclblEasting.Visible = True
            MetriclblNorthing.Visible = True
            MetrictxtEasting.Visible = True
            MetrictxtNorthing.Visible = True
            MetriclblEastingUM.Visible = True
            MetriclblNorthingUM.Visible = True

            ' Both unit labels show the projection's own unit string, so easting and northing
            ' always share one unit.
            MetriclblEastingUM.Text = mProjectionMet.unit
            MetriclblNorthingUM.Text = mProjectionMet.unit
        Else
            MetriclblAdvise.Visible = True
            MetriclblAdvise.Text = mMetricAdvise
            MetriclblEasting.Visible = False
            MetriclblNorthing.Visible = False
            MetrictxtEasting.Visible = False
            MetrictxtNorthing.Visible = False
            MetriclblEastingUM.Visible = False
            MetriclblNorthingUM.Visible = False
            ' The unit texts are emptied while hidden, so no stale unit from an earlier projection
            ' is left behind.
            MetriclblEastingUM.Text = ""
            MetriclblNorthingUM.Text = ""
        End If

    End Sub

    'Nel caso il component risulti disabilitato le immagini presenti sulla pagina vengono modificate per essere in grigio rispetto
    'alla visualizzazione nel caso il component risulti riabilitato.
    Private Sub Coordinate_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' The mouse and info icons switch to their grey versions while the control is disabled.
        If Me.Enabled Then
            ImgMouse.Image = My.Resources.Immagini.mouse
            ImgInfo.Image = My.Resources.Immagini.info
        Else
            ImgMouse.Image = My.Resources.Immagini.mouseDisabled
            ImgInfo.Image = My.Resources.Immagini.infoDisabled
        End If
    End Sub

    'Quando il tab di selezione delle diverse tipologie di coordinate viene disselezionato 
    'viene eseguita una check su tutti i campi del tab e in caso di incongruenze rilevate 
    'viene annullato il cambio di tab.
    Private Sub TabControl1_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Deselecting

        ' mSelTab still holds the tab being left, so the fields checked are those the user just
        ' edited. Cancelling keeps the user on that tab until the input is valid.
        If Not ValidateFields(mSelTab) Then
            e.Cancel = True
        End If

    End Sub

    'Quando il tab di selezione delle diverse tipologie di coordinate viene selezionato 
    'vengono convertite la coordinate con la tipologia visualizzata nel tab selezionato
    'e viene definita la nuova tipologia di tab selezionato.
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting

        ' The order matters. PerformConversions must run while mSelTab still names the old tab,
        ' because that tab holds the input. Only then is mSelTab moved to the new selection and
        ' the tooltip rebuilt for it.
        PerformConversions(mSelTab)
        mSelTab = TabControl1.SelectedIndex
        ToolTip1.SetToolTip(ImgInfo, GetCoordInformation(mSelTab, mDatumRif, mDatumMet, mProjectionMet))

    End Sub

    Private Sub OLCtxtCode_LostFocus(sender As Object, e As EventArgs) Handles OLCtxtCode.LostFocus
        ' Letter codes are stored upper case however they were typed.
        OLCtxtCode.Text = OLCtxtCode.Text.ToUpper
    End Sub

    Private Sub GeoReftxtQ15Deg_LostFocus(sender As Object, e As EventArgs) Handles GeoReftxtQ15Deg.LostFocus
        GeoReftxtQ15Deg.Text = GeoReftxtQ15Deg.Text.ToUpper
    End Sub

    Private Sub GeoReftxtQ1Deg_LostFocus(sender As Object, e As EventArgs) Handles GeoReftxtQ1Deg.LostFocus
        GeoReftxtQ1Deg.Text = GeoReftxtQ1Deg.Text.ToUpper
    End Sub

    Private Sub GeoReftxtLongitude_LostFocus(sender As Object, e As EventArgs) Handles GeoReftxtLongitude.LostFocus
        ' Dot and comma separators are stripped first. The text is then padded to four digits if
        ' it is numeric; for example "12.3" becomes "123" and then "0123". Non-numeric text is
        ' left as typed so validation can reject it.
        GeoReftxtLongitude.Text = GeoReftxtLongitude.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(GeoReftxtLongitude.Text) Then
            GeoReftxtLongitude.Text = Format(CInt(GeoReftxtLongitude.Text), "0000")
        End If
    End Sub

    Private Sub GeoReftxtLatitude_LostFocus(sender As Object, e As EventArgs) Handles GeoReftxtLatitude.LostFocus
        ' Same tidying as longitude: separators removed, then padded to four digits, so "7"
        ' becomes "0007".
        GeoReftxtLatitude.Text = GeoReftxtLatitude.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(GeoReftxtLatitude.Text) Then
            GeoReftxtLatitude.Text = Format(CInt(GeoReftxtLatitude.Text), "0000")
        End If
    End Sub

    Private Sub USNGtxtZone_LostFocus(sender As Object, e As EventArgs) Handles USNGtxtZone.LostFocus
        ' A two-character zone gets a leading zero, so "3T" becomes "03T". Three-character input
        ' such as "33T" is only upper-cased.
        USNGtxtZone.Text = USNGtxtZone.Text.ToUpper
        If USNGtxtZone.Text.Length = 2 Then
            USNGtxtZone.Text = "0" & USNGtxtZone.Text
        End If
    End Sub

    Private Sub USNGtxtSQ100000_LostFocus(sender As Object, e As EventArgs) Handles USNGtxtSQ100000.LostFocus
        USNGtxtSQ100000.Text = USNGtxtSQ100000.Text.ToUpper
    End Sub

    Private Sub USNGtxtX_LostFocus(sender As Object, e As EventArgs) Handles USNGtxtX.LostFocus
        ' Separators are removed and numeric text is padded to five digits, so "4,521" becomes
        ' "4521" and then "04521".
        USNGtxtX.Text = USNGtxtX.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(USNGtxtX.Text) Then
            USNGtxtX.Text = Format(CInt(USNGtxtX.Text), "00000")
        End If
    End Sub

    Private Sub USNGtxtY_LostFocus(sender As Object, e As EventArgs) Handles USNGtxtY.LostFocus
        ' Same five-digit padding as the X field.
        USNGtxtY.Text = USNGtxtY.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(USNGtxtY.Text) Then
            USNGtxtY.Text = Format(CInt(USNGtxtY.Text), "00000")
        End If
    End Sub

    Private Sub MGRStxtZone_LostFocus(sender As Object, e As EventArgs) Handles MGRStxtZone.LostFocus
        ' Same zone padding as the USNG zone: "3T" becomes "03T".
        MGRStxtZone.Text = MGRStxtZone.Text.ToUpper
        If MGRStxtZone.Text.Length = 2 Then
            MGRStxtZone.Text = "0" & MGRStxtZone.Text
        End If
    End Sub

    Private Sub MGRStxtSQ100000_LostFocus(sender As Object, e As EventArgs) Handles MGRStxtSQ100000.LostFocus
        MGRStxtSQ100000.Text = MGRStxtSQ100000.Text.ToUpper
    End Sub

    Private Sub MGRStxtX_LostFocus(sender As Object, e As EventArgs) Handles MGRStxtX.LostFocus
        ' Same separator stripping and five-digit padding as the USNG fields.
        MGRStxtX.Text = MGRStxtX.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(MGRStxtX.Text) Then
            MGRStxtX.Text = Format(CInt(MGRStxtX.Text), "00000")
        End If
    End Sub

    Private Sub MGRStxtY_LostFocus(sender As Object, e As EventArgs) Handles MGRStxtY.LostFocus
        ' Same five-digit padding as the X field.
        MGRStxtY.Text = MGRStxtY.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(MGRStxtY.Text) Then
            MGRStxtY.Text = Format(CInt(MGRStxtY.Text), "00000")
        End If
    End Sub

    Private Sub BNGtxtZone_LostFocus(sender As Object, e As EventArgs) Handles BNGtxtZone.LostFocus
        ' Only upper-cased; no padding is applied to this zone.
        BNGtxtZone.Text = BNGtxtZone.Text.ToUpper
    End Sub

    Private Sub BNGtxtX_LostFocus(sender As Object, e As EventArgs) Handles BNGtxtX.LostFocus
        ' Separators are stripped and numeric text is padded to five digits, for example "812"
        ' becomes "00812".
        BNGtxtX.Text = BNGtxtX.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(BNGtxtX.Text) Then
            BNGtxtX.Text = Format(CInt(BNGtxtX.Text), "00000")
        End If
    End Sub

    Private Sub BNGtxtY_LostFocus(sender As Object, e As EventArgs) Handles BNGtxtY.LostFocus
        ' Same five-digit padding as the X field.
        BNGtxtY.Text = BNGtxtY.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(BNGtxtY.Text) Then
            BNGtxtY.Text = Format(CInt(BNGtxtY.Text), "00000")
        End If
    End Sub

    Private Sub IGtxtZone_LostFocus(sender As Object, e As EventArgs) Handles IGtxtZone.LostFocus
        ' Only upper-cased, like the other grid zone letters.
        IGtxtZone.Text = IGtxtZone.Text.ToUpper()
    End Sub

    Private Sub IGtxtX_LostFocus(sender As Object, e As EventArgs) Handles IGtxtX.LostFocus
        ' Same five-digit padding as the other grid X fields.
        IGtxtX.Text = IGtxtX.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(IGtxtX.Text) Then
            IGtxtX.Text = Format(CInt(IGtxtX.Text), "00000")
        End If
    End Sub

    Private Sub IGtxtY_LostFocus(sender As Object, e As EventArgs) Handles IGtxtY.LostFocus
        ' Same five-digit padding as the other grid Y fields.
        IGtxtY.Text = IGtxtY.Text.Replace(".", "").Replace(",", "")
        If IsNumeric(IGtxtY.Text) Then
            IGtxtY.Text = Format(CInt(IGtxtY.Text), "00000")
        End If
    End Sub

    'In caso di passaggio del mouse sull'immagine del componente coordinate viene visualizzata il 
    'menu contestuale con le varie impostazioni
    Private Sub ImgMouse_MouseHover(sender As Object, e As EventArgs) Handles ImgMouse.MouseHover
        ' The menu opens at the image's bottom-right corner, in the image's own coordinates.
        Me.ContextMenuStrip1.Show(ImgMouse, New Point(ImgMouse.Width, ImgMouse.Height))
    End Sub

    'Quando viene visualizzato il menu contestuale viene modificato il menu visualizzandone le specifiche in funzione della compilazione
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' Taking focus first makes any pending LostFocus tidying of the active text box run before
        ' the fields are validated below.
        Me.Focus()

        ' These items are always left disabled here. Their Tag carries mOnlyRead so that whoever
        ' handles ContextMenuStripOpening can see the read-only state when deciding whether to
        ' enable them.
        Me.SetCoordinatesToolStripMenuItem.Enabled = False
        Me.PasteHomeToolStripMenuItem.Enabled = False
        Me.PasteFoundToolStripMenuItem.Enabled = False
        Me.PasteGPSToolStripMenuItem.Enabled = False
        Me.SelWaypointToolStripMenuItem.Enabled = False
        Me.SelToponymToolStripMenuItem.Enabled = False
        Me.SaveWaypointToolstripMenuItem.Enabled = False
        Me.SaveToponymToolstripMenuItem.Enabled = False

        Me.SetCoordinatesToolStripMenuItem.Tag = mOnlyRead
        Me.PasteHomeToolStripMenuItem.Tag = mOnlyRead
        Me.PasteFoundToolStripMenuItem.Tag = mOnlyRead
        Me.PasteGPSToolStripMenuItem.Tag = mOnlyRead
        Me.SelWaypointToolStripMenuItem.Tag = mOnlyRead
        Me.SelToponymToolStripMenuItem.Tag = mOnlyRead
        Me.SaveWaypointToolstripMenuItem.Tag = mOnlyRead
        Me.SaveToponymToolstripMenuItem.Tag = mOnlyRead

        Me.GeocodingToolStripMenuItem.Enabled = False

        ' Clear and Information start enabled even when the fields are invalid. Everything that
        ' needs a valid position waits for ValidateFields.
        Me.ClearToolStripMenuItem.Enabled = True
        Me.CopyChronoToolStripMenuItem.Enabled = False
        Me.PasteChronoToolStripMenuItem.Enabled = False
        Me.ClearChronoToolStripMenuItem.Enabled = False
        Me.ExternalServicesToolStripMenuItem.Enabled = False

        Me.InformationToolStripMenuItem.Enabled = True

        If ValidateFields(mSelTab) Then

            Dim vHistoryCoordinates As List(Of FunctionsCoord.GeoCoordRad) = CoordinateClipboard.GetdHistoryCoordinates()
            Dim vHistoryCoordinatesString As List(Of String) = CoordinateClipboard.GetdHistoryCoordinatesString(mDecimalDeg)

            'parto dal fondo perché li aggiungo nel dropdown con il più recente in alto

            Me.GeocodingToolStripMenuItem.Enabled = True

            ' Copying and external services need a reference datum with pidDatumSpecified and both
            ' radians different from Double.MinValue, which is treated here as an unset
            ' coordinate.
            If Not IsNothing(DatumRif) AndAlso DatumRif.pidDatumSpecified AndAlso LongitudeRad <> Double.MinValue AndAlso LatitudeRad <> Double.MinValue Then
                Me.CopyChronoToolStripMenuItem.Enabled = True
                Me.ExternalServicesToolStripMenuItem.Enabled = True
            End If

            Dim vCount As Integer = vHistoryCoordinates.Count
            ' Pasting from history also needs a reference datum, because each entry is converted
            ' into it. Clearing the history does not.
            Me.PasteChronoToolStripMenuItem.Enabled = vCount > 0 AndAlso Not IsNothing(mDatumRif)
            Me.ClearChronoToolStripMenuItem.Enabled = vCount > 0

            For Each neMenu As ToolStripItem In Me.PasteChronoToolStripMenuItem.DropDownItems
                ' Handlers are detached before the items are cleared, so discarded items do not
                ' keep references to this control across repeated openings.
                RemoveHandler neMenu.Click, AddressOf PasteChronoToolStripMenuItem_Click
            Next
            Me.PasteChronoToolStripMenuItem.DropDownItems.Clear()

            ' Without a reference datum the history cannot be converted into it, so the list is
            ' left empty and pasting from it is not offered.
            If Not IsNothing(mDatumRif) Then
                ' The first entry is a disabled header showing the datum name the listed
                ' coordinates are expressed in.
                Dim vNewItemMenu As ToolStripItem = Me.PasteChronoToolStripMenuItem.DropDownItems.Add(mDatumRif.name)
                vNewItemMenu.Enabled = False
                vNewItemMenu.BackColor = Me.PasteChronoToolStripMenuItem.BackColor
                vNewItemMenu.ForeColor = Me.PasteChronoToolStripMenuItem.ForeColor

                ' The index runs over the string list's count but reads the coordinate list, so
                ' the two history lists must have the same length.
                For i As Integer = vHistoryCoordinatesString.Count - 1 To 0 Step -1

                    ' History is stored in mDatumStd. Each entry is converted into mDatumRif, and
                    ' that converted value is both shown as text and kept in Tag, so a click
                    ' pastes exactly what is displayed.
                    Dim vGeoCoordRad As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(vHistoryCoordinates.Item(i), mDatumStd, mDatumRif)
                    Dim vCoordsToString As String = CoordinateClipboard.GetClipboardCoordinatesString(vGeoCoordRad, mDecimalDeg)

                    vNewItemMenu = Me.PasteChronoToolStripMenuItem.DropDownItems.Add(vCoordsToString)
                    vNewItemMenu.Tag = vGeoCoordRad
                    vNewItemMenu.BackColor = Me.PasteChronoToolStripMenuItem.BackColor
                    vNewItemMenu.ForeColor = Me.PasteChronoToolStripMenuItem.ForeColor
                    AddHandler vNewItemMenu.Click, AddressOf PasteChronoToolStripMenuItem_Click

                Next
            End If

            ' In read-only mode every item that would change the fields is switched off again,
            ' after the history list has been built.
            If mOnlyRead Then
                Me.ClearToolStripMenuItem.Enabled = False
                Me.PasteChronoToolStripMenuItem.Enabled = False
                Me.ClearChronoToolStripMenuItem.Enabled = False
                Me.GeocodingToolStripMenuItem.Enabled = False
            End If

            ' The container is notified only when the fields validated. With invalid input the
            ' menu shows just the defaults set above.
            RaiseEvent ContextMenuStripOpening(sender, e, Me)

        End If

    End Sub

    'Al click su una voce del menu contestuale viene generato l'evento verso il contenitore
    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' Every clicked item is forwarded together with this control, so one handler in the
        ' container can serve several Coordinate controls.
        RaiseEvent ContextMenuStripItemClicked(sender, e, Me)

    End Sub

    'Pulizia dei valori presenti nel component
    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        ' Clearing goes through ResetAll.
        ResetAll()
    End Sub

    'Copiatura delle coordinate nella cronologia in funzione dello standard impostato
    Private Sub CopyTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyChronoToolStripMenuItem.Click
        ' The position is converted from the reference datum into mDatumStd before it is stored,
        ' with height 0. This keeps the whole history in one datum whatever each control displays.
        CoordinateClipboard.SetHistoryCoordinates(Functions.ConvDatum(New FunctionsCoord.GeoCoordRad(LongitudeRad, LatitudeRad, 0), mDatumRif, mDatumStd), mDecimalDeg)
    End Sub

    'Incolla le coordinate dalla cronologia e le converte in funzione della modalità visualizzata
    Private Sub PasteChronoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteChronoToolStripMenuItem.Click

        Try
            ' The coordinate comes from the Tag set when the menu was built, already in mDatumRif.
            ' The parent item is bound to this handler too, and any exception here is swallowed,
            ' so a failed paste leaves no message.
            Dim mGeoCoordRad As FunctionsCoord.GeoCoordRad = CType(CType(sender, ToolStripItem).Tag, FunctionsCoord.GeoCoordRad)
            LatitudeRad = mGeoCoordRad.Latitude
            LongitudeRad = mGeoCoordRad.Longitude
            PerformConversions(3)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ClearChronoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearChronoToolStripMenuItem.Click
        Try
            ' Any error from clearing the history is swallowed silently.
            CoordinateClipboard.ClearHistoryCoordinates()
        Catch ex As Exception

        End Try
    End Sub

    'Incolla le coordinate HOME e le converte in funzione della modalità visualizzata
    Private Sub PasteHomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteHomeToolStripMenuItem.Click
        ' The Home coordinate is converted from DatumHome into the reference datum before it
        ' replaces the current position.
        Dim vGeoCoord As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(mCoordHome, mDatumHome, mDatumRif)
        LongitudeRad = vGeoCoord.Longitude
        LatitudeRad = vGeoCoord.Latitude
        PerformConversions(3)
    End Sub

    'Incolla le coordinate FOUND e le converte in funzione della modalità visualizzata
    Private Sub PasteFoundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteFoundToolStripMenuItem.Click
        ' Same as Home, but starting from the Found coordinate and its datum.
        Dim vGeoCoord As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(mCoordFound, mDatumFound, mDatumRif)
        LongitudeRad = vGeoCoord.Longitude
        LatitudeRad = vGeoCoord.Latitude
        PerformConversions(3)
    End Sub

    'Incolla le coordinate GPS e le converte in funzione della modalità visualizzata
    Private Sub PasteGPSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteGPSToolStripMenuItem.Click

        ' Same as Home, but starting from the GPS coordinate and its datum.
        Dim vGeoCoord As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(mCoordGps, mDatumGps, mDatumRif)
        LongitudeRad = vGeoCoord.Longitude
        LatitudeRad = vGeoCoord.Latitude
        PerformConversions(3)

    End Sub

    'Gestione della chiamata del servizio per la determinazione della posizione
    Private Sub GeocodingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeocodingToolStripMenuItem.Click

        Dim vFormGeocoding As New frmGeocoding(mTheme)

        ' The dialog receives this control's proxy settings for any network access it makes.
        vFormGeocoding.mProxyHost = mProxyHost
        vFormGeocoding.mProxyPort = mProxyPort
        vFormGeocoding.mProxyUserName = mProxyUserName
        vFormGeocoding.mProxyPassword = mProxyPassword

        ' The dialog works in mDatumStd, so the current position is converted out of the reference
        ' datum before it is handed over.
        vFormGeocoding.mGeoCoordRad = Functions.ConvDatum(New FunctionsCoord.GeoCoordRad(LongitudeRad, LatitudeRad, 0), mDatumRif, mDatumStd)

        vFormGeocoding.ShowDialog()

        ' The fields change only when the dialog ends with ResultType.ok. Any other result
        ' leaves the position as it was.
        If vFormGeocoding.mResult = frmGeocoding.ResultType.ok Then
            ' The chosen position is converted back from mDatumStd into the reference datum before
            ' the fields are refreshed.
            Dim vGeoCoord As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(vFormGeocoding.mGeoCoordRad, mDatumStd, mDatumRif)
            LongitudeRad = vGeoCoord.Longitude
            LatitudeRad = vGeoCoord.Latitude
            PerformConversions(3)
        End If


    End Sub

    ' apre pagina di Google Earth con le coordinate correnti
    Private Sub cmnCooExtGoogleEarth_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleEarth.Click
        ' Each external-service handler passes a fixed address template to ExternalServices. The
        ' templates carry @LAT@ and @LON@ markers, and some also carry @ZOOM@ or @LANG@.
        ExternalServices("https://earth.google.com/web/@@LAT@,@LON@,0a,10000d,35y,0h,60t,0r/data=KAI")
    End Sub

    Private Sub cmnCooExtGoogleMaps_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleMaps.Click
        ExternalServices("https://www.google.com/maps/@@LAT@,@LON@,@ZOOM@z?hl=it@LANG@")
    End Sub

    Private Sub cmnCooExtGoogleMapsPlace_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleMapsPlace.Click
        ExternalServices("https://www.google.com/maps/place/@LAT@,@LON@")
    End Sub

    Private Sub cmnCooExtGoogleStreetView_Click(sender As Object, e As EventArgs) Handles cmnCooExtGoogleStreetView.Click
        ExternalServices("https://www.google.com/maps/@?api=1&map_action=pano&viewpoint=@LAT@,@LON@")
    End Sub

    ' apre pagina di strumento OpenStreetMap alle coordinate correnti
    Private Sub cmnCooExtOpenStreetMap_Click(sender As Object, e As EventArgs) Handles cmnCooExtOpenStreetMap.Click
        ExternalServices("https://www.openstreetmap.org/#map=@ZOOM@/@LAT@/@LON@")
    End Sub

    Private Sub cmnCooExtGeocachingCom_Click(sender As Object, e As EventArgs) Handles cmnCooExtGeocachingCom.Click
        ExternalServices("http://www.geocaching.com/seek/nearest.aspx?origin_lat=@LAT@&origin_long=@LON@")
    End Sub

    ' apre pagina di Peakfinder con le coordinate correnti
    Private Sub cmnCooExtPeakfinder_Click(sender As Object, e As EventArgs) Handles cmnCooExtPeakfinderCom.Click
        ExternalServices("http://www.peakfinder.org/?lat=@LAT@&lng=@LON@")
    End Sub

    Private Sub cmnCooExtMeteogram_Click(sender As Object, e As EventArgs) Handles cmnCooExtMeteogram.Click
        ExternalServices("https://weather.openportguide.de/cgi-bin/weather.pl/weather.png?var=meteogram&lang=en&lat=@LAT@&lon=@LON@&unit=metric&digits=4&position=deg&nx=800&ny=1250&label=OkMap")
    End Sub

    'apre pagina di servizio web zoom.earth con posizione meteo
    Private Sub cmnCooExtZoomEarth_Click(sender As Object, e As EventArgs) Handles cmnCooExtZoomEarth.Click
        ExternalServices("https://zoom.earth/#view=@LAT@,@LON@,@ZOOM@/layers=wind,fires,crosshairs")
    End Sub

    ' apre pagina di earth.nullschool.net  3hour precipitation forecast
    Private Sub cmnCooExtEarthNullSchool_Click(sender As Object, e As EventArgs) Handles cmnCooExtEarthNullSchool.Click
        ' In this template the longitude marker comes before the latitude marker, in both the view
        ' and the location parts.
        ExternalServices("https://earth.nullschool.net/#current/wind/surface/level/overlay=precip_3hr/orthographic=@LON@,@LAT@,1000/loc=@LON@,@LAT@")
    End Sub

    ' apre pagina del servizio web per la Declinazione Magnetica
    Private Sub cmnCooExtNoaaDeclination_Click(sender As Object, e As EventArgs) Handles cmnCooExtNoaaDeclination.Click
        ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateDeclination?lat1=@LAT@&lon1=@LON@&key=YOUR_NOAA_KEY&resultFormat=html")
    End Sub

    ' apre pagina del servizio web per il Campo Magnetico Terrestre
    Private Sub cmnCooExtNoaaMagneticField_Click(sender As Object, e As EventArgs) Handles cmnCooExtNoaaMagneticField.Click
        ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateIgrfwmm?lat1=@LAT@&lon1=@LON@&model=WMM&startYear=2020&endYear=2024&key=YOUR_NOAA_KEY&resultFormat=html")
    End Sub

    ' apre pagina di skychart.aspx con le coordinate correnti
    Private Sub cmnCooExtSkyChart_Click(sender As Object, e As EventArgs) Handles cmnCooExtSkyChart.Click
        ExternalServices("https://www.heavens-above.com/skychart2.aspx?lat=@LAT@&lng=@LON@")
    End Sub

    Private Sub InformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformationToolStripMenuItem.Click

        Dim vfrmShow As New frmShowInfo(mTheme)
        ' Shows the same text the info icon's tooltip displays, built from the current tab and
        ' datums.
        vfrmShow.mInfoText = GetCoordInformation(mSelTab, mDatumRif, mDatumMet, mProjectionMet)
        vfrmShow.ShowDialog()

    End Sub

End Class
