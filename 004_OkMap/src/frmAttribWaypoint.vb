''' <summary>
''' Lets a form be temporarily centred on the primary screen and then returned to where it was. When
''' the form is first shown it records its location and which of the four corner balloon pictures
''' are visible, and applies the current theme to the balloon images. Toggling the check box on
''' centres the form and shows only the centre balloon. Toggling it off restores the recorded
''' location and corner visibility. The recording happens only in the Shown handler, so restoring
''' relies on that handler having run first.
''' </summary>
Public Class frmAttribWaypoint

    Private mLocation As Point
    Private mPicImageTopLeft, mPicImageTopRight, mPicImageBottomLeft, mPicImageBottomRight As Boolean

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try
            ' The snapshot is taken once, when the form is shown; the later restore always returns
            ' to this state, not to any position the user moved the form to afterwards.
            mLocation = Me.Location
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible
            ' The centre image is themed unconditionally because centring always shows it, while a
            ' corner image is themed only if it was visible, since restoring never shows a hidden
            ' corner.
            picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, App.gPreferences.general.theme)
            If mPicImageTopLeft Then picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, App.gPreferences.general.theme)
            If mPicImageTopRight Then picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, App.gPreferences.general.theme)
            If mPicImageBottomLeft Then picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, App.gPreferences.general.theme)
            If mPicImageBottomRight Then picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, App.gPreferences.general.theme)
            chkCenter.Text = My.Resources.Messages.BtnCenter
        Catch ex As Exception
            ' Any failure while preparing the form is reported and then ends the whole
            ' application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged

        If chkCenter.Checked Then
            ' Centres within the primary screen's working area, offset by its origin; for example, a
            ' width of 1920 and a form width of 400 give x = 760.
            Me.Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.X + CInt((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), _
                                    System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Y + CInt((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            Me.Location = mLocation
            ' The centre balloon is hidden on restore even if it was visible when the form was
            ' first shown.
            picImageCenter.Visible = False
            picImageTopLeft.Visible = mPicImageTopLeft
            picImageTopRight.Visible = mPicImageTopRight
            picImageBottomLeft.Visible = mPicImageBottomLeft
            picImageBottomRight.Visible = mPicImageBottomRight
            chkCenter.Text = My.Resources.Messages.BtnCenter
        End If

    End Sub

End Class
