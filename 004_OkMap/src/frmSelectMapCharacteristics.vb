' Runs one step of a multi-step sequence that edits the map's bounding box, held as minimum and
' maximum longitude and latitude in degrees in App.gTmpMetadata.bounds. Load copies those bounds
' into two coordinate controls as radians and enables the copy buttons only when vector bounds or
' loaded GPX files exist. The copy buttons overwrite both controls with those bounds, can widen
' them by a margin, and clamp them to world limits. Previous, Next and End run ControlliOK, then
' AcceptData, then set App.gTmpOperation and close. Cancel sets the operation without validating
' or writing anything back.
Imports Cartography.Functions
Imports Cartography.XsdGpx
Imports WinForm

Friend Class frmSelectMapCharacteristics
    ''' <summary>
    ''' Combined box of the metadata bounds of every loaded GPX file, in degrees, computed once in
    ''' Load and read by cmdCopyGpxBounds_Click. It is filled only when at least one GPX file is
    ''' loaded; otherwise the GPX copy button is disabled and the field is never read.
    ''' </summary>
    Private mBounds As New boundsType()

#Region "Dichiarazione degli eventi"

    ''' <summary>
    ''' ResizeFormResolution and LoadTheme run after InitializeComponent because they work on the
    ''' controls it creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Resize dello schema in base alla risoluzione
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Tema grafico
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

