' Dialog for editing a string of GDAL parameters. The caller puts the starting text in
' mGdalParameters before showing it, and Load copies it into the text box. After the form closes,
' the caller reads mOk and mGdalParameters. Two link labels open their own caption text as an
' address.
Imports WinForm

Friend Class frmSelectGdalParams

    ''' <summary>
    ''' Holds the caller's initial text before the form loads and the result after it closes.
    ''' </summary>
    Friend mGdalParameters As String
    ''' <summary>
    ''' Set True only by End and False by Cancel; closing the window any other way leaves the value
    ''' it already had.
    ''' </summary>
    Friend mOk As Boolean

    Public Sub New()
        Me.InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmSelectGdalParams_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.txtParams.Text = mGdalParameters
            Me.lnkGdalTranslate.Links.Clear()
            ' One link spans the whole caption and carries the caption itself as LinkData, so the
            ' click handler launches whatever text the label shows.
            Me.lnkGdalTranslate.Links.Add(0, Me.lnkGdalTranslate.Text.Length, Me.lnkGdalTranslate.Text)
            Me.lnkRasterDrivers.Links.Clear()
            Me.lnkRasterDrivers.Links.Add(0, Me.lnkRasterDrivers.Text.Length, Me.lnkRasterDrivers.Text)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lnkGdalTranslate_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkGdalTranslate.LinkClicked
        Try
            Me.lnkGdalTranslate.Links(Me.lnkGdalTranslate.Links.IndexOf(e.Link)).Visited = True
            Try
                ' A failed launch only shows a message box and keeps the form open, unlike the
                ' outer catch, which ends the program.
                System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lnkRasterDrivers_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkRasterDrivers.LinkClicked
        Try
            Me.lnkRasterDrivers.Links(Me.lnkRasterDrivers.Links.IndexOf(e.Link)).Visited = True
            Try
                System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' Clearing the text means a caller that ignores mOk still gets no parameters.
            mGdalParameters = ""
            mOk = False
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEnd.Click
        Try
            ' The raw text is returned unchanged; any parsing is left to the caller.
            mGdalParameters = Me.txtParams.Text
            mOk = True
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
