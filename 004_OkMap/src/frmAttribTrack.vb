' Balloon-style form that, when shown, records where it sits and which corner pointer images are
' visible, applies the current theme to the visible images, and lets a check box move it between
' two states: centered on the primary screen with only the center image, or back at the recorded
' position with the recorded corner images. The Shown handler has to run first, because the toggle
' restores from the fields it fills.
Imports WinForm.Presentation
Imports WinForm.FunctionsPresentation
Imports WinForm

Public Class frmAttribTrack
    Private mLocation As Point
    Private mPicImageTopLeft As Boolean
    Private mPicImageTopRight As Boolean
    Private mPicImageBottomLeft As Boolean
    Private mPicImageBottomRight As Boolean

    Public Sub New()

        ' L'appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            mLocation = Me.Location
            ' These visibility flags are captured before any centering, because centering hides
            ' every corner image and restoring copies them back from here.
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            Me.picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            ' Only corner images that start out visible are themed, since hidden ones are never
            ' shown again.
            If mPicImageTopLeft = True Then picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight = True Then picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft = True Then picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight = True Then picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)

            chkCenter.Text = My.Resources.Messages.BtnCenter
        Catch ex As Exception
            ' Any failure while preparing the form is reported as fatal, and End then stops the
            ' whole application.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkCenter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked Then
            ' CInt rounds half to even, so a 1921-pixel working area at X 0 with a 400-pixel form
            ' gives X = CInt(760.5) = 760.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            Me.picImageCenter.Visible = True
            Me.picImageTopLeft.Visible = False
            Me.picImageTopRight.Visible = False
            Me.picImageBottomLeft.Visible = False
            Me.picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Goes back to the position recorded when the form was shown, not wherever the form
            ' was just before centering.
            Me.Location = mLocation
            Me.picImageCenter.Visible = False
            Me.picImageTopLeft.Visible = mPicImageTopLeft
            Me.picImageTopRight.Visible = mPicImageTopRight
            Me.picImageBottomLeft.Visible = mPicImageBottomLeft
            Me.picImageBottomRight.Visible = mPicImageBottomRight
            chkCenter.Text = My.Resources.Messages.BtnCenter
        End If
    End Sub


End Class
