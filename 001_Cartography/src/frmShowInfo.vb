''' <summary>
''' Displays caller-supplied text read-only. The caller sets mInfoText before showing the form, load
''' copies it into the text box, and the copy button puts it on the clipboard. The window layout is
''' restored on load and saved on closing.
''' </summary>
Friend Class frmShowInfo

    Public mInfoText As String = ""

    Public Sub New(theme As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Load Theme
        Call WinForm.FunctionsTheme.LoadTheme(Me, theme)
    End Sub

    Private Sub frmShowInformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LoadLayout
        Call LoadLayout("")

        txtInfo.Text = mInfoText
        ' Places the caret at the start with nothing selected.
        txtInfo.Select(0, 0)
    End Sub

    Private Sub frmShowInformation_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call SaveLayout("")
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        ' Cleared first, so empty text leaves the clipboard empty.
        Clipboard.Clear()
        If txtInfo.Text <> "" Then
            Clipboard.SetText(txtInfo.Text)
        End If
    End Sub
End Class
