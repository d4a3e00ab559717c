' Handles the scalable-size and keep-proportions controls of the map icon attributes form. The
' scalable check box shows or hides the meter size fields. When keep proportions is checked,
' editing width or height recomputes the other from the aspect ratio of the position bitmap. Each
' handler sends any exception to App.FatalError and then ends the process.
Imports WinForm

Namespace OkMap
Public Class frmAttribMapIcon

    Private Sub chkScalable_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScalable.CheckStateChanged
        Try
            ' Only a fully checked box shows the size fields; any other state hides them, so no
            ' sizes can be edited for a non-scalable icon.
            Select Case Me.chkScalable.CheckState
                Case CheckState.Checked
                    Me.lblKeepProportions.Visible = True
                    Me.chkKeepProportions.Visible = True
                    Me.lblWidthMeters.Visible = True
                    Me.numWidthMeters.Visible = True
                    Me.lblWidthMeters1.Visible = True
                    Me.lblHeightMeters.Visible = True
                    Me.numHeightMeters.Visible = True
                    Me.lblHeightMeters1.Visible = True

                Case CheckState.Unchecked, CheckState.Indeterminate
                    Me.lblKeepProportions.Visible = False
                    Me.chkKeepProportions.Visible = False
                    Me.lblWidthMeters.Visible = False
                    Me.numWidthMeters.Visible = False
                    Me.lblWidthMeters1.Visible = False
                    Me.lblHeightMeters.Visible = False
                    Me.numHeightMeters.Visible = False
                    Me.lblHeightMeters1.Visible = False

            End Select

        Catch ex As Exception
            ' End runs after FatalError, so any exception in these handlers terminates the
            ' application instead of leaving the form half updated.
            Dim objErrorMessage As New ErrorMessage(ex)
            App.FatalError(objErrorMessage)
            End
        End Try
    End Sub


    Private Sub chkKeepProportions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepProportions.CheckedChanged
        Try
            If chkKeepProportions.Checked Then
                ' With no preview image loaded, the ratio comes from a bitmap built from
                ' gPreferences.mapIcon.posBitmap, which is disposed once its dimensions are read.
                If IsNothing(Me.picPosBitmap.Image) Then
                    Dim bmp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    ' Height is width scaled by height over width, rounded by CInt and clamped to
                    ' the height control's range: width 100 with a 32x16 bitmap gives 100 / 32 *
                    ' 16 = 50.
                    Me.numHeightMeters.Value = Math.Max(Math.Min(CInt(Me.numWidthMeters.Value / bmp.Width * bmp.Height), Me.numHeightMeters.Maximum), Me.numHeightMeters.Minimum)
                    bmp.Dispose()
                Else
                    Me.numHeightMeters.Value = Math.Max(Math.Min(CInt(Me.numWidthMeters.Value / Me.picPosBitmap.Image.Width * Me.picPosBitmap.Image.Height), Me.numHeightMeters.Maximum), Me.numHeightMeters.Minimum)
                End If
            End If

        Catch ex As Exception
            Dim objErrorMessage As New ErrorMessage(ex)
            App.FatalError(objErrorMessage)
            End
        End Try
    End Sub

    Private Sub numWidthMeters_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numWidthMeters.ValueChanged
        Try
            ' Assigning a different height raises numHeightMeters_ValueChanged, which recomputes
            ' width from the new height; rounding and clamping can make that width differ from the
            ' one typed.
            If chkKeepProportions.Checked Then
                If IsNothing(Me.picPosBitmap.Image) Then
                    Dim bmp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    Me.numHeightMeters.Value = Math.Max(Math.Min(CInt(Me.numWidthMeters.Value / bmp.Width * bmp.Height), Me.numHeightMeters.Maximum), Me.numHeightMeters.Minimum)
                    bmp.Dispose()
                Else
                    Me.numHeightMeters.Value = Math.Max(Math.Min(CInt(Me.numWidthMeters.Value / Me.picPosBitmap.Image.Width * Me.picPosBitmap.Image.Height), Me.numHeightMeters.Maximum), Me.numHeightMeters.Minimum)
                End If
            End If

        Catch ex As Exception
            Dim objErrorMessage As New ErrorMessage(ex)
            App.FatalError(objErrorMessage)
            End
        End Try
    End Sub

    Private Sub numHeightMeters_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHeightMeters.ValueChanged
        Try
            If chkKeepProportions.Checked Then
                If IsNothing(Me.picPosBitmap.Image) Then
                    Dim bmp As New Bitmap(gPreferences.mapIcon.posBitmap)
                    ' Mirrors the width handler with the ratio inverted: height 50 with a 32x16
                    ' bitmap gives 50 / 16 * 32 = 100, clamped to the width control's range.
                    Me.numWidthMeters.Value = Math.Max(Math.Min(CInt(Me.numHeightMeters.Value / bmp.Height * bmp.Width), Me.numWidthMeters.Maximum), Me.numWidthMeters.Minimum)
                    bmp.Dispose()
                Else
                    Me.numWidthMeters.Value = Math.Max(Math.Min(CInt(Me.numHeightMeters.Value / Me.picPosBitmap.Image.Height * Me.picPosBitmap.Image.Width), Me.numWidthMeters.Maximum), Me.numWidthMeters.Minimum)
                End If
            End If

        Catch ex As Exception
            Dim objErrorMessage As New ErrorMessage(ex)
            App.FatalError(objErrorMessage)
            End
        End Try
    End Sub
End Class
End Namespace
