' Shows a themed balloon-style form that can be toggled between its own position and the centre of
' the primary screen. When first shown, it records its location and which corner balloon images
' are visible, then recolours the images for the current theme. The checkbox handler uses that
' snapshot to move the form and swap the centre and corner images. The snapshot must exist before
' any toggle, because restoring reads it back.
Imports Cartography.Graphics
Imports WinForm
Imports Cartography.VectorStyle
Imports Cartography.ShapeFile.Shape
Imports Cartography

Public Class frmAttribToponym

    ''' <summary>
    ''' Position and corner-image visibility are captured once when the form is first shown, and are
    ''' used to undo centring.
    ''' </summary>
    Dim mLocation As Point
    Dim mPicImageTopLeft, mPicImageTopRight, mPicImageBottomLeft, mPicImageBottomRight As Boolean

    Public Sub New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent.

        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        Call FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try

            ' Read on Shown rather than in the constructor, so the values are the position and
            ' visibility at first display.
            mLocation = Location
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' The centre image is always themed because centring can show it later, while corner
            ' images are themed only if visible at first display.
            picImageCenter.Image = ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            If mPicImageTopLeft = True Then picImageTopLeft.Image = ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight = True Then picImageTopRight.Image = ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft = True Then picImageBottomLeft.Image = ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight = True Then picImageBottomRight.Image = ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)

            chkCenter.Text = My.Resources.Messages.BtnCenter


        Catch ex As Exception

            ' Any failure here is reported and then the whole application ends through End.
            Call FatalError(New ErrorMessage(ex))
            End

        End Try

    End Sub

    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged

        If chkCenter.Checked Then

            ' Centres in the primary working area. "/" gives a Double that is rounded
            ' on conversion, e.g. (1920 - 601) / 2 = 659.5 becomes 660.
            Location = New Point(Screen.PrimaryScreen.WorkingArea.X + (Screen.PrimaryScreen.WorkingArea.Size.Width - Size.Width) / 2, Screen.PrimaryScreen.WorkingArea.Y + (Screen.PrimaryScreen.WorkingArea.Size.Height - Size.Height) / 2)

            ' When centred, only the centre image is shown and all four corner images are hidden.
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False

            chkCenter.Text = My.Resources.Messages.BtnRestore

        Else

            ' Unchecking restores the saved location and the saved corner visibility, and hides
            ' the centre image again.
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
