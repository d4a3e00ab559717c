' Generates a survey track over a polygon held in projected map meters, either as back-and-forth
' lawn-mower passes or as a grid of cells. The caller fills mAreaPoints, mDatumMap and
' mProjectionMap, the Load handler reads the short-distance unit, and the compute button validates
' the name and description before dispatching to one of the two generators. Both generators turn
' user lengths into projected meters with the local projection scale at the polygon centroid. They
' then project every result point back to geographic coordinates in the standard datum, add DEM
' elevation plus an offset, and append the result to the current GPX file, creating one if none
' exists. The track name and a default description follow the selected mode and size fields until
' the user edits the description.
#Region "Imports"

Imports System.ComponentModel
Imports Cartography
Imports Cartography.XsdGpx
Imports Cartography.FunctionsCoord
Imports Cartography.Functions2D
Imports AppPub

#End Region ' Imports

''' <summary>
''' Dialog state is split between the caller-supplied area and map definition and the unit data read
''' at Load, which every conversion and label in the form depends on.
''' </summary>
Friend Class frmMapTrackGen

#Region "Dichiarazioni"

    ''' <summary>
    ''' Polygon vertices in the map's projected meters. This class only reads it, so it must be
    ''' filled before compute is pressed.
    ''' </summary>
    Friend mAreaPoints As List(Of CartMeters)
    ''' <summary>
    ''' Datum and projection used for every inverse projection. They must describe the same map
    ''' coordinates as mAreaPoints, or the results land in the wrong place.
    ''' </summary>
    Friend mDatumMap As Cartography.XsdDatums.datumType
    Friend mProjectionMap As Cartography.XsdMap.projectionType
    ''' <summary>
    ''' Unit abbreviation shown next to length fields and inside the generated description and cell
    ''' comments.
    ''' </summary>
    Private mShortDistanceNick As String
    ''' <summary>
    ''' Area abbreviation of the same unit, used only in the grid waypoint comment.
    ''' </summary>
    Private mShortDistanceNickArea As String
    ''' <summary>
    ''' Meters per display unit. Lengths are multiplied by it going into the generators and divided
    ''' by it (squared for areas) coming back, e.g. a scale of 1000 turns an input of 2 into 2000 m.
    ''' </summary>
    Private mShortDistanceScale As Double
    ''' <summary>
    ''' Once True, SetTrackNameDesc stops overwriting the description. Switching the mode option
    ''' resets it.
    ''' </summary>
    Private mTrackDescHasBeenModified As Boolean = False

#End Region ' Dichiarazioni

#Region "Form"

    Public Sub New()

#Region "InitializeComponent"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

#End Region ' InitializeComponent

        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtTrackGridGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Restores the saved window layout under an empty key, paired with SaveLayout on
            ' Closing.
            FunctionsFrm.LoadLayout(Me, "")

            ' Unità di Misura corrente
            Dim cUnit As Cartography.XsdConversionUnits.conversionUnitType = Cartography.FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, App.gPreferences.shortDistance.idUnit, "length")
            ' The unit is looked up by the preference id within the "length" category, and its
            ' nick, area nick and scale are cached for the life of the form.
            mShortDistanceNick = cUnit.nick
            mShortDistanceNickArea = cUnit.nickArea
            mShortDistanceScale = cUnit.scale

            ' Param. utente: Decimali e unità dimensionale
            numAltitudeOffset.DecimalPlaces = App.gPreferences.shortDistance.decimal
            numPassSpacing.DecimalPlaces = App.gPreferences.shortDistance.decimal
            numResolution.DecimalPlaces = App.gPreferences.shortDistance.decimal
            numCellWidth.DecimalPlaces = App.gPreferences.shortDistance.decimal
            numCellHeight.DecimalPlaces = App.gPreferences.shortDistance.decimal
            lblAltitudeOffsetUM.Text = mShortDistanceNick
            lblPassSpacingUM.Text = mShortDistanceNick
            lblResolutionUM.Text = mShortDistanceNick
            lblCellWidthUM.Text = mShortDistanceNick
            lblCellHeightUM.Text = mShortDistanceNick

        Catch ex As Exception
            ' Any exception here is treated as fatal, and End terminates the whole application
            ' rather than just closing the form.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMapTrackGen_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' Runs after Load, so mShortDistanceNick is already set when the default description
            ' includes the unit.
            SetTrackNameDesc()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMapAreaTrackGen_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' Saves the layout under the same empty key that Load uses.
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region ' Form


#Region "Command"

    Private Sub cmdComputeTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComputeTrack.Click

        Try

            ' Verifica controlli
            If Not ControlliOK() Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Generazione algoritmo Lawn-Mower
            If optLawnMower.Checked Then

                ' Exactly one generator runs, chosen by the option buttons. If neither is checked,
                ' nothing is generated, but Finally still refreshes.
                GenerateLawnMower()

                ' Generazione algoritmo Grid
            ElseIf optGrid.Checked Then

                GenerateGrid()

            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' Finally refreshes the status bar, menu, map windows and file manager so they reflect
            ' any GPX change, then restores the cursor.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)
            frmMdi.RefreshFileManager()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            ' chiudo la maschera
            Me.Close()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GenerateLawnMower()
        Try

            ' Zero area or a missing centroid, for example fewer than three distinct vertices,
            ' stops generation before any GPX data is touched.
            Dim areaPoligonGeometry As Functions2D.PolygonGeometry = Functions2D.ComputePolygonGeometry(Me.mAreaPoints)
            If areaPoligonGeometry.Area = 0 OrElse areaPoligonGeometry.Centroid Is Nothing Then
                MessageBox.Show(My.Resources.Messages.PolygonZeroArea, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The centroid is inverse-projected to geographic coordinates to get the projection's
            ' local distortion there. Orientation 0 is passed because passes are not rotated by
            ' this form.
            Dim localProjectionScale As ProjectionScale = areaPoligonGeometry.Centroid.ProjectionInverse(Me.mDatumMap, Me.mProjectionMap).ComputeLocalProjectionScale(Me.mDatumMap, Me.mProjectionMap, 0)

            Dim res As LawnMowerGenerationResult = Nothing
            Try
                Dim generator As New LawnMowerGenerator

                generator.Polygon.AddRange(Me.mAreaPoints)
                ' Pass spacing uses the Y scale and resolution uses the X scale. For example, 50
                ' units with unit scale 1 and ProjectedScaleY 1.0004 gives 50.02 projected meters.
                generator.PassSpacing = numPassSpacing.Value * Me.mShortDistanceScale * localProjectionScale.ProjectedScaleY
                generator.Resolution = numResolution.Value * Me.mShortDistanceScale * localProjectionScale.ProjectedScaleX
                generator.ReturnToStart = chkReturnToStart.Checked
                ' Caps the generated point count at 10000.
                generator.MaxPoints = 10000

                res = generator.Generate()

            Catch ex As InvalidOperationException
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Catch
                ' Any other exception is rethrown to the outer handler, which treats it as fatal.
                Throw
            End Try

            ' Carica elenco punti traccia
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New xsdGpx.gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If

            ' An empty result adds no track, yet the bounds, modified flag, undo snapshot and
            ' success message below still run.
            If res.Points.Count > 0 Then

                Dim mTrack As New xsdGpx.trkType

                ' Dati traccia
                mTrack.name = Functions.TruncateTrim(Me.txtTrackName.Text, App.gPreferences.track.nameMaxLen)
                mTrack.desc = txtTrackDesc.Text

                ' Dati segmenti
                Dim mSeg As New xsdGpx.trksegType

                ' All points go into a single segment, in the order the generator returned them.
                For Each p As CartMeters In res.Points

                    '  DATUM STANDARD
                    Dim ptCoordTemp As Cartography.FunctionsCoord.GeoCoordRad = Functions.ConvDatum(p.ProjectionInverse(Me.mDatumMap, Me.mProjectionMap), Me.mDatumMap, App.gStdDatum)

                    Dim pt As New Cartography.XsdGpx.wptType

                    pt.lon = Functions.RadToDeg(ptCoordTemp.Longitude)
                    pt.lat = Functions.RadToDeg(ptCoordTemp.Latitude)

                    ' Calcola altitudine punto
                    Dim Altitudine As Int16 = Cartography.FunctionsEle.GetElevation(ptCoordTemp, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                    If Altitudine <> Int16.MinValue Then
                        ' The offset is converted to meters and added, then rounded to one
                        ' decimal, e.g. DEM 312 plus offset 2 with scale 1 gives 314.0.
                        pt.ele = Math.Round(Altitudine + (numAltitudeOffset.Value * Me.mShortDistanceScale), 1)
                    End If

                    ' Carica punti traccia
                    mSeg.trkptCollection.Add(pt)
                Next

                ' Aggiunge segmento all'elenco dei segmenti traccia
                mTrack.trksegCollection.Add(mSeg)

                ' carica traccia nella struttura dati
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(mTrack)
            End If

            ' setto il flag di modifica a true in quanto ho modificato la lista dei waypoints
            Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

            ' Records the undo state only after the GPX has been fully updated.
            FunctionsGpx.UndoRedoMemoAction()

            ' termine elaborazione
            MessageBox.Show(My.Resources.Messages.SuccessfullyCompleted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub GenerateGrid()
        Try

            Dim areaPoligonGeometry As Functions2D.PolygonGeometry = Functions2D.ComputePolygonGeometry(Me.mAreaPoints)
            If areaPoligonGeometry.Area = 0 OrElse areaPoligonGeometry.Centroid Is Nothing Then
                MessageBox.Show(My.Resources.Messages.PolygonZeroArea, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Unlike the lawn mower, the local scale is evaluated along the grid orientation
            ' converted to radians, matching the rotated cell axes.
            Dim localProjectionScale As ProjectionScale = areaPoligonGeometry.Centroid.ProjectionInverse(Me.mDatumMap, Me.mProjectionMap).ComputeLocalProjectionScale(Me.mDatumMap, Me.mProjectionMap, Functions.DegToRad(numGridOrientation.Value))

            Dim res As CellsGenerationResult = Nothing
            Try

                Dim cellsGenerator As New CellsGenerator

                cellsGenerator.Polygon.AddRange(Me.mAreaPoints)
                ' Width uses the X scale and height the Y scale, both converted from display units
                ' to projected meters.
                cellsGenerator.CellWidth = numCellWidth.Value * Me.mShortDistanceScale * localProjectionScale.ProjectedScaleX
                cellsGenerator.CellHeight = numCellHeight.Value * Me.mShortDistanceScale * localProjectionScale.ProjectedScaleY
                cellsGenerator.Orientation = Functions.DegToRad(numGridOrientation.Value)

                ' Cells covering less of the polygon than this percentage are handled by the
                ' generator. The result count is capped at 1000 cells.
                cellsGenerator.MinimumCellCoveragePercent = numMinimumCellCoveragePercent.Value
                cellsGenerator.MaxCells = 1000

                res = cellsGenerator.Generate()

            Catch ex As InvalidOperationException
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Catch
                Throw
            End Try


            ' Carica elenco punti traccia
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New xsdGpx.gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If

            If res.Cells.Count > 0 Then

                Dim mTrack As New xsdGpx.trkType

                ' Dati traccia
                mTrack.name = Functions.TruncateTrim(Me.txtTrackName.Text, App.gPreferences.track.nameMaxLen)
                mTrack.desc = txtTrackDesc.Text

                ' Each cell yields one waypoint at its clipped centre plus one segment tracing its
                ' clipped outline, so the single track has one segment per cell.
                For Each cell As Cartography.Cell In res.Cells

                    Dim wptCenter As New xsdGpx.wptType
                    Dim center As GeoCoordRad = Functions.ConvDatum(cell.ClippedCenter.ProjectionInverse(Me.mDatumMap, Me.mProjectionMap), Me.mDatumMap, App.gStdDatum)
                    ' Row and column are shown 1-based and zero-padded, e.g. row 0, column 2 with
                    ' name Grid gives "01-03-Grid", cut to the waypoint name limit.
                    wptCenter.name = Functions.TruncateTrim(String.Format("{0:00}-{1:00}-{2}", cell.Row + 1, cell.Column + 1, Me.txtTrackName.Text), App.gPreferences.waypoint.nameMaxLen)
                    wptCenter.desc = txtTrackDesc.Text
                    ' Area is divided by scale squared and perimeter by scale to return to display
                    ' units, e.g. 2500 square meters with scale 1 reads "2500.00". Coverage is
                    ' shown with one decimal.
                    wptCenter.cmt = String.Format("Cell ({0},{1}); Area: {2:F2} {3}; Perimeter: {4:F2} {5}; Coverage: {6:F1}%", cell.Row + 1, cell.Column + 1, Math.Round(cell.Area / (Me.mShortDistanceScale * Me.mShortDistanceScale), App.gPreferences.area.decimal), Me.mShortDistanceNickArea, Math.Round(cell.Perimeter / Me.mShortDistanceScale, App.gPreferences.shortDistance.decimal), Me.mShortDistanceNick, cell.CoveragePercent)
                    wptCenter.lon = Functions.RadToDeg(center.Longitude)
                    wptCenter.lat = Functions.RadToDeg(center.Latitude)

                    ' Calcola altitudine punto
                    Dim Altitudine As Int16 = Cartography.FunctionsEle.GetElevation(center, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                    ' Same missing-elevation rule and offset as for the vertices below.
                    If Altitudine <> Int16.MinValue Then
                        wptCenter.ele = Math.Round(Altitudine + (numAltitudeOffset.Value * Me.mShortDistanceScale), 1)
                    End If

                    ' carica waypoint
                    App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(wptCenter)

                    ' The cell outline after clipping to the area polygon, in projected meters
                    ' like mAreaPoints.
                    Dim cellVertices() As Cartography.FunctionsCoord.CartMeters = cell.ClippedVertices

                    Dim mSeg As New xsdGpx.trksegType

                    For Each p As Cartography.FunctionsCoord.CartMeters In cellVertices
                        '  DATUM STANDARD
                        Dim ptCoordTemp As Cartography.FunctionsCoord.GeoCoordRad = Functions.ConvDatum(p.ProjectionInverse(Me.mDatumMap, Me.mProjectionMap), Me.mDatumMap, App.gStdDatum)

                        Dim pt As New Cartography.XsdGpx.wptType

                        pt.lon = Functions.RadToDeg(ptCoordTemp.Longitude)
                        pt.lat = Functions.RadToDeg(ptCoordTemp.Latitude)

                        ' Calcola altitudine punto
                        Altitudine = Cartography.FunctionsEle.GetElevation(ptCoordTemp, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
                        If Altitudine <> Int16.MinValue Then
                            pt.ele = Math.Round(Altitudine + (numAltitudeOffset.Value * Me.mShortDistanceScale), 1)
                        End If

                        ' Carica punti traccia
                        mSeg.trkptCollection.Add(pt)
                    Next

                    ' Aggiunge segmento all'elenco dei segmenti traccia
                    mTrack.trksegCollection.Add(mSeg)


                Next

                ' carica traccia nella struttura dati
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.trkCollection.Add(mTrack)

            End If

            ' setto il flag di modifica a true in quanto ho modificato la lista dei waypoints
            Cartography.FunctionsGpx.SetGpxBounds(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs)
            ' The file is flagged modified even when no cell was produced, since this runs outside
            ' the count check.
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True

            FunctionsGpx.UndoRedoMemoAction()

            ' termine elaborazione
            MessageBox.Show(My.Resources.Messages.SuccessfullyCompleted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


#End Region ' Command

#Region "Carica Maschera"

    Private Sub optLawnMower_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optLawnMower.CheckedChanged
        Try
            EnabledFields()
            ' Switching mode discards any user edit flag, so a fresh default description for the
            ' new mode is written. Both option handlers fire on a switch, which is harmless.
            Me.mTrackDescHasBeenModified = False
            SetTrackNameDesc()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub optGrid_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optGrid.CheckedChanged
        Try
            EnabledFields()
            Me.mTrackDescHasBeenModified = False
            SetTrackNameDesc()

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub EnabledFields()
        Try
            ' Only the parameter group of the selected mode is editable. Any state other than lawn
            ' mower enables the grid group.
            If optLawnMower.Checked Then
                WinForm.FunctionsTheme.SetGroupBoxControlsEnabled(Me.gpbLawnMower, True)
                WinForm.FunctionsTheme.SetGroupBoxControlsEnabled(Me.gpbGrid, False)
            Else
                WinForm.FunctionsTheme.SetGroupBoxControlsEnabled(Me.gpbLawnMower, False)
                WinForm.FunctionsTheme.SetGroupBoxControlsEnabled(Me.gpbGrid, True)
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region ' Carica Maschera

#Region "Change Text"

    Private Sub txtTrackDesc_TextChanged(sender As Object, e As EventArgs) Handles txtTrackDesc.TextChanged
        Try
            ' Fires on every text change, including programmatic ones, which is why
            ' SetTrackNameDesc detaches this handler while it writes.
            Me.mTrackDescHasBeenModified = True
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub numPassSpacing_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPassSpacing.ValueChanged
        Try
            ' Keeps the default description in step with the pass spacing shown in it.
            SetTrackNameDesc()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub numCellWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCellWidth.ValueChanged
        Try
            SetTrackNameDesc()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub numCellHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCellHeight.ValueChanged
        Try
            SetTrackNameDesc()
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The name is always reset to the mode label, but the description only while the user has not
    ''' edited it.
    ''' </summary>
    Private Sub SetTrackNameDesc()
        Try
            ' Detaching stops this method's own assignment from marking the description as
            ' user-modified. Finally reattaches it, so exactly one subscription remains.
            RemoveHandler txtTrackDesc.TextChanged, AddressOf txtTrackDesc_TextChanged
            If optLawnMower.Checked Then

                Me.txtTrackName.Text = "Lawn Mower"
                If Not Me.mTrackDescHasBeenModified Then
                    ' The date uses the current culture's short format. The value is rounded to
                    ' the preferred decimals, e.g. 25.456 with 2 decimals and nick m gives "Pass
                    ' spacing: 25.46 m".
                    Me.txtTrackDesc.Text = "Generated by Lawn Mower - " & Format(Date.Now, "d") & " - Pass spacing: " & Math.Round(numPassSpacing.Value, App.gPreferences.shortDistance.decimal).ToString & " " & mShortDistanceNick
                End If

            ElseIf optGrid.Checked Then

                Me.txtTrackName.Text = "Grid"
                If Not Me.mTrackDescHasBeenModified Then
                    ' Width and height are rounded separately and joined with " x ".
                    Me.txtTrackDesc.Text = "Generated by Grid - " & Format(Date.Now, "d") & " - Cell: " & Math.Round(numCellWidth.Value, App.gPreferences.shortDistance.decimal).ToString & " x " & Math.Round(numCellHeight.Value, App.gPreferences.shortDistance.decimal).ToString & " " & mShortDistanceNick
                End If

            End If

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            AddHandler txtTrackDesc.TextChanged, AddressOf txtTrackDesc_TextChanged
        End Try
    End Sub

#End Region ' Change Text

#Region "Funzioni"

    ''' <summary>
    ''' Both fields must be non-empty; whitespace alone passes. The first empty field gets focus and
    ''' an error message, and False stops generation.
    ''' </summary>
    Public Function ControlliOK() As Boolean
        Try
            If txtTrackName.Text = "" Then
                txtTrackName.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If txtTrackDesc.Text = "" Then
                txtTrackDesc.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Return True

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Function
#End Region ' Funzioni

End Class
