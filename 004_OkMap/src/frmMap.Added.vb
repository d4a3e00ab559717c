Imports Cartography.FunctionsCoord

' Members of frmMap that its pieces use and no file holds, written from their callers.
Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' A point of the distance line: the clicked or sampled location, its elevation and whether
    ''' the next stretch of line is in sight (frmMap.3.vb sets Visible on the stored entry).
    ''' </summary>
    Private Class DistPoint
        Public Point As GeoCoordRad
        Public Ele As Double
        Public Visible As VisibleType
    End Class

    ''' <summary>
    ''' A vertex of the measured area and its place on the plane centred on the first vertex.
    ''' </summary>
    Private Class AreaPoint
        Public Point As GeoCoordRad
        Public CartMeters As CartMeters
    End Class

    ''' <summary>
    ''' Moves the selected georeference point one pixel up, as its siblings in
    ''' Cartography/frmMap.vb move it down, left and right.
    ''' </summary>
    Private Sub cmdPointUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointUp.Click
        Try
            If Not IsNothing(mMap.gref) And cboPoint.Text <> "" Then
                Dim lRcrd As Integer = CInt(cboPoint.Text) - 1
                mMap.gref.grefpntCollection(lRcrd).y = mMap.gref.grefpntCollection(lRcrd).y - 1
                lblXYcoord.Text = mMap.gref.grefpntCollection(lRcrd).x.ToString & " x " & mMap.gref.grefpntCollection(lRcrd).y.ToString
            End If
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, False, True, False)
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
