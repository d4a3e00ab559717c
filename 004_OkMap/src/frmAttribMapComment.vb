' Shows a balloon-shaped comment window that can switch between its original position and the
' centre of the primary screen's working area. On first display it saves the window location and
' which corner pointer images are visible, then recolours the images for the current theme. The
' checkbox handler uses those saved values to restore the original layout when centring is turned
' off.
Imports System.Drawing.Drawing2D
Imports WinForm

Public Class frmAttribMapComment

    ' Variables privees pour le déplacement de la form
    Private mLocation As Point

    ''' <summary>
    ''' Corner pointer visibility as first displayed, so unchecking restores exactly these images.
    ''' </summary>
    Private mPicImageTopLeft As Boolean
    Private mPicImageTopRight As Boolean
    Private mPicImageBottomLeft As Boolean
    Private mPicImageBottomRight As Boolean

    Public Sub New()

        InitializeComponent()

        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            ' Position initiale de la form
            ' =============================
            mLocation = Me.Location

            ' Read at first display, so any visibility set before showing is what gets restored
            ' later.
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' Couleur de la bulle en fonction du thème
            picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            If mPicImageTopLeft Then picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight Then picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft Then picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight Then picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)

            chkCenter.Text = My.Resources.Messages.BtnCenter

        Catch ex As Exception
            ' Any setup failure is reported as fatal, and End then terminates the whole
            ' application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked Then
            ' Centres within the working area, offset by its Left and Top. For example, a width of
            ' 1920 and a form width of 400 give Left + 760.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Left + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Top + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Relies on the values saved in frm_Shown.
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
