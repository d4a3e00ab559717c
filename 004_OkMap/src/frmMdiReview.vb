' Asks the user about a review; Yes and No save a startup counter of -1 to the preferences file,
' Yes also opens a web page with the registration code, and Remind closes without saving.
Imports WinForm

Public Class frmMdiReview
    Public Sub New()
        InitializeComponent()
        ResizeFormResolution(Me, 100)
		LoadTheme(Me, gPreferences.general.theme)
	End Sub

	Private Sub cmdYes_Click(sender As Object, e As EventArgs) Handles cmdYes.Click
		Try
			gPreferences.review.startupCount = -1
			SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
			' Without a registration code, Yes behaves exactly like No.
			If Not String.IsNullOrEmpty(gPreferences.registration.code) Then
				Process.Start("https://www.mapvendor.example/common/gcroptin.aspx?txn_id=" & gPreferences.registration.code)
			End If
			Me.Close()
		Catch ex As Exception
			' After reporting, End terminates the whole application, not just this dialog.
			FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	Private Sub cmdRemind_Click(sender As Object, e As EventArgs) Handles cmdRemind.Click
		Try
			Me.Close()
		Catch ex As Exception
			FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

	Private Sub cmdNo_Click(sender As Object, e As EventArgs) Handles cmdNo.Click
		Try
			gPreferences.review.startupCount = -1
			SavePreferences(gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")
			Me.Close()
		Catch ex As Exception
			FatalError(New ErrorMessage(ex))
			End
		End Try
	End Sub

End Class
