' These are two private helpers on the map form. GetLocationForm picks where a small popup form
' should sit beside the cursor inside picImage. ErasePoints deletes one element named by an
' annotation from one of four places: the GPX files, the vector map themes, the toponym files or
' the routing list. It dispatches on the annotation's type and uses indexF and index1 to index4 as
' positions into nested collections. After a removal it prunes parents that were left empty or too
' small, marks the owner modified and recomputes bounds. Both methods send any exception to
' FatalError and then end the program.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports System.Math
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

#Region "VariableDeclaration"

#End Region

#Region "FunctionsShow"

    ''' <summary>
    ''' Offsets the form 10 pixels from the cursor. It flips the form to the left when it would pass
    ''' picImage's right edge. For example, with the cursor at (500,50), a 200x100 form and a
    ''' 600-wide picImage, 500 &gt; 390 gives X = 290, and 50 &lt; 110 gives Y = 60.
    ''' </summary>
    Private Function GetLocationForm(ByVal lCursorPoint As Point, ByVal lFormSize As Size) As Point
        Try
            Dim loc As Point
            If lCursorPoint.X > picImage.Width - lFormSize.Width - 10 Then
                loc.X = lCursorPoint.X - lFormSize.Width - 10
            Else
                loc.X = lCursorPoint.X + 10
            End If
            ' Above the cursor is the preferred spot, and the form drops below only when there is
            ' too little room above.
            If lCursorPoint.Y < lFormSize.Height + 10 Then
                loc.Y = lCursorPoint.Y + 10
            Else
                loc.Y = lCursorPoint.Y - lFormSize.Height - 10
            End If
            Return loc
        Catch ex As Exception
            ' The error is reported first, and the End that follows terminates the whole
            ' application.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

#Region "Erase"

    ''' <summary>
    ''' Each case sets at most one of the four tuple flags. A type with no matching case returns all
    ''' False.
    ''' </summary>
    Private Function ErasePoints(ByVal lAnnotation As Annotation) As (flMap As Boolean, flTopo As Boolean, flGpx As Boolean, flRoutingNode As Boolean)
        Try
            Dim c As Boolean = False
            Dim t As Boolean = False
            Dim g As Boolean = False
            Dim rnode As Boolean = False

            ' This is set for GPX and toponym deletions alike, and it triggers
            ' FunctionsGpx.UndoRedoMemoAction once the removal is done.
            Dim flDelGpx As Boolean = False
            With lAnnotation
                Select Case .type
                    Case AnnotationType.waypoint
                        flDelGpx = True
                        ' index1 is the waypoint's position in file indexF, and the file's bounds
                        ' are recomputed right after it is removed.
                        gGpxs.gpxFileCollection(.indexF).gpxs.wptCollection.RemoveAt(.index1)
                        Call Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(.indexF).gpxs)
                        gGpxs.gpxFileCollection(.indexF).flModGpx = True
                        g = True
                    Case AnnotationType.routewaypoint
                        flDelGpx = True
                        gGpxs.gpxFileCollection(.indexF).gpxs.rteCollection(.index1).rteptCollection.RemoveAt(.index2)
                        ' When the count checked here reaches zero the route itself is removed, so
                        ' later routes move down one index.
                        If gGpxs.gpxFileCollection(.indexF).gpxs.rteCollection(.index1).prteptCollection.Count = 0 Then
                            gGpxs.gpxFileCollection(.indexF).gpxs.rteCollection.RemoveAt(.index1)
                        End If
                        Call Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(.indexF).gpxs)
                        gGpxs.gpxFileCollection(.indexF).flModGpx = True
                        g = True
                    Case AnnotationType.trackpoint
                        flDelGpx = True
                        ' The removal cascades upward: an emptied segment is dropped, and then a
                        ' track left with no segments is dropped too.
                        gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection(.index1).trksegCollection(.index2).trkptCollection.RemoveAt(.index3)
                        If gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection(.index1).trksegCollection(.index2).trkptCollection.Count = 0 Then
                            gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection(.index1).trksegCollection.RemoveAt(.index2)
                        End If
                        If gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection(.index1).ptrksegCollection.Count = 0 Then
                            gGpxs.gpxFileCollection(.indexF).gpxs.trkCollection.RemoveAt(.index1)
                        End If
                        Call Cartography.FunctionsGpx.SetGpxBounds(gGpxs.gpxFileCollection(.indexF).gpxs)
                        gGpxs.gpxFileCollection(.indexF).flModGpx = True
                        g = True
                    Case AnnotationType.point
                        mMap.vect.themeCollection(.index1).pointsCollection.RemoveAt(.index2)
                        mFlModMap = True
                        c = True
                    Case AnnotationType.multipointpoint
                        mMap.vect.themeCollection(.index1).multiPointsCollection(.index2).pointsCollection.RemoveAt(.index3)
                        If mMap.vect.themeCollection(.index1).multiPointsCollection(.index2).pointsCollection.Count = 0 Then
                            mMap.vect.themeCollection(.index1).multiPointsCollection.RemoveAt(.index2)
                        End If
                        mFlModMap = True
                        c = True
                    Case AnnotationType.polylinepoint
                        mMap.vect.themeCollection(.index1).polyLinesCollection(.index2).partsCollection(.index3).pointsCollection.RemoveAt(.index4)
                        ' A part with one point or none can no longer form a line, so it is
                        ' removed. For example, a two-point part that loses one point is deleted.
                        If mMap.vect.themeCollection(.index1).polyLinesCollection(.index2).partsCollection(.index3).pointsCollection.Count <= 1 Then
                            mMap.vect.themeCollection(.index1).polyLinesCollection(.index2).partsCollection.RemoveAt(.index3)
                        End If
                        If mMap.vect.themeCollection(.index1).polyLinesCollection(.index2).partsCollection.Count = 0 Then
                            mMap.vect.themeCollection(.index1).polyLinesCollection.RemoveAt(.index2)
                        End If
                        mFlModMap = True
                        c = True
                    Case AnnotationType.polygonpoint
                        mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection.RemoveAt(.index4)
                        ' Rings store their first point again as the last point. Deleting index 0
                        ' makes the old second point the new first, so the closing point is
                        ' overwritten with its coordinates. For example, A,B,C,A becomes B,C,A and
                        ' then B,C,B.
                        If .index4 = 0 Then
                            Dim i As Integer = mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection.Count - 1
                            mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection(i).x = mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection(0).x
                            mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection(i).y = mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection(0).y
                        End If
                        ' A ring with two points or fewer is dropped, and a polygon left with no
                        ' parts is removed after that.
                        If mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection(.index3).pointsCollection.Count <= 2 Then
                            mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection.RemoveAt(.index3)
                        End If
                        If mMap.vect.themeCollection(.index1).polygonsCollection(.index2).partsCollection.Count = 0 Then
                            mMap.vect.themeCollection(.index1).polygonsCollection.RemoveAt(.index2)
                        End If
                        mFlModMap = True
                        c = True
                    Case AnnotationType.toponym
                        ' Toponym deletions also set flDelGpx, so they go through the same
                        ' UndoRedoMemoAction call as GPX edits.
                        flDelGpx = True
                        gToponyms.toponymFileCollection(.indexF).toponyms.toponymCollection.RemoveAt(.index1)
                        gToponyms.toponymFileCollection(.indexF).flModTop = True
                        t = True
                    Case AnnotationType.pie
                        mMap.vect.themeCollection(.index1).piesCollection.RemoveAt(.index2)
                        mFlModMap = True
                        c = True
                    Case AnnotationType.icon
                        ' Icons and comments live directly on vect rather than in a theme, so
                        ' index1 alone locates them.
                        mMap.vect.iconCollection.RemoveAt(.index1)
                        mFlModMap = True
                        c = True
                    Case AnnotationType.comment
                        mMap.vect.commentCollection.RemoveAt(.index1)
                        mFlModMap = True
                        c = True
                    Case AnnotationType.routingstart, AnnotationType.routinginter, AnnotationType.routingend
                        ' Routing nodes sit in the shared frmMdi.mCooRouting list, and no file is
                        ' marked modified for them.
                        frmMdi.mCooRouting.RemoveAt(.index1)
                        rnode = True
                End Select
            End With
            If flDelGpx Then Call FunctionsGpx.UndoRedoMemoAction()
            ' mFlModMap is a form-level flag that is never cleared here. Bounds are therefore also
            ' recomputed when earlier edits set it, even if this call removed nothing from the
            ' map.
            If mFlModMap Then
                Call FunctionsVect.SetVectBounds(mMap)
            End If
            Return (flMap:=c, flTopo:=t, flGpx:=g, flRoutingNode:=rnode)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

#End Region

End Class
