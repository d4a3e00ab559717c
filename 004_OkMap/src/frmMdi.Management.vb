Imports System.IO
Imports Cartography
Imports WinForm

''' <summary>
''' Routing commands of the ribbon that act on the routing points, and the utility that writes the
''' coordinate system of maps as WKT (.prj) files.
''' </summary>
Partial Friend Class frmMdi

    ''' <summary>Chooses the tool that adds routing points on the map, as the tools menu does.</summary>
    Private Sub mnuRoutingPoint_Click(sender As Object, e As EventArgs) Handles mnuRoutingPoint.Click
        Try
            App.gFrmMap.mnuToolRoutingPoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>Reverses the order of the routing points, so the route runs the other way.</summary>
    Private Sub mnuRoutingInvert_Click(sender As Object, e As EventArgs) Handles mnuRoutingInvert.Click
        Try
            If Not IsNothing(mCooRouting) Then mCooRouting.Reverse()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            SetMenuMdi(True)
            DrawMapForms(False, False, False, False, False, True, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes, beside each chosen map's image (or beside the map file when it has none), a .prj with
    ''' the map's datum and projection in the chosen WKT type.
    ''' </summary>
    Private Sub mnuUtMapsCreateWkt_Click(sender As Object, e As EventArgs) Handles mnuUtMapsCreateWkt.Click
        Try
            Dim lDlg As New OpenFileDialog With {.Filter = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm, .Multiselect = True}
            If lDlg.ShowDialog <> DialogResult.OK Then Exit Sub

            App.gTmpOperation = App.eOperation.Cancel
            App.gTmpFirst = True : App.gTmpLast = True
            App.gTmpCancel = True : App.gTmpEnd = True
            Dim lFrm As New frmSelectWktType
            lFrm.ShowDialog()
            lFrm.Dispose()
            If App.gTmpOperation <> App.eOperation.Confirm Then Exit Sub

            Cursor = Cursors.WaitCursor
            For Each lFile As String In lDlg.FileNames
                Dim lMap As XsdMap.map = FunctionsXml.LoadMap(lFile, FunctionsMapLoad.BatchModeType.Batch)
                Dim lTarget As String = lFile
                If Not String.IsNullOrEmpty(lMap.filename) Then lTarget = Path.Combine(Path.GetDirectoryName(lFile), lMap.filename)
                FunctionsMapSave.SaveWKT(FunctionsWkt.CoordSystemType.Projected, lMap.datum, lMap.projectionPreset, Path.ChangeExtension(lTarget, App.cExtPrj), App.gTmpWktType)
            Next
            Cursor = Cursors.Default
            MessageBox.Show(My.Resources.Messages.SuccessfullyCompleted, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
