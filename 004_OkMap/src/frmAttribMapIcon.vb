' Drives a dialog of map-icon options. Scale fields appear only for a scalable icon, width and
' height in meters can be locked to the aspect ratio of the position bitmap, and a toggle moves
' the window to the screen centre and back. The Shown handler has to run before any centring,
' because it records the window location and which corner balloon images are visible, and the
' centre toggle later restores exactly those saved values. The width, height and keep-proportions
' handlers share one ratio rule, which takes the image size from the picture box or, when that is
' empty, from the bitmap file named in the preferences. Any exception in a handler that has a
' Catch is reported through FatalError, and the application then ends.
Imports WinForm

Public Class frmAttribMapIcon
    ''' <summary>
    ''' Window location captured when the form is first shown; unchecking the centre toggle returns
    ''' the form to this point.
    ''' </summary>
    Private mLocation As Point
    ''' <summary>
    ''' Corner balloon visibility as laid out at first show, kept so the centre toggle can restore
    ''' it after hiding all four corners.
    ''' </summary>
    Private mPicImageTopLeft As Boolean
    Private mPicImageTopRight As Boolean
    Private mPicImageBottomLeft As Boolean
    Private mPicImageBottomRight As Boolean


    Public Sub New()

        InitializeComponent()

        ' Form resolution
        ResizeFormResolution(Me, 100)

        ' Form theme
        LoadTheme(Me, gPreferences.general.theme)
    End Sub


    Private Sub frm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try

            'Posizione iniziale
            mLocation = Me.Location
            ' Captured before anything moves the form or hides images, so these values reflect the
            ' initial layout.
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' Disegna immagini balloon
            picImageCenter.Image = ThemeBalloonImage(picImageCenter.Image, gPreferences.general.theme)
            ' Only corners visible at first show are themed, because the toggle never shows any
            ' others; the centre image is always themed since centring may show it later.
            If mPicImageTopLeft Then picImageTopLeft.Image = ThemeBalloonImage(picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight Then picImageTopRight.Image = ThemeBalloonImage(picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft Then picImageBottomLeft.Image = ThemeBalloonImage(picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight Then picImageBottomRight.Image = ThemeBalloonImage(picImageBottomRight.Image, gPreferences.general.theme)

            ' Other
            chkCenter.Text = My.Resources.Messages.BtnCenter

        Catch ex As Exception
            ' Error
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub chkScalable_CheckStateChanged(sender As Object, e As EventArgs) Handles chkScalable.CheckStateChanged
        Try

            ' Enable/disable scale elements
            Select Case chkScalable.CheckState
                Case CheckState.Checked
                    lblKeepProportions.Visible = True
                    chkKeepProportions.Visible = True
                    lblWidthMeters.Visible = True
                    numWidthMeters.Visible = True
                    lblWidthMeters1.Visible = True
                    lblHeightMeters.Visible = True
                    numHeightMeters.Visible = True
                    lblHeightMeters1.Visible = True
                ' An indeterminate state is treated like unchecked, so the scale controls show
                ' only for a fully checked box.
                Case CheckState.Unchecked, CheckState.Indeterminate
                    lblKeepProportions.Visible = False
                    chkKeepProportions.Visible = False
                    lblWidthMeters.Visible = False
                    numWidthMeters.Visible = False
                    lblWidthMeters1.Visible = False
                    lblHeightMeters.Visible = False
                    numHeightMeters.Visible = False
                    lblHeightMeters1.Visible = False
            End Select

        Catch ex As Exception
            ' Error
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub chkKeepProportions_CheckedChanged(sender As Object, e As EventArgs) Handles chkKeepProportions.CheckedChanged
        Try

            ' Height follows width by the image aspect ratio: width 10 on a 40 by 20 image gives
            ' 10 / 40 * 20 = 5. CInt rounds to a whole number, with halves going to the even
            ' neighbour. Math.Min caps the result at the height control's Maximum, but nothing
            ' raises it to the Minimum.
            If chkKeepProportions.Checked Then
                If IsNothing(picPosBitmap.Image) Then
                    ' With no image in the picture box, the bitmap file from the preferences is
                    ' loaded only to read its size and is disposed right after.
                    Dim imageTemp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    numHeightMeters.Value = Math.Min(CDec(CInt(numWidthMeters.Value / imageTemp.Width * imageTemp.Height)), numHeightMeters.Maximum)
                    imageTemp.Dispose()
                Else
                    numHeightMeters.Value = Math.Min(CDec(CInt(numWidthMeters.Value / picPosBitmap.Image.Width * picPosBitmap.Image.Height)), numHeightMeters.Maximum)
                End If
            End If

        Catch ex As Exception
            ' Error
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub numWidthMeters_ValueChanged(sender As Object, e As EventArgs) Handles numWidthMeters.ValueChanged
        Try

            ' Applies the same ratio rule used when the keep-proportions box is ticked, but on
            ' each width edit.
            If chkKeepProportions.Checked Then
                If IsNothing(picPosBitmap.Image) Then
                    Dim imageTemp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    numHeightMeters.Value = Math.Min(CDec(CInt(numWidthMeters.Value / imageTemp.Width * imageTemp.Height)), numHeightMeters.Maximum)
                    imageTemp.Dispose()
                Else
                    numHeightMeters.Value = Math.Min(CDec(CInt(numWidthMeters.Value / picPosBitmap.Image.Width * picPosBitmap.Image.Height)), numHeightMeters.Maximum)
                End If
            End If

        Catch ex As Exception
            ' Error
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub numHeightMeters_ValueChanged(sender As Object, e As EventArgs) Handles numHeightMeters.ValueChanged
        Try

            If chkKeepProportions.Checked Then
                If IsNothing(picPosBitmap.Image) Then
                    Dim imageTemp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    ' Inverse of the width rule: height 5 on a 40 by 20 image gives 5 / 20 * 40 =
                    ' 10, capped at the width control's Maximum.
                    numWidthMeters.Value = Math.Min(CDec(CInt(numHeightMeters.Value / imageTemp.Height * imageTemp.Width)), numWidthMeters.Maximum)
                    imageTemp.Dispose()
                Else
                    numWidthMeters.Value = Math.Min(CDec(CInt(numHeightMeters.Value / picPosBitmap.Image.Height * picPosBitmap.Image.Width)), numWidthMeters.Maximum)
                End If
            End If

        Catch ex As Exception
            ' Error
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged

        If chkCenter.Checked Then
            ' This centres within the primary screen's working area, offset by its origin. For
            ' example, a width of 1920 and a form 400 wide give x = 760.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            ' In centred mode only the centre balloon shows, and the button caption switches to
            ' the restore text.
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Restores the location and corner visibility saved in the Shown handler and hides the
            ' centre image again.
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
