' Shifts the text label of the currently selected map annotation by a pixel offset, keeping each
' axis within plus or minus cStepMapMove. The entry at mIndAnnCur in mAnnotationsCurrent supplies
' the annotation type and the indexes into the global GPX or toponym file collections, and the
' matching options object takes the shift. Each branch then flags the owning file as modified and
' calls the undo/redo memo. The returned triple tells the caller whether toponym or GPX data
' changed, and any exception is reported through App.FatalError before the program ends.
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Math
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent

#Region "Annotations labels' moving"

    ''' <summary> Move current text for annotation </summary>
    ''' <param name="deltaX">Text displacement in pixels</param>
    ''' <param name="deltaY">Text displacement in pixels</param>
    Private Function MoveSingleLabel(ByVal deltaX As Integer, ByVal deltaY As Integer) As (m As Boolean, e As Boolean, t As Boolean)
        Const rName As String = "MoveSingleLabel"

        Dim left As Boolean = False
        Dim edited As Boolean = False
        ' Set to True by the waypoint, route, route point and track branches, while edited is set
        ' only by the toponym branch, so the caller can tell GPX changes from toponym changes.
        Dim track As Boolean = False

        Try

            ' The type decides how the indexes are read: indexF picks the file, index1 the item in
            ' it, and index2 the point within a route, used only for routewaypoint.
            Select Case mAnnotationsCurrent(mIndAnnCur).type
                Case AnnotationType.waypoint
                    Dim ptCur = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.wptCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    ptCur.extensions.wptoptions.textShiftX += deltaX
                    ' Each axis is added to, then clamped on both sides; for example, a shift 3
                    ' below the limit plus a delta of 5 lands 2 above and is reset to exactly
                    ' cStepMapMove.
                    If ptCur.extensions.wptoptions.textShiftX < -cStepMapMove Then ptCur.extensions.wptoptions.textShiftX = -cStepMapMove
                    If ptCur.extensions.wptoptions.textShiftX > cStepMapMove Then ptCur.extensions.wptoptions.textShiftX = cStepMapMove
                    ptCur.extensions.wptoptions.textShiftY += deltaY
                    If ptCur.extensions.wptoptions.textShiftY < -cStepMapMove Then ptCur.extensions.wptoptions.textShiftY = -cStepMapMove
                    If ptCur.extensions.wptoptions.textShiftY > cStepMapMove Then ptCur.extensions.wptoptions.textShiftY = cStepMapMove
                    ' The file is flagged as modified on every call to this branch, even when
                    ' clamping leaves the shift where it already was.
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
                    ' Called once per move, after the new shift and the modified flag have been
                    ' stored.
                    FunctionsGpx.UndoRedoMemoAction()
                    track = True

                Case AnnotationType.route
                    Dim rtCur = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    rtCur.extensions.rteoptions.textShiftX += deltaX
                    If rtCur.extensions.rteoptions.textShiftX < -cStepMapMove Then rtCur.extensions.rteoptions.textShiftX = -cStepMapMove
                    If rtCur.extensions.rteoptions.textShiftX > cStepMapMove Then rtCur.extensions.rteoptions.textShiftX = cStepMapMove
                    rtCur.extensions.rteoptions.textShiftY += deltaY
                    If rtCur.extensions.rteoptions.textShiftY < -cStepMapMove Then rtCur.extensions.rteoptions.textShiftY = -cStepMapMove
                    If rtCur.extensions.rteoptions.textShiftY > cStepMapMove Then rtCur.extensions.rteoptions.textShiftY = cStepMapMove
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    track = True

                Case AnnotationType.routewaypoint
                    ' Route points use the same wptoptions shift fields as standalone waypoints,
                    ' but they are reached through the route's point collection with index2.
                    Dim ptCur = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.rteCollection(mAnnotationsCurrent(mIndAnnCur).index1).rteptCollection(mAnnotationsCurrent(mIndAnnCur).index2)
                    ptCur.extensions.wptoptions.textShiftX += deltaX
                    If ptCur.extensions.wptoptions.textShiftX < -cStepMapMove Then ptCur.extensions.wptoptions.textShiftX = -cStepMapMove
                    If ptCur.extensions.wptoptions.textShiftX > cStepMapMove Then ptCur.extensions.wptoptions.textShiftX = cStepMapMove
                    ptCur.extensions.wptoptions.textShiftY += deltaY
                    If ptCur.extensions.wptoptions.textShiftY < -cStepMapMove Then ptCur.extensions.wptoptions.textShiftY = -cStepMapMove
                    If ptCur.extensions.wptoptions.textShiftY > cStepMapMove Then ptCur.extensions.wptoptions.textShiftY = cStepMapMove
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    track = True

                Case AnnotationType.track
                    Dim trkCur = App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).gpxs.trkCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    ' Tracks keep their label shift in trkoptions rather than wptoptions or
                    ' rteoptions.
                    trkCur.extensions.trkoptions.textShiftX += deltaX
                    If trkCur.extensions.trkoptions.textShiftX < -cStepMapMove Then trkCur.extensions.trkoptions.textShiftX = -cStepMapMove
                    If trkCur.extensions.trkoptions.textShiftX > cStepMapMove Then trkCur.extensions.trkoptions.textShiftX = cStepMapMove
                    trkCur.extensions.trkoptions.textShiftY += deltaY
                    If trkCur.extensions.trkoptions.textShiftY < -cStepMapMove Then trkCur.extensions.trkoptions.textShiftY = -cStepMapMove
                    If trkCur.extensions.trkoptions.textShiftY > cStepMapMove Then trkCur.extensions.trkoptions.textShiftY = cStepMapMove
                    App.gGpxs.gpxFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModGpx = True
                    FunctionsGpx.UndoRedoMemoAction()
                    track = True

                Case AnnotationType.toponym
                    ' Toponyms come from App.gToponyms and hold the shift fields directly on the
                    ' item, with no extensions object.
                    Dim tCur = App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).toponyms.toponymCollection(mAnnotationsCurrent(mIndAnnCur).index1)
                    tCur.textShiftX += deltaX
                    If tCur.textShiftX < -cStepMapMove Then tCur.textShiftX = -cStepMapMove
                    If tCur.textShiftX > cStepMapMove Then tCur.textShiftX = cStepMapMove
                    tCur.textShiftY += deltaY
                    If tCur.textShiftY < -cStepMapMove Then tCur.textShiftY = -cStepMapMove
                    If tCur.textShiftY > cStepMapMove Then tCur.textShiftY = cStepMapMove
                    ' Toponym files use their own flModTop flag, so a toponym move marks no GPX
                    ' file as changed.
                    App.gToponyms.toponymFileCollection(mAnnotationsCurrent(mIndAnnCur).indexF).flModTop = True
                    FunctionsGpx.UndoRedoMemoAction()
                    edited = True
            End Select

            ' If the type matches none of the cases, nothing is changed and all three values come
            ' back False.
            Return (left, edited, track)

        Catch ex As Exception
            ' End stops the application right after the error is reported, so on an exception the
            ' function never returns to its caller.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function


#End Region

End Class
