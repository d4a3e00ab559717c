' Shows a themed balloon-style attribute form whose check box moves it between its original
' position and the centre of the primary screen. The Shown handler snapshots the position and
' which corner images are visible, and the check box handler reads that snapshot back on restore,
' so Shown must run before the box is toggled. Any failure while showing ends the application.
Imports WinForm
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Public Class frmAttribRoute

    Dim mLocation As Point
    ''' <summary>
    ''' These four flags hold which corner images were visible at Shown, so restoring brings back
    ''' exactly that set.
    ''' </summary>
    Dim mPicImageTopLeft As Boolean
    Dim mPicImageTopRight As Boolean
    Dim mPicImageBottomLeft As Boolean
    Dim mPicImageBottomRight As Boolean

    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            mLocation = Me.Location
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' The centre image is always themed because centring may reveal it later, while corner
            ' images are themed only if visible, since restore never shows the others.
            picImageCenter.Image = ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            If mPicImageTopLeft Then picImageTopLeft.Image = ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight Then picImageTopRight.Image = ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft Then picImageBottomLeft.Image = ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight Then picImageBottomRight.Image = ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)

            chkCenter.Text = My.Resources.Messages.BtnCenter
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Public Sub New()
        InitializeComponent()
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked Then
            ' This centres within the primary screen's working area. Example: (1920 - 401) /
            ' 2 = 759.5, and CInt rounds that to 760.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            ' Centring swaps every corner image for the centre image, and the button text switches
            ' to offer restoring.
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False

            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' This uses the Shown snapshot; before Shown runs, mLocation is still the default
            ' point (0,0).
            Me.Location = mLocation
            picImageCenter.Visible = False
            picImageTopLeft.Visible = mPicImageTopLeft
            picImageTopRight.Visible = mPicImageTopRight
            picImageBottomLeft.Visible = mPicImageBottomLeft
            picImageBottomRight.Visible = mPicImageBottomRight

            chkCenter.Text = My.Resources.Messages.BtnCenter
        End If
    End Sub
End Class
