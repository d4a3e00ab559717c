Namespace OkMap
Friend Class frmMdiMessage

   '  inizio Form_Load()
   '''  <summary>
   '''  Inizialization of the form
   '''  </summary>
   Private Sub frmMainSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         ' Paints immediately instead of waiting for the message loop.
         Me.Refresh()
      Catch ex As Exception
         ' Failure is fatal: reported, then End terminates the whole application.
         Dim err As New WinForm.ErrorMessage(ex)
         App.FatalError(err)
         End
      End Try
   End Sub
   '  Fine Form_Load

End Class
End Namespace