#End Region

    Private Sub frmSelectMapCharacteristics_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' ================================================================================
        ' Operazioni di inizializzazione
        ' ================================================================================
        Try

            ' Button visibility depends on the App flags for this step: the first step hides
            ' Previous and the last step hides Next.
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd

            ' Coordinate minime
            MinCoordinate.TabSelected = 0
            MinCoordinate.DefNorthSouth = App.gPreferences.general.defNorthSouth
            MinCoordinate.DefEastWest = App.gPreferences.general.defEastWest
            MinCoordinate.OnlyRead = False
            MinCoordinate.Theme = App.gPreferences.general.theme
            ' The reference datum and the metric datum of the control both take the map's working
            ' datum, so every value shown is in that datum.
            MinCoordinate.DatumRif = App.gTmpDatum
            MinCoordinate.DatumMet = App.gTmpDatum
            MinCoordinate.ProjectionMet = App.gTmpProjectionPreset.projection
            MinCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            MinCoordinate.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            MinCoordinate.DecimalMin = App.gPreferences.general.viewDecimalMin
            MinCoordinate.DecimalSec = App.gPreferences.general.viewDecimalSec
            MinCoordinate.DecimalMet = App.gPreferences.general.viewDecimalMet
            MinCoordinate.DecimalRad = App.gPreferences.general.viewDecimalRad
            MinCoordinate.ProxyHost = App.gPreferences.proxy.host
            MinCoordinate.ProxyPort = App.gPreferences.proxy.port
            MinCoordinate.ProxyUserName = App.gPreferences.proxy.userName
            MinCoordinate.ProxyPassword = App.gPreferences.proxy.password
            MinCoordinate.DatumStd = App.gStdDatum

            ' Gestori degli eventi collegati al menu contestuale del control
            AddHandler MinCoordinate.ContextMenuStripOpening, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripOpening
            ' The same handlers from FunctionsCoordMenu are shared by both coordinate controls and
            ' are attached each time Load runs.
            AddHandler MinCoordinate.ContextMenuStripItemClicked, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripItemClicked

            ' The bounds are stored as Decimal degrees, but the control works in radians, so each
            ' value goes through CDbl and then DegToRad; for example minlon 12.5 becomes about
            ' 0.21817 rad.
            MinCoordinate.LongitudeRad = DegToRad(CDbl(App.gTmpMetadata.bounds.minlon))
            MinCoordinate.LatitudeRad = DegToRad(CDbl(App.gTmpMetadata.bounds.minlat))

            ' Refreshes the control's other displayed forms from the radians just set; the same
            ' argument is used after every change this form makes in code.
            MinCoordinate.PerformConversions(3)

            ' Coordinate massime
            MaxCoordinate.TabSelected = 0
            MaxCoordinate.DefNorthSouth = App.gPreferences.general.defNorthSouth
            MaxCoordinate.DefEastWest = App.gPreferences.general.defEastWest
            MaxCoordinate.OnlyRead = False
            MaxCoordinate.Theme = App.gPreferences.general.theme
            MaxCoordinate.DatumRif = App.gTmpDatum
            MaxCoordinate.DatumMet = App.gTmpDatum
            MaxCoordinate.ProjectionMet = App.gTmpProjectionPreset.projection
            MaxCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            MaxCoordinate.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            MaxCoordinate.DecimalMin = App.gPreferences.general.viewDecimalMin
            MaxCoordinate.DecimalSec = App.gPreferences.general.viewDecimalSec
            MaxCoordinate.DecimalMet = App.gPreferences.general.viewDecimalMet
            MaxCoordinate.DecimalRad = App.gPreferences.general.viewDecimalRad
            MaxCoordinate.ProxyHost = App.gPreferences.proxy.host
            MaxCoordinate.ProxyPort = App.gPreferences.proxy.port
            MaxCoordinate.ProxyUserName = App.gPreferences.proxy.userName
            MaxCoordinate.ProxyPassword = App.gPreferences.proxy.password
            MaxCoordinate.DatumStd = App.gStdDatum

            ' Gestori degli eventi collegati al menu contestuale del control
            AddHandler MaxCoordinate.ContextMenuStripOpening, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripOpening
            AddHandler MaxCoordinate.ContextMenuStripItemClicked, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripItemClicked

            MaxCoordinate.LongitudeRad = DegToRad(CDbl(App.gTmpMetadata.bounds.maxlon))
            MaxCoordinate.LatitudeRad = DegToRad(CDbl(App.gTmpMetadata.bounds.maxlat))

            MaxCoordinate.PerformConversions(3)

            ' Pulsante copia boundary Vector map montato?
            If IsNothing(App.gTmpVectBounds) Then
                cmdCopyVectBounds.Enabled = False
            Else
                If Not App.gTmpVectBounds.pminxSpecified Then
                    cmdCopyVectBounds.Enabled = False
                End If
            End If

            ' With no GPX collection, or an empty one, there is nothing to copy, so the union
            ' below is skipped and mBounds is left as it is.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                cmdCopyGpxBounds.Enabled = False
            Else

                ' Valori iniziali confini GPX
                mBounds.minlon = New Decimal(180)
                mBounds.maxlon = New Decimal(-180)
                mBounds.minlat = New Decimal(90)
                mBounds.maxlat = New Decimal(-90)

                ' Dalla lista dei file GPX, determino il riquadro che delimita le tracce GPX caricate in memoria

                If Not IsNothing(App.gGpxs.gpxFileCollection) AndAlso App.gGpxs.gpxFileCollection.Count > 0 Then

                    ' Widens the union file by file; for example longitudes [9, 11] and [10, 14]
                    ' give minlon 9 and maxlon 14. Each file's gpxs.metadata.bounds is read
                    ' directly, so each file needs its metadata and bounds set.
                    For i As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                        ' Valori estremi bounds
                        If App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.minlon < mBounds.minlon Then mBounds.minlon = App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.minlon
                        If App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.maxlon > mBounds.maxlon Then mBounds.maxlon = App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.maxlon
                        If App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.minlat < mBounds.minlat Then mBounds.minlat = App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.minlat
                        If App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.maxlat > mBounds.maxlat Then mBounds.maxlat = App.gGpxs.gpxFileCollection(i).gpxs.metadata.bounds.maxlat

                    Next

                End If

                'Se i confini sono rimasti ai valori iniziali disabilito il pulsante di copia
                If mBounds.minlon = New Decimal(180) And mBounds.maxlon = New Decimal(-180) And mBounds.minlat = New Decimal(90) And mBounds.maxlat = New Decimal(-90) Then
                    ' Nessun oggetto trovato: disabilito comandi
                    cmdCopyGpxBounds.Enabled = False
                End If

            End If

        Catch ex As Exception
            ' Any exception is reported as a fatal error, and End then stops the whole
            ' application; every handler in this form follows this pattern.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Try

            ' Cancel skips ControlliOK and AcceptData, so gTmpMetadata.bounds keeps whatever it
            ' held before the form opened.
            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Going back also validates and stores the bounds, so edits are kept when the user returns to
    ''' the previous step; an invalid box keeps the form open.
    ''' </summary>
    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click

        Try

            ' ================================================================================
            ' Controllo dati in input
            ' ================================================================================
            If Not ControlliOK() Then Exit Sub

            ' ================================================================================
            ' Arrotondamenti, conversioni, etc.
            ' ================================================================================
            AcceptData()

            ' ================================================================================
            ' Settaggio parametri di uscita
            ' ================================================================================
            App.gTmpOperation = App.eOperation.PreviousStep

            ' ================================================================================
            ' Fine
            ' ================================================================================
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as Previous: validate, store, set NextStep, close. The caller reads
    ''' gTmpOperation to choose the next step.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        Try

            ' ================================================================================
            ' Controllo dati in input
            ' ================================================================================
            If Not ControlliOK() Then Exit Sub

            ' ================================================================================
            ' Arrotondamenti, conversioni, etc.
            ' ================================================================================
            AcceptData()

            ' ================================================================================
            ' Settaggio parametri di uscita
            ' ================================================================================
            App.gTmpOperation = App.eOperation.NextStep

            ' ================================================================================
            ' Fine
            ' ================================================================================
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence again, but it sets Confirm to end the sequence with the current bounds.
    ''' </summary>
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click

        Try

            ' ================================================================================
            ' Controllo dati in input
            ' ================================================================================
            If Not ControlliOK() Then Exit Sub

            ' ================================================================================
            ' Arrotondamenti, conversioni, etc.
            ' ================================================================================
            AcceptData()

            ' ================================================================================
            ' Settaggio parametri di uscita
            ' ================================================================================
            App.gTmpOperation = App.eOperation.Confirm

            ' ================================================================================
            ' Fine
            ' ================================================================================
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Runs checks in a fixed order and stops at the first failure. Each control first validates
    ''' its selected tab. Then both components of each corner must be set, and then the minimum must
    ''' be strictly below the maximum. Only when every check passes does it return True.
    ''' </summary>
    Public Function ControlliOK() As Boolean

        Try

            ' ================================================================================
            ' Controllo dati in input
            ' ================================================================================

            ' Coordinate minime
            If Not MinCoordinate.ValidateFields(MinCoordinate.TabSelected) Then
                ' Focus goes to the failing control; ValidateFields is left to report the problem
                ' itself, since no message is shown here.
                MinCoordinate.Focus()
                Return False
            End If

            ' Coordinate massime
            If Not MaxCoordinate.ValidateFields(MaxCoordinate.TabSelected) Then
                MaxCoordinate.Focus()
                Return False
            End If

            ' Double.MinValue in either component is treated as a missing value and reported with
            ' the Required message.
            If MinCoordinate.LongitudeRad = Double.MinValue Or
               MinCoordinate.LatitudeRad = Double.MinValue Then
                MinCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If MaxCoordinate.LongitudeRad = Double.MinValue Or
               MaxCoordinate.LatitudeRad = Double.MinValue Then
                MaxCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Controlli coordinate
            If MinCoordinate.LongitudeRad >= MaxCoordinate.LongitudeRad Then
                ' Equal values also fail, so a box with zero width is refused. A box whose minimum
                ' longitude is above its maximum, as across the 180° meridian, is refused as well.
                MessageBox.Show(My.Resources.Messages.ErrRangeLongitude, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If MinCoordinate.LatitudeRad >= MaxCoordinate.LatitudeRad Then
                MessageBox.Show(My.Resources.Messages.ErrRangeLatitude, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Return True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

    ''' <summary>
    ''' Writes the validated corners back to the shared metadata in degrees as Decimal, the reverse
    ''' of the conversion in Load. It assumes ControlliOK has passed, since it does no checks of its
    ''' own.
    ''' </summary>
    Public Sub AcceptData()

        Try

            ' ---------------------------------------------------------
            ' Accettazione coordinate
            ' ---------------------------------------------------------
            ' Coordinate minime
            App.gTmpMetadata.bounds.minlon = New Decimal(MinCoordinate.LongitudeDeg)
            App.gTmpMetadata.bounds.minlat = New Decimal(MinCoordinate.LatitudeDeg)

            ' Coordinate massime
            App.gTmpMetadata.bounds.maxlon = New Decimal(MaxCoordinate.LongitudeDeg)
            App.gTmpMetadata.bounds.maxlat = New Decimal(MaxCoordinate.LatitudeDeg)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the vector map bounds: minx and maxx become longitudes and miny and maxy become
    ''' latitudes. Any component that is Nothing falls back to the world limit on that side.
    ''' </summary>
    Private Sub cmdCopyVectBounds_Click(sender As Object, e As EventArgs) Handles cmdCopyVectBounds.Click

        Try

            If IsNothing(App.gTmpVectBounds.minx) Then
                MinCoordinate.LongitudeRad = DegToRad(-180.0)
            Else
                ' The vector bounds are converted straight from degrees, with no change of datum,
                ' unlike the GPX copy below.
                MinCoordinate.LongitudeRad = DegToRad(CDbl(App.gTmpVectBounds.minx))
            End If

            If IsNothing(App.gTmpVectBounds.miny) Then
                MinCoordinate.LatitudeRad = DegToRad(-90.0)
            Else
                MinCoordinate.LatitudeRad = DegToRad(CDbl(App.gTmpVectBounds.miny))
            End If

            If IsNothing(App.gTmpVectBounds.maxx) Then
                MaxCoordinate.LongitudeRad = DegToRad(180.0)
            Else
                MaxCoordinate.LongitudeRad = DegToRad(CDbl(App.gTmpVectBounds.maxx))
            End If

            If IsNothing(App.gTmpVectBounds.maxy) Then
                MaxCoordinate.LatitudeRad = DegToRad(90.0)
            Else
                MaxCoordinate.LatitudeRad = DegToRad(CDbl(App.gTmpVectBounds.maxy))
            End If

            ' The margin is 5% of each span, computed before either side moves so both sides grow
            ' by the same amount. For example, longitudes from 0.1 to 0.3 rad give a span of 0.2
            ' and a margin of 0.01, so the result is 0.09 to 0.31. A zero span gets 0.00001 rad
            ' instead, so the box cannot collapse to a point and fail ControlliOK.
            If chkAddMarginBounds.Checked Then

                ' Aggiunta del margine alle coordinate
                Dim longitudineAddRad As Double = (MaxCoordinate.LongitudeRad - MinCoordinate.LongitudeRad) * 5.0 / 100.0
                Dim latitudineAddRad As Double = (MaxCoordinate.LatitudeRad - MinCoordinate.LatitudeRad) * 5.0 / 100.0
                If longitudineAddRad = 0.0 Then longitudineAddRad = 0.00001
                If latitudineAddRad = 0.0 Then latitudineAddRad = 0.00001
                MinCoordinate.LongitudeRad = MinCoordinate.LongitudeRad - longitudineAddRad
                MaxCoordinate.LongitudeRad = MaxCoordinate.LongitudeRad + longitudineAddRad
                MinCoordinate.LatitudeRad = MinCoordinate.LatitudeRad - latitudineAddRad
                MaxCoordinate.LatitudeRad = MaxCoordinate.LatitudeRad + latitudineAddRad

            End If

            ' Controllo coordinate
            If MaxCoordinate.LatitudeRad > DegToRad(90) Then MaxCoordinate.LatitudeRad = DegToRad(90)
            ' Together with the line above, these clamps run after the margin so the widened box
            ' stays within ±90° latitude and ±180° longitude. For example, a maximum latitude
            ' widened past 90° ends at exactly 90°.
            If MinCoordinate.LatitudeRad < DegToRad(-90) Then MinCoordinate.LatitudeRad = DegToRad(-90)
            If MaxCoordinate.LongitudeRad > DegToRad(180) Then MaxCoordinate.LongitudeRad = DegToRad(180)
            If MinCoordinate.LongitudeRad < DegToRad(-180) Then MinCoordinate.LongitudeRad = DegToRad(-180)

            ' Both controls must be refreshed, since the copy changed both corners.
            MinCoordinate.PerformConversions(3)
            MaxCoordinate.PerformConversions(3)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the union of the GPX file bounds. Each corner is built in radians with zero height
    ''' and converted from the GPX datum to the map's working datum. The same margin and clamping as
    ''' the vector copy then follow.
    ''' </summary>
    Private Sub cmdCopyGpxBounds_Click(sender As Object, e As EventArgs) Handles cmdCopyGpxBounds.Click

        Try

            Dim gBoundsMinGeoDeg As New Cartography.FunctionsCoord.GeoCoordRad(DegToRad(CDbl(mBounds.minlon)),
                                                                               DegToRad(CDbl(mBounds.minlat)), 0.0)
            Dim gBoundsMaxGeoDeg As New Cartography.FunctionsCoord.GeoCoordRad(DegToRad(CDbl(mBounds.maxlon)),
                                                                               DegToRad(CDbl(mBounds.maxlat)), 0.0)
            ' Only the two corners are converted, not the whole box; each result is checked for
            ' Nothing separately below.
            Dim gBoundsMinGeoDegProj As Cartography.FunctionsCoord.GeoCoordRad = ConvDatum(gBoundsMinGeoDeg, App.gGpxDatum, App.gTmpDatum)
            Dim gBoundsMaxGeoDegProj As Cartography.FunctionsCoord.GeoCoordRad = ConvDatum(gBoundsMaxGeoDeg, App.gGpxDatum, App.gTmpDatum)

            ' If the conversion gives Nothing, the minimum corner falls back to -180° longitude
            ' and -90° latitude.
            If IsNothing(gBoundsMinGeoDegProj) Then
                MinCoordinate.LongitudeRad = DegToRad(-180.0)
                MinCoordinate.LatitudeRad = DegToRad(-90.0)
            Else
                MinCoordinate.LongitudeRad = gBoundsMinGeoDegProj.Longitude
                MinCoordinate.LatitudeRad = gBoundsMinGeoDegProj.Latitude
            End If

            ' In the same way, a failed conversion of the maximum corner falls back to 180°
            ' longitude and 90° latitude.
            If IsNothing(gBoundsMaxGeoDegProj) Then
                MaxCoordinate.LongitudeRad = DegToRad(180.0)
                MaxCoordinate.LatitudeRad = DegToRad(90.0)
            Else
                MaxCoordinate.LongitudeRad = gBoundsMaxGeoDegProj.Longitude
                MaxCoordinate.LatitudeRad = gBoundsMaxGeoDegProj.Latitude
            End If

            ' The margin is taken from the converted spans, so it is 5% of the box in the map's
            ' datum. A zero span again gets 0.00001 rad.
            If chkAddMarginBounds.Checked Then

                ' Aggiunta del margine alle coordinate
                Dim longitudineAddRad As Double = (MaxCoordinate.LongitudeRad - MinCoordinate.LongitudeRad) * 5.0 / 100.0
                Dim latitudineAddRad As Double = (MaxCoordinate.LatitudeRad - MinCoordinate.LatitudeRad) * 5.0 / 100.0
                If longitudineAddRad = 0.0 Then longitudineAddRad = 0.00001
                If latitudineAddRad = 0.0 Then latitudineAddRad = 0.00001
                MinCoordinate.LongitudeRad = MinCoordinate.LongitudeRad - longitudineAddRad
                MaxCoordinate.LongitudeRad = MaxCoordinate.LongitudeRad + longitudineAddRad
                MinCoordinate.LatitudeRad = MinCoordinate.LatitudeRad - latitudineAddRad
                MaxCoordinate.LatitudeRad = MaxCoordinate.LatitudeRad + latitudineAddRad

            End If

            ' Controllo coordinate
            If MaxCoordinate.LatitudeRad > DegToRad(90) Then MaxCoordinate.LatitudeRad = DegToRad(90)
            ' Together with the line above, these keep the widened GPX box within world limits, as
            ' in the vector copy.
            If MinCoordinate.LatitudeRad < DegToRad(-90) Then MinCoordinate.LatitudeRad = DegToRad(-90)
            If MaxCoordinate.LongitudeRad > DegToRad(180) Then MaxCoordinate.LongitudeRad = DegToRad(180)
            If MinCoordinate.LongitudeRad < DegToRad(-180) Then MinCoordinate.LongitudeRad = DegToRad(-180)

            ' Both controls are refreshed after their radians are set, so the displayed values
            ' match the copied box.
            MinCoordinate.PerformConversions(3)
            MaxCoordinate.PerformConversions(3)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
