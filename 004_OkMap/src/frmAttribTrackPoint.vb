' Lets the user move this window to the centre of the primary screen and back. On Shown it records
' the starting location and which corner pictures are visible, then applies the current theme to
' the images. The checkbox handler relies on those saved values to restore the window, so Shown
' must run before the checkbox is toggled.
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Public Class frmAttribTrackPoint
    ''' <summary>
    ''' Set in frm_Shown and used to put the window back when centring is turned off.
    ''' </summary>
    Dim mLocation As Point
    ''' <summary>
    ''' Corner visibility as it was when the form was shown; only these corners are shown again on
    ''' restore.
    ''' </summary>
    Dim mPicImageTopLeft As Boolean
    Dim mPicImageTopRight As Boolean
    Dim mPicImageBottomLeft As Boolean
    Dim mPicImageBottomRight As Boolean

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Forms.
        InitializeComponent()

        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100%)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            'Memorizzo la posizione della finestra
            mLocation = Location
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' The centre image is always themed because centring can reveal it later, while a
            ' corner is themed only if visible, since hidden corners are never shown.
            picImageCenter.Image = ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            If mPicImageTopLeft Then
                picImageTopLeft.Image = ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            End If
            If mPicImageTopRight Then
                picImageTopRight.Image = ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            End If
            If mPicImageBottomLeft Then
                picImageBottomLeft.Image = ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            End If
            If mPicImageBottomRight Then
                picImageBottomRight.Image = ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)
            End If
            chkCenter.Text = My.Resources.Messages.BtnCenter
        Catch ex As Exception
            ' Any failure here is fatal, and End stops the whole application.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked Then
            ' Centres within the working area, e.g. X 0, width 1920 and form width 400 give 0 +
            ' (1920 - 400) / 2 = 760.
            Location = New Point(Screen.PrimaryScreen.WorkingArea.X + (Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2, Screen.PrimaryScreen.WorkingArea.Y + (Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2)
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Puts back the saved position and corner pictures; the centre picture is visible only
            ' while centred.
            Location = mLocation
            picImageCenter.Visible = False
            picImageTopLeft.Visible = mPicImageTopLeft
            picImageTopRight.Visible = mPicImageTopRight
            picImageBottomLeft.Visible = mPicImageBottomLeft
            picImageBottomRight.Visible = mPicImageBottomRight
            chkCenter.Text = My.Resources.Messages.BtnCenter
        End If
    End Sub
End Class
