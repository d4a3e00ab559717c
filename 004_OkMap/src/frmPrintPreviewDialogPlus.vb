Imports System.Drawing.Printing

' The print preview that frmMap.mnuPrint opens (the tree has no file for it): the pages of the
' document, page by page, and a Print button that closes the preview with OK, after which the
' caller prints. Written from that caller.
Friend Class frmPrintPreviewDialogPlus
    Inherits Form

    Private pvwPages As New PrintPreviewControl With {.Dock = DockStyle.Fill, .Zoom = 1, .AutoZoom = True}
    Private pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
    Private cmdClose As New Button With {.Text = "Close", .Size = New Size(80, 25), .DialogResult = DialogResult.Cancel}
    Private cmdPrint As New Button With {.Text = "Print", .Size = New Size(80, 25), .DialogResult = DialogResult.OK}
    Private WithEvents cmdNext As New Button With {.Text = ">", .Size = New Size(40, 25)}
    Private WithEvents cmdPrevious As New Button With {.Text = "<", .Size = New Size(40, 25)}
    Private lblPage As New Label With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}

    ''' <summary>
    ''' When True the preview shows the wait cursor while it lays out the pages.
    ''' </summary>
    Friend WaitRendering As Boolean = True

    Public Sub New()
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        MinimizeBox = False
        pnlButtons.Controls.AddRange(New Control() {cmdClose, cmdPrint, cmdNext, lblPage, cmdPrevious})
        Controls.Add(pvwPages)
        Controls.Add(pnlButtons)
        AcceptButton = cmdPrint
        CancelButton = cmdClose
    End Sub

    Friend Property Document As PrintDocument
        Get
            Return pvwPages.Document
        End Get
        Set(value As PrintDocument)
            pvwPages.Document = value
            Text = If(value Is Nothing, "", value.DocumentName)
        End Set
    End Property

    Private Sub frmPrintPreviewDialogPlus_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If WaitRendering Then UseWaitCursor = True
        pvwPages.InvalidatePreview()
        Application.DoEvents()
        UseWaitCursor = False
        ShowPage(0)
    End Sub

    Private Sub ShowPage(ByVal lPage As Integer)
        pvwPages.StartPage = Math.Max(0, lPage)
        lblPage.Text = My.Resources.Messages.Page & " " & (pvwPages.StartPage + 1).ToString
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ShowPage(pvwPages.StartPage + 1)
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        ShowPage(pvwPages.StartPage - 1)
    End Sub

End Class
