' Handles two dialogs of the map form: one adds a waypoint at a typed distance and azimuth from
' the clicked map point, and one nudges objects or their labels by a chosen pixel step. The
' waypoint Apply handler calls AcceptCooGenWaypoint and then refreshes the status bar, menu,
' layers and file manager. The move dialog's Load places it according to the context-menu item
' stored in frmAttribObjMove.mToolstripItem. Each arrow handler turns the cboPixel step into a
' signed shift and calls MoveObjectOrLabel, which dispatches on that same item name and returns
' flags that tell DrawLayers which layers to redraw. Any exception is reported through
' App.FatalError and the application ends.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.IO
Imports Cartography
Imports Cartography.Calculations
Imports Cartography.FunctionsCoord
Imports Cartography.Generator
Imports Cartography.Shape
Imports Cartography.XsdGpx
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography.XsdMap
Imports Cartography.XsdDatums
Imports Cartography.PixMapFolder
Imports Functions = Cartography.Functions

Partial Public Class frmMap
    Inherits DockContent

#Region "Private"

    ' Mouse

#End Region


    ''' <summary>
    ''' Closes the generate dialog without adding anything.
    ''' </summary>
    Private Sub frmAttribCooGenWaypointCmdCancel(sender As Object, e As EventArgs)
        Try
            frmAttribGenerate.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The Boolean from AcceptCooGenWaypoint is discarded, so a validation failure still leads to
    ''' the refresh steps in Finally.
    ''' </summary>
    Private Sub frmAttribCooGenWaypointCmdApply(sender As Object, e As EventArgs)
        Try
            AcceptCooGenWaypoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Finally runs on a normal return, so the status bar, MDI menu, layers and file
            ' manager are refreshed whether or not a waypoint was added.
            frmMdi.StatusBarGpx()
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns False after focusing the offending field when input is missing or invalid. It
    ''' returns True once the waypoint is stored and undo is recorded. Both fields are tested for
    ''' emptiness before either is tested for being numeric, so an empty azimuth is reported as
    ''' Required even if the distance is not numeric.
    ''' </summary>
    Private Function AcceptCooGenWaypoint() As Boolean
        Try
            If frmAttribGenerate.txtDistance.Text = "" Then
                frmAttribGenerate.txtDistance.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If frmAttribGenerate.txtAzimuth.Text = "" Then
                frmAttribGenerate.txtAzimuth.Focus()
                MessageBox.Show(My.Resources.Messages.Required, Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Only text that IsNumeric accepts reaches the CDbl conversions further down.
            If Not IsNumeric(frmAttribGenerate.txtDistance.Text) Then
                frmAttribGenerate.txtDistance.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If Not IsNumeric(frmAttribGenerate.txtAzimuth.Text) Then
                frmAttribGenerate.txtAzimuth.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Punto cliccato.
            Dim pointMin As GeoCoordRad = New CartMeters(LPixToDist(mCurrentMouse).X, LPixToDist(mCurrentMouse).Y, 0).ProjectionInverse(mMapDatum, mMap.projectionPreset.projection)
            ' The mouse pixel is turned into projected meters and inverse-projected into
            ' geographic radians in the map datum; Nothing aborts without adding a waypoint.
            If IsNothing(pointMin) Then
                Return False
            End If
            ' The start point is converted to the GPX datum, because the destination below is
            ' computed on that datum and the waypoint is stored in it.
            Dim geoCoordDatum As GeoCoordRad = Functions.ConvDatum(pointMin, mMapDatum, App.gGpxDatum)

            ' Distance.
            Dim distance As Double = CDbl(frmAttribGenerate.txtDistance.Text) * App.gDistanceScale

            ' Azimuth.
            Dim azimuth As Double
            ' The typed azimuth is multiplied by gCourseScale, and the distance above by
            ' gDistanceScale. For example, a distance of 2.5 with a scale of 1000 becomes 2500.
            ' With the checkbox set, the scaled azimuth goes through Functions.InverseAzimuth
            ' before use.
            If frmAttribGenerate.chkInverseAzimuth.Checked Then
                azimuth = Functions.InverseAzimuth(CDbl(frmAttribGenerate.txtAzimuth.Text) * App.gCourseScale)
            Else
                azimuth = CDbl(frmAttribGenerate.txtAzimuth.Text) * App.gCourseScale
            End If

            ' Punto calcolato.
            Dim newPoint As GeoCoordRad = Functions.ComputeDestination(New GeoCoordRad(geoCoordDatum.Longitude, geoCoordDatum.Latitude, 0), azimuth, distance, App.gGpxDatum)
            ' Nothing means no destination could be computed, so nothing is added.
            If IsNothing(newPoint) Then
                Return False
            End If

            ' If no file gpx, create one.
            If IsNothing(App.gGpxs.gpxFileCollection) OrElse App.gGpxs.gpxFileCollection.Count = 0 Then
                ' When there is no GPX file, an empty unnamed one is created and flagged as
                ' modified. Index 0 is made current so the writes below have a target.
                App.gGpxs.gpxFileCollection.Add()
                App.gGpxs.gpxFileCollection(0).gpxs = New XsdGpx.gpx
                App.gGpxs.gpxFileCollection(0).fileNameGpx = ""
                App.gGpxs.gpxFileCollection(0).flModGpx = True
                App.gGpxs.currentGpx = 0
            End If

            ' Set waypoint.
            Dim wptTypeCurrent As New wptType
            ' Radians are converted to degrees and stored as Decimal, the type the waypoint's lat
            ' and lon use.
            wptTypeCurrent.lat = CDec(RadToDeg(newPoint.Latitude))
            wptTypeCurrent.lon = CDec(RadToDeg(newPoint.Longitude))
            ' The name is the number that GetNewWaypointNum returns for the current GPX.
            wptTypeCurrent.name = GetNewWaypointNum(App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs).ToString
            Dim Ele As Short = FunctionsEle.GetElevation(newPoint, App.gDirDem, App.gDemManager, App.gPreferences.demAv.priority, App.gPreferences.demAv.interpolation)
            ' Short.MinValue is the value GetElevation returns when no elevation is found; the ele
            ' field is then left unset.
            If Ele <> Short.MinValue Then
                wptTypeCurrent.ele = CDec(Ele)
            End If

            ' Add waypoint to the collection.
            App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).gpxs.wptCollection.Add(wptTypeCurrent)

            ' Set gpx bounds.
            With App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx)
                ' Bounds are recomputed after the add so they include the new waypoint. The file
                ' is then flagged modified, and the undo snapshot is taken only after the change.
                SetGpxBounds(.gpxs)
                App.gGpxs.gpxFileCollection(App.gGpxs.currentGpx).flModGpx = True
                Call UndoRedoMemoAction()

                ' StatusStrip gpx.
                frmMdi.StatusBarGpx()

                Return True
            End With
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function


#Region "Attribute object comand move"

    ''' <summary>
    ''' For single-object or single-label moves, the dialog is placed with a corner at the cursor.
    ''' It goes to the left when the cursor X exceeds the dialog width and above when the cursor Y
    ''' exceeds its height, otherwise to the right or below. Example: cursor (500, 100) with a
    ''' 300x200 dialog gives 500 &gt; 300, so X = 200, and 100 &lt;= 200, so Y = 100.
    ''' </summary>
    Private Sub frmAttribObjMove_Load(sender As Object, e As EventArgs) Handles frmAttribObjMove.Load
        Try
            Select Case frmAttribObjMove.mToolstripItem.Name
                Case "cmnObjMove", "cmnObjMoveLab"
                    If mCurrentCursor.X > frmAttribObjMove.Width() Then
                        If mCurrentCursor.Y > frmAttribObjMove.Height() Then
                            frmAttribObjMove.Location = New Point(mCurrentCursor.X - frmAttribObjMove.Width(), mCurrentCursor.Y - frmAttribObjMove.Height())
                        Else
                            frmAttribObjMove.Location = New Point(mCurrentCursor.X - frmAttribObjMove.Width(), mCurrentCursor.Y)
                        End If
                    Else
                        If mCurrentCursor.Y > frmAttribObjMove.Height() Then
                            frmAttribObjMove.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y - frmAttribObjMove.Height())
                        Else
                            frmAttribObjMove.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y)
                        End If
                    End If

                ' Selection and all-object moves center the dialog over picImage, converted to
                ' screen coordinates.
                Case "cmnSelMove", "cmnAllMove", "cmnSelMoveLab", "cmnAllMoveLab"
                    frmAttribObjMove.Location = picImage.PointToScreen(New Point(CInt(picImage.Width() / 2 - frmAttribObjMove.Width() / 2), CInt(picImage.Height() / 2 - frmAttribObjMove.Height() / 2)))
            End Select

            ' Preselects the first step so that CInt(cboPixel.Text) in the arrow handlers has a
            ' value to parse.
            frmAttribObjMove.cboPixel.SelectedIndex = 0

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Y grows downward on screen, so moving up uses a negative shiftY. The eight arrow handlers
    ''' differ only in the signs of the two shifts, and the diagonals use the same step on both
    ''' axes.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointUp(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = 0
            Dim shiftY As Integer = -CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            ' The file manager is refreshed because the moved items' coordinates have changed.
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Right-up combines a positive X with a negative Y.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointRightUp(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = -CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Horizontal move only; Y stays 0.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointRight(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = 0

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Right-down uses a positive step on both axes.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointRightDown(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Vertical move only, downward, with a positive Y.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointDown(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = 0
            Dim shiftY As Integer = CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Left-down combines a negative X with a positive Y.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointLeftDown(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = -CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Horizontal move to the left only.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointLeft(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = -CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = 0

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Left-up uses a negative step on both axes.
    ''' </summary>
    Private Sub frmAttribObjMoveCmdPointLeftUp(sender As Object, e As EventArgs)
        Try
            Dim shiftX As Integer = -CInt(frmAttribObjMove.cboPixel.Text)
            Dim shiftY As Integer = -CInt(frmAttribObjMove.cboPixel.Text)

            ' Move.
            Dim moved = MoveObjectOrLabel(shiftX, shiftY, False)

            ' Redisegna.
            DrawLayers(picImage, False, moved.doWptMove, moved.doWptLabMove, False, moved.doShpMove, moved.doShpLabMove, False)
            frmMdi.RefreshFileManager()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Close the info forms owned by the current form.
    ''' </summary>
    Private Sub CloseOwnedInfoForms()
        ' Only owned forms of type frmAttribObj are closed and disposed; other owned forms, such
        ' as the move dialog, remain open.
        Dim objCursor As Object
        Dim frm_Attrib_Obj As frmAttribObj

        Try
            For Each objCursor In OwnedForms
                If TypeOf objCursor Is frmAttribObj Then
                    frm_Attrib_Obj = DirectCast(objCursor, frmAttribObj)
                    frm_Attrib_Obj.Close()
                    frm_Attrib_Obj.Dispose()
                End If
            Next objCursor
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Move the object or its label.
    ''' </summary>
    Private Function MoveObjectOrLabel(shiftX As Integer, shiftY As Integer, atZoomFact As Boolean) As (doWptMove As Boolean, doWptLabMove As Boolean, doShpMove As Boolean, doShpLabMove As Boolean)
        ' Dispatches on the menu item that opened the move dialog. Only the single-object case
        ' fills all four flags; the other cases fill the first three from their callee and force
        ' the shape-label flag to False. If the name matches no case, the function returns the
        ' default tuple with all flags False, so nothing is redrawn as moved.
        Try
            Select Case frmAttribObjMove.mToolstripItem.Name
                Case "cmnObjMove"
                    With MoveSingleObject(shiftX, shiftY, False)
                        Return (.Item1, .Item2, .Item3, .Item4)
                    End With

                Case "cmnSelMove", "cmnAllMove"
                    With MoveMultipleObjects(shiftX, shiftY, False)
                        Return (.Item1, .Item2, .Item3, False)
                    End With

                ' Label moves map the three results of MoveSingleLabel into the first three flag
                ' slots, in the same order.
                Case "cmnObjMoveLab"
                    With MoveSingleLabel(shiftX, shiftY)
                        Return (.Item1, .Item2, .Item3, False)
                    End With

                ' Selection and all-object label moves share MoveMultipleLabel, with its three
                ' results mapped the same way.
                Case "cmnSelMoveLab", "cmnAllMoveLab"
                    With MoveMultipleLabel(shiftX, shiftY)
                        Return (.Item1, .Item2, .Item3, False)
                    End With

            End Select

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

End Class
