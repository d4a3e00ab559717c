' The ribbon's Utilities items that nothing handled: each opens its utility form floating in the
' dock panel, as the other utility items do (frmMdi.16.vb).
Partial Friend Class frmMdi

  Private Sub mnuUtCoordConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtCoordConversions.Click
    ShowUtility(New frmMdiUtCoordConv)
  End Sub

  ''' <summary>No batch form exists: the batch item opens the same coordinate conversion form.</summary>
  Private Sub mnuUtBatchCoordConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtBatchCoordConversions.Click
    ShowUtility(New frmMdiUtCoordConv)
  End Sub

  Private Sub mnuUtDistAzimuth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtDistAzimuth.Click
    ShowUtility(New frmMdiUtDistAzimuth)
  End Sub

  Private Sub mnuUtDistConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtDistConversions.Click
    ShowUtility(New frmMdiUtDistConv)
  End Sub

  Private Sub mnuUtCreateHillshade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtCreateHillshade.Click
    ShowUtility(New frmMdiUtCreateHillshade)
  End Sub

  Private Sub mnuUtIdentifyCRS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtIdentifyCRS.Click
    ShowUtility(New frmMdiUtIdentifyCRS)
  End Sub

  Private Sub mnuUtAlmanac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtAlmanac.Click
    ShowUtility(New frmMapAlmanac)
  End Sub

  Private Sub mnuUtGoogleEarth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGoogleEarth.Click
    ShowUtility(New frmMdiUtGoogleEarth)
  End Sub

  Private Sub ShowUtility(ByVal frm As WeifenLuo.WinFormsUI.Docking.DockContent)
    Try
      Me.Cursor = Cursors.WaitCursor
      FunctionsFrm.VisualizzaForm(frm, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)
    Catch ex As Exception
      FatalError(New WinForm.ErrorMessage(ex))
      End
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

End Class
