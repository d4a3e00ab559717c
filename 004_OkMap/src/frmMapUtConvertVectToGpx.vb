Imports System.ComponentModel
Imports Cartography
Imports WinForm


''' <summary>
''' Tool window that appends the vector objects of mMap to the current GPX file. mMap must be
''' assigned before Convert is clicked, because every step reads it.
''' </summary>
Friend Class frmMapUtConvertVectToGpx

    ' #### VARIABLES LOCALI ##########################################

    Friend mMap As XsdMap.map
    Private mStop As Boolean = False

    ' #### COSTRUTTORE ###############################################

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungi il codice di inizializzazione dopo la chiamata InitializeComponent
        ' Ridimensione il form per adattarlo alla risoluzione.
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Carica tema.
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    ' #### EVENTI CLASSE FORM ########################################

    Private Sub frmMapUtConvertVectToGpx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error while loading ends the whole application through End, not just this window.
        Try

            ' ### FORM ###

            ' Carica la dimensione e la posizione del form dal registro.
            FunctionsFrm.LoadLayout(Me, "")
            ' Colore variabile messaggio.
            cmdCancel.ForeColor = WinForm.FunctionsTheme.GetAlertColor(gPreferences.general.theme)

        Catch ex As System.Exception

            ' Mostra il messaggio di errore.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' The layout is saved on every close, under the same empty key that LoadLayout reads.
    ''' </summary>
    Private Sub frmMapUtConvertVectToGpx_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' An error while saving the layout is fatal and ends the application.
        Try

            ' ### FORM ###

            ' Salva la dimensione e la posizione del form nel registro.
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As System.Exception

            ' Mostra il messaggio di errore.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ' #### EVENTI CONTROLLI ##########################################

    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click

        ' The selection filters are applied twice, once to count and once to convert. Both passes
        ' must stay identical, or the progress bar will not match the work done.
        Try

            ' This counts objects, not vertices or parts. A multipoint of 5 points or a polyline
            ' of 3 parts each counts as 1, matching the single progress step taken per object
            ' below.
            Dim mNumToConvert As Integer = 0
            Dim i, i2, i3, i4 As Integer
            Dim mGpx As XsdGpx.gpx
            Dim mDatumSource As XsdDatums.datumType

            ' ---- CONTA OGGETTI DA CONVERTIRE --------------------------------

            ' Calcola gli oggetti da convertire.
            If chkPoints.Checked Then

                ' Cerca i punti selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    ' When the theme filter is off, every theme passes. When it is on, a theme
                    ' whose selected value is Nothing counts as not selected. The right side of Or
                    ' is guarded by AndAlso, so selected is read only while the filter is on.
                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).pointsCollection, ArrayList).Count - 1

                            ' The same rule applies at object level: with the object filter off,
                            ' every object of a passing theme is counted.
                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).pointsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).pointsCollection(i2).selected = True)) Then

                                mNumToConvert += 1

                            End If

                        Next

                    End If

                Next

            End If

            If chkMultipoints.Checked Then

                ' Cerca i multipunti selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).multiPointsCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).multiPointsCollection(i2).selected = True)) Then

                                mNumToConvert += 1

                            End If

                        Next

                    End If

                Next

            End If

            If chkPolylines.Checked Then

                ' Cerca le polilinee selezionate.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).polyLinesCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).polyLinesCollection(i2).selected = True)) Then

                                mNumToConvert += 1

                            End If

                        Next

                    End If

                Next

            End If

            If chkPolygons.Checked Then

                ' Cerca i poligoni selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then


                        ' A polygon counts once however many parts it has.
                        For i2 = 0 To CType(mMap.vect.themeCollection(i).polygonsCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).polygonsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).polygonsCollection(i2).selected = True)) Then

                                mNumToConvert += 1

                            End If

                        Next

                    End If

                Next

            End If

            If chkPies.Checked Then

                ' Cerca i settori circolari selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).piesCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).piesCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).piesCollection(i2).selected = True)) Then

                                mNumToConvert += 1

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CONTA OGGETTI DA CONVERTIRE --------------------------------

            ' Verifica se ci sono oggetti da convertire.
            If mNumToConvert > 0 Then

                ' Any answer other than Yes leaves the GPX data, the cursor and the controls
                ' untouched.
                If MessageBox.Show(My.Resources.Messages.ObjectsToConvert.Replace("{0}", mNumToConvert.ToString), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then

                    Exit Sub

                End If

            Else

                ' Nothing matched the ticked types and filters, so the method exits before the
                ' cursor, the buttons or any GPX file are changed.
                MessageBox.Show(My.Resources.Messages.NothingToConvert, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

            ' Cursore di attesa.
            Me.Cursor = Cursors.WaitCursor

            ' ---- INIZIALIZZA FILE GPX TEMPORANEO ----------------------------

            ' Inizializza l'oggetto gpx.
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then

                ' Aumenta l'array.
                gGpxs.gpxFileCollection.Add()
                ' With no GPX file open, an empty unnamed one is created, marked as modified and
                ' made current, so the results have a place to go.
                gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                gGpxs.gpxFileCollection(0).fileNameGpx = ""
                gGpxs.gpxFileCollection(0).flModGpx = True
                gGpxs.currentGpx = 0

            End If

            ' Conversion always writes into the current GPX, whether it already existed or was
            ' just created above.
            mGpx = gGpxs.gpxFileCollection(gGpxs.currentGpx).gpxs

            ' ---- INIZIALIZZA FILE GPX TEMPORANEO ----------------------------

            proStatus.Visible = True
            ' Value is reset before Maximum is set, so a value left from an earlier run cannot
            ' conflict with the new maximum.
            proStatus.Value = 0
            ' Maximum equals the count, so each converted object must add exactly one step. One
            ' increment past Maximum would throw and end in FatalError.
            proStatus.Maximum = mNumToConvert

            ' Only Cancel stays visible while the loop runs. Hiding Convert and Close stops
            ' DoEvents from starting a second conversion or closing the form mid-loop.
            cmdCancel.Visible = True
            cmdConvert.Visible = False
            cmdClose.Visible = False

            ' The buttons and the progress bar are painted now, because the loop below only yields
            ' through DoEvents.
            Me.Refresh()

            ' This clears a cancel left over from an earlier run. It must happen before the first
            ' DoEvents check.
            mStop = False

            ' ---- CONVERTE DATUM ---------------------------------------------

            ' Inizializza il datum di partenza.
            mDatumSource = New XsdDatums.datumType
            ' Every coordinate is inverse-projected with this datum and the map projection, then
            ' converted to gGpxDatum.
            mDatumSource = GetDatumById(gDatums, mMap.datum.idDatum)

            ' ---- CONVERTE DATUM ---------------------------------------------

            ' ---- CERCA PUNTI ------------------------------------------------

            If chkPoints.Checked Then

                ' Cerca i punti selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).pointsCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).pointsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).pointsCollection(i2).selected = True)) Then

                                ' DoEvents lets a Cancel click run. mStop is checked right after,
                                ' so cancelling stops before the next object. Objects already
                                ' added stay in the GPX.
                                Application.DoEvents()
                                ' The jump skips the remaining types but still runs the bounds,
                                ' modified-flag, undo and redraw steps at EndConversion.
                                If mStop Then GoTo EndConversion
                                proStatus.Value += 1

                                ' Aggiunge un punto al file gpx.
                                Dim wpt As New XsdGpx.wptType

                                ' A Nothing or empty label falls back to the object's index within
                                ' its theme. Names can therefore repeat across themes, for example
                                ' "0" for the first point of every theme.
                                If IsNothing(mMap.vect.themeCollection(i).pointsCollection(i2).label) Then

                                    ' Se non esiste il label ne crea uno con il numero sequenziale.
                                    wpt.name = i2.ToString

                                ElseIf mMap.vect.themeCollection(i).pointsCollection(i2).label = "" Then

                                    ' Se non esiste il label ne crea uno con il numero sequenziale.
                                    wpt.name = i2.ToString

                                Else

                                    ' Assegna label.
                                    wpt.name = TruncateTrim(mMap.vect.themeCollection(i).pointsCollection(i2).label, gPreferences.waypoint.nameMaxLen)
                                    ' desc keeps the full label, while name is cut to nameMaxLen.
                                    ' desc is left empty when there is no label.
                                    wpt.desc = mMap.vect.themeCollection(i).pointsCollection(i2).label

                                End If

                                ' Converte datum.
                                Dim mGeo As FunctionsCoord.GeoCoordRad
                                ' x and y are map coordinates in projected meters, with height set
                                ' to 0. ProjectionInverse gives geographic radians on the map
                                ' datum, and ConvDatum moves them to the GPX datum.
                                mGeo = ConvDatum(New FunctionsCoord.CartMeters(Convert.ToDouble(mMap.vect.themeCollection(i).pointsCollection(i2).x), Convert.ToDouble(mMap.vect.themeCollection(i).pointsCollection(i2).y), 0).ProjectionInverse(mDatumSource, mMap.projectionPreset.projection), mDatumSource, gGpxDatum)

                                ' Converte da radianti a gradi sessadecimali.
                                wpt.lon = RadToDeg(mGeo.Longitude)
                                ' GPX stores decimal degrees, for example 0.785398 rad becomes
                                ' 45.0.
                                wpt.lat = RadToDeg(mGeo.Latitude)

                                ' Aggiunge punto al file gpx.
                                mGpx.wptCollection.Add(wpt)

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CERCA PUNTI ------------------------------------------------

            ' ---- CERCA MULTIPUNTI -------------------------------------------

            If chkMultipoints.Checked Then

                ' Cerca i multipunti selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).multiPointsCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).multiPointsCollection(i2).selected = True)) Then

                                Application.DoEvents()
                                If mStop Then GoTo EndConversion
                                ' One progress step covers the whole multipoint, however many
                                ' points it holds.
                                proStatus.Value += 1

                                ' Cicla su tutti i punti del multipunto.
                                For i3 = 0 To CType(mMap.vect.themeCollection(i).multiPointsCollection(i2).pointsCollection, ArrayList).Count - 1

                                    ' Aggiunge un punto al file gpx.
                                    Dim wpt As New XsdGpx.wptType

                                    ' Every point of the multipoint becomes its own waypoint with
                                    ' the same name. A 3-point multipoint labelled "A" gives three
                                    ' waypoints named "A".
                                    If IsNothing(mMap.vect.themeCollection(i).multiPointsCollection(i2).label) Then

                                        ' Se non esiste il label ne crea uno con il numero sequenziale.
                                        wpt.name = i2.ToString

                                    ElseIf mMap.vect.themeCollection(i).multiPointsCollection(i2).label = "" Then

                                        ' Se non esiste il label ne crea uno con il numero sequenziale.
                                        wpt.name = i2.ToString

                                    Else

                                        ' Assegna label.
                                        wpt.name = TruncateTrim(mMap.vect.themeCollection(i).multiPointsCollection(i2).label, gPreferences.waypoint.nameMaxLen)
                                        wpt.desc = mMap.vect.themeCollection(i).multiPointsCollection(i2).label

                                    End If

                                    ' Converte datum.
                                    Dim mGeo As FunctionsCoord.GeoCoordRad
                                    ' Each point of the multipoint is converted separately from
                                    ' its own x and y.
                                    mGeo = ConvDatum(New FunctionsCoord.CartMeters(Convert.ToDouble(mMap.vect.themeCollection(i).multiPointsCollection(i2).pointsCollection(i3).x), Convert.ToDouble(mMap.vect.themeCollection(i).multiPointsCollection(i2).pointsCollection(i3).y), 0).ProjectionInverse(mDatumSource, mMap.projectionPreset.projection), mDatumSource, gGpxDatum)

                                    ' Converte da radianti a gradi sessadecimali.
                                    wpt.lon = RadToDeg(mGeo.Longitude)
                                    wpt.lat = RadToDeg(mGeo.Latitude)

                                    ' Aggiunge punto al file gpx.
                                    mGpx.wptCollection.Add(wpt)

                                Next

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CERCA MULTIPUNTI -------------------------------------------

            ' ---- CERCA POLILINEE --------------------------------------------

            If chkPolylines.Checked Then

                ' Cerca le polilinee selezionate.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).polyLinesCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).polyLinesCollection(i2).selected = True)) Then

                                Application.DoEvents()
                                If mStop Then GoTo EndConversion
                                ' One step per polyline, even when it has several parts.
                                proStatus.Value += 1

                                ' Cicla tutte le parti della polilinea.
                                For i3 = 0 To CType(mMap.vect.themeCollection(i).polyLinesCollection(i2).partsCollection, ArrayList).Count - 1

                                    ' Aggiunge una traccia al file gpx.
                                    Dim trk As New XsdGpx.trkType
                                    ' Each part becomes a separate track with a single segment, or
                                    ' a separate route. A 3-part polyline labelled "Road" gives
                                    ' three tracks or routes named "Road".
                                    Dim rte As XsdGpx.rteType

                                    ' optTracks and optRoutes share Panel1 as radio buttons, so
                                    ' exactly one of the two branches is filled.
                                    If optTracks.Checked Then

                                        If IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(i2).label) Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            trk.name = i2.ToString

                                        ElseIf mMap.vect.themeCollection(i).polyLinesCollection(i2).label = "" Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            trk.name = i2.ToString

                                        Else

                                            ' Assegna label.
                                            trk.name = TruncateTrim(mMap.vect.themeCollection(i).polyLinesCollection(i2).label, gPreferences.track.nameMaxLen)
                                            ' The full label goes to desc, while the name is cut
                                            ' to the track length limit.
                                            trk.desc = mMap.vect.themeCollection(i).polyLinesCollection(i2).label

                                        End If

                                        ' Aggiunge un segmento alla traccia.
                                        Dim trkseg As New XsdGpx.trksegType
                                        ' Aggiunge il segmento alla traccia.
                                        trk.trksegCollection.Add(trkseg)

                                    End If

                                    ' Aggiunge una rotta al file gpx.
                                    rte = New XsdGpx.rteType

                                    ' rte is created for every part but is filled and added only
                                    ' when routes are chosen.
                                    If optRoutes.Checked Then

                                        If IsNothing(mMap.vect.themeCollection(i).polyLinesCollection(i2).label) Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            rte.name = i2.ToString

                                        ElseIf mMap.vect.themeCollection(i).polyLinesCollection(i2).label = "" Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            rte.name = i2.ToString

                                        Else

                                            ' Assegna label.
                                            rte.name = TruncateTrim(mMap.vect.themeCollection(i).polyLinesCollection(i2).label, gPreferences.route.nameMaxLen)
                                            rte.desc = mMap.vect.themeCollection(i).polyLinesCollection(i2).label

                                        End If

                                    End If

                                    ' Cicla su tutti i punti della parte.
                                    For i4 = 0 To CType(mMap.vect.themeCollection(i).polyLinesCollection(i2).partsCollection(i3).pointsCollection, ArrayList).Count - 1

                                        ' Converte datum.
                                        Dim mGeo As FunctionsCoord.GeoCoordRad
                                        ' Every vertex goes through the same inverse projection
                                        ' and datum conversion as the waypoints above.
                                        mGeo = ConvDatum(New FunctionsCoord.CartMeters(Convert.ToDouble(mMap.vect.themeCollection(i).polyLinesCollection(i2).partsCollection(i3).pointsCollection(i4).x), Convert.ToDouble(mMap.vect.themeCollection(i).polyLinesCollection(i2).partsCollection(i3).pointsCollection(i4).y), 0).ProjectionInverse(mDatumSource, mMap.projectionPreset.projection), mDatumSource, gGpxDatum)

                                        ' Aggiunge un punto al file gpx.
                                        Dim wpt As New XsdGpx.wptType

                                        ' Converte da radianti a gradi sessadecimali.
                                        wpt.lon = RadToDeg(mGeo.Longitude)
                                        wpt.lat = RadToDeg(mGeo.Latitude)

                                        ' Route points are named "part-point". For example, "2-5"
                                        ' is the sixth point of the third part. Track points get
                                        ' no name.
                                        If optRoutes.Checked Then

                                            ' Assegna label.
                                            wpt.name = i3.ToString & "-" & i4.ToString

                                        End If

                                        ' Aggiunge punto al file gpx.
                                        If optTracks.Checked Then trk.trksegCollection(0).trkptCollection.Add(wpt)
                                        ' Each wpt goes to exactly one list, since only one of the
                                        ' two options can be checked.
                                        If optRoutes.Checked Then rte.rteptCollection.Add(wpt)

                                    Next

                                    ' Aggiunge la traccia al file gpx.
                                    If optTracks.Checked Then mGpx.trkCollection.Add(trk)
                                    ' Aggiunge la rotta al file gpx.
                                    If optRoutes.Checked Then mGpx.rteCollection.Add(rte)

                                Next

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CERCA POLILINEE --------------------------------------------

            ' ---- CERCA POLIGONI ---------------------------------------------

            If chkPolygons.Checked Then

                ' Cerca i poligoni selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    ' Polygons follow the same rules as polylines: one progress step per polygon
                    ' and one track or route per part.
                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).polygonsCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).polygonsCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).polygonsCollection(i2).selected = True)) Then

                                Application.DoEvents()
                                If mStop Then GoTo EndConversion
                                proStatus.Value += 1

                                ' Cicla tutte le parti del poligono.
                                For i3 = 0 To CType(mMap.vect.themeCollection(i).polygonsCollection(i2).partsCollection, ArrayList).Count - 1

                                    ' Aggiunge una traccia al file gpx.
                                    Dim trk As New XsdGpx.trkType
                                    ' Each polygon part becomes its own track or route, named as
                                    ' for polylines.
                                    Dim rte As XsdGpx.rteType

                                    If optTracks.Checked Then

                                        If IsNothing(mMap.vect.themeCollection(i).polygonsCollection(i2).label) Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            trk.name = i2.ToString

                                        ElseIf mMap.vect.themeCollection(i).polygonsCollection(i2).label = "" Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            trk.name = i2.ToString

                                        Else

                                            ' Assegna label.
                                            trk.name = TruncateTrim(mMap.vect.themeCollection(i).polygonsCollection(i2).label, gPreferences.track.nameMaxLen)
                                            trk.desc = mMap.vect.themeCollection(i).polygonsCollection(i2).label

                                        End If

                                        ' Aggiunge un segmento alla traccia.
                                        Dim trkseg As New XsdGpx.trksegType
                                        ' Aggiunge il segmento alla traccia.
                                        trk.trksegCollection.Add(trkseg)

                                    End If

                                    ' Aggiunge una rotta al file gpx.
                                    rte = New XsdGpx.rteType

                                    If optRoutes.Checked Then

                                        If IsNothing(mMap.vect.themeCollection(i).polygonsCollection(i2).label) Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            rte.name = i2.ToString

                                        ElseIf mMap.vect.themeCollection(i).polygonsCollection(i2).label = "" Then

                                            ' Se non esiste il label ne crea uno con il numero sequenziale.
                                            rte.name = i2.ToString

                                        Else

                                            ' Assegna label.
                                            rte.name = TruncateTrim(mMap.vect.themeCollection(i).polygonsCollection(i2).label, gPreferences.route.nameMaxLen)
                                            rte.desc = mMap.vect.themeCollection(i).polygonsCollection(i2).label

                                        End If

                                    End If

                                    ' Cicla su tutti i punti della parte.
                                    For i4 = 0 To CType(mMap.vect.themeCollection(i).polygonsCollection(i2).partsCollection(i3).pointsCollection, ArrayList).Count - 1

                                        ' Converte datum.
                                        Dim mGeo As FunctionsCoord.GeoCoordRad
                                        ' Vertices are written as stored, and no closing point is
                                        ' added. The GPX line is closed only if the part's last
                                        ' point repeats its first.
                                        mGeo = ConvDatum(New FunctionsCoord.CartMeters(Convert.ToDouble(mMap.vect.themeCollection(i).polygonsCollection(i2).partsCollection(i3).pointsCollection(i4).x), Convert.ToDouble(mMap.vect.themeCollection(i).polygonsCollection(i2).partsCollection(i3).pointsCollection(i4).y), 0).ProjectionInverse(mDatumSource, mMap.projectionPreset.projection), mDatumSource, gGpxDatum)

                                        ' Aggiunge un punto al file gpx.
                                        Dim wpt As New XsdGpx.wptType

                                        ' Converte da radianti a gradi sessadecimali.
                                        wpt.lon = RadToDeg(mGeo.Longitude)
                                        wpt.lat = RadToDeg(mGeo.Latitude)

                                        ' Route points of polygons use the same "part-point"
                                        ' naming, for example "0-3".
                                        If optRoutes.Checked Then

                                            ' Assegna label.
                                            wpt.name = i3.ToString & "-" & i4.ToString

                                        End If

                                        ' Aggiunge punto al file gpx.
                                        If optTracks.Checked Then trk.trksegCollection(0).trkptCollection.Add(wpt)
                                        If optRoutes.Checked Then rte.rteptCollection.Add(wpt)

                                    Next

                                    ' Aggiunge la traccia al file gpx.
                                    If optTracks.Checked Then mGpx.trkCollection.Add(trk)
                                    ' Aggiunge la rotta al file gpx.
                                    If optRoutes.Checked Then mGpx.rteCollection.Add(rte)

                                Next

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CERCA POLIGONI ---------------------------------------------

            ' ---- CERCA SETTORI ----------------------------------------------

            If chkPies.Checked Then

                ' Cerca i settori circolari selezionati.
                For i = 0 To CType(mMap.vect.themeCollection, ArrayList).Count - 1

                    If optThemesSelected.Checked = False Or (optThemesSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).selected) = False AndAlso mMap.vect.themeCollection(i).selected = True)) Then

                        For i2 = 0 To CType(mMap.vect.themeCollection(i).piesCollection, ArrayList).Count - 1

                            If optObjectsSelected.Checked = False Or (optObjectsSelected.Checked AndAlso (IsNothing(mMap.vect.themeCollection(i).piesCollection(i2).selected) = False AndAlso mMap.vect.themeCollection(i).piesCollection(i2).selected = True)) Then

                                Application.DoEvents()
                                If mStop Then GoTo EndConversion
                                proStatus.Value += 1

                                ' Aggiunge un punto al file gpx.
                                Dim wpt As New XsdGpx.wptType

                                If IsNothing(mMap.vect.themeCollection(i).piesCollection(i2).label) Then

                                    ' Se non esiste il label ne crea uno con il numero sequenziale.
                                    wpt.name = i2.ToString

                                ElseIf mMap.vect.themeCollection(i).piesCollection(i2).label = "" Then

                                    ' Se non esiste il label ne crea uno con il numero sequenziale.
                                    wpt.name = i2.ToString

                                Else

                                    ' Assegna label.
                                    wpt.name = TruncateTrim(mMap.vect.themeCollection(i).piesCollection(i2).label, gPreferences.waypoint.nameMaxLen)
                                    wpt.desc = mMap.vect.themeCollection(i).piesCollection(i2).label

                                End If

                                ' Converte datum.
                                Dim mGeo As FunctionsCoord.GeoCoordRad
                                ' Only the pie's point is written, as one waypoint. No other
                                ' geometry of the sector goes into the GPX.
                                mGeo = ConvDatum(New FunctionsCoord.CartMeters(Convert.ToDouble(mMap.vect.themeCollection(i).piesCollection(i2).point.x), Convert.ToDouble(mMap.vect.themeCollection(i).piesCollection(i2).point.y), 0).ProjectionInverse(mDatumSource, mMap.projectionPreset.projection), mDatumSource, gGpxDatum)

                                ' Converte da radianti a gradi sessadecimali.
                                wpt.lon = RadToDeg(mGeo.Longitude)
                                ' Latitude and longitude are stored in degrees on the GPX datum,
                                ' as for points.
                                wpt.lat = RadToDeg(mGeo.Latitude)

                                ' Aggiunge punto al file gpx.
                                mGpx.wptCollection.Add(wpt)

                            End If

                        Next

                    End If

                Next

            End If

            ' ---- CERCA SETTORI ----------------------------------------------

EndConversion:

            ' ---- IMPOSTA LIMITI ---------------------------------------------

            ' Imposta i limiti della vista.
            SetGpxBounds(mGpx)

            ' ---- IMPOSTA LIMITI ---------------------------------------------

            ' Abilita salvataggio.
            gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True

            ' ## UNDO/REDO ##
            ' Memorizza azione di undo/redo.
            UndoRedoMemoAction()

            ' Stato della barra di stato.
            frmMdi.StatusBarGpx()

            ' Stato dei controlli della barra multifunzione.
            frmMdi.SetMenuMdi(True)

            ' Ridisegna solo il form gpx.
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)

            ' ## FILE MANAGER ##
            ' Aggiorna Windows FileManager.
            frmMdi.RefreshFileManager()

            ' These steps run after both a normal end and a cancel, restoring the buttons hidden
            ' before the loop.
            proStatus.Visible = False
            cmdCancel.Visible = False
            cmdConvert.Visible = True
            cmdClose.Visible = True

            ' The restored buttons are painted before the modal message box blocks.
            Me.Refresh()

            ' Operazione abortita.
            Me.Cursor = Cursors.Default
            ' After a cancel, the objects converted so far remain in the GPX and are already
            ' marked as modified and stored for undo.
            If mStop = True Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Success is reported only when no cancel was seen at any DoEvents check.
                MessageBox.Show(My.Resources.Messages.ConvertOk, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception

            ' Mostra il messaggio di errore.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Close is hidden during conversion, so this runs only while no conversion is in progress.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try

            ' Chiude il form.
            Me.Close()

        Catch ex As System.Exception

            ' Mostra il messaggio di errore.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    ''' <summary>
    ''' This only sets the flag. The loop stops at its next check, after the current object is
    ''' finished.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Try

            ' Imposta il flag di operazione abortita.
            mStop = True

        Catch ex As System.Exception

            ' Mostra il messaggio di errore.
            FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

End Class
