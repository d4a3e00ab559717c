' Applies settings from attribute dialogs to the GPX routes and tracks currently marked as
' selected on the map form, and handles the buttons of the track attribute dialog. The route
' accept step walks every loaded GPX file and copies the dialog values into each selected route.
' It then marks changed files as modified, recomputes each file's bounds, records an undo step and
' refreshes the status bar. The track handlers keep picked values on the dialog's own controls:
' colors as label BackColor, the font as label Font and ForeColor, and the bitmap path as a
' tooltip. OK and Apply commit those values through AcceptSelTrack and redraw the map. Every
' handler sends exceptions to App.FatalError and then runs End, so any failure terminates the
' application rather than returning to the caller.
Imports System.Data.OleDb
Imports System.Device.Location
Imports Cartography.Calendar
Imports Cartography.GpxCachePoint
Imports Cartography.Help
Imports Cartography.Functions
Imports Cartography.FunctionsGpx
Imports Cartography.FunctionsGpxCache
Imports Cartography.FunctionsGpxRoute
Imports Cartography.FunctionsGpxTrack
Imports Cartography.FunctionsGpxWpt
Imports Cartography.FunctionsPrint
Imports Cartography.ShapeFile
Imports Cartography.ShapeTrackPoint
Imports Cartography.Translations
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Win32
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports WinForm.DataGridView.DataGridView
Imports Application = System.Windows.Forms.Application
Imports Cursors = System.Windows.Forms.Cursors
Imports TextBox = System.Windows.Forms.TextBox

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Selected objects"

    ''' <summary>
    ''' Dialog instance that every track handler below reads and writes; it must be assigned before
    ''' any of these handlers runs.
    ''' </summary>
    Private WithEvents frmAttribSelTrack As frmAttribSelTrack

#End Region

#Region "Selected routes form management"

    ''' <summary>
    ''' Returns True on success; on any exception it reports a fatal error and ends the process, so
    ''' it never returns False.
    ''' </summary>
    Private Function AcceptSelRoute() As Boolean

        Try

            ' load form values
            For r As Integer = 0 To App.gGpxs.gpxFileCollection.Count - 1

                ' The inner loop covers every route of file r; only routes whose selected option
                ' is present and True are changed.
                For i As Integer = 0 To App.gGpxs.gpxFileCollection(r).gpxs.rteCollection.Count - 1

                    Dim Rte As Cartography.XsdGpx.rteType = App.gGpxs.gpxFileCollection(r).gpxs.rteCollection(i)

                    ' A missing selected value is treated as not selected, which keeps the
                    ' comparison below from running on Nothing.
                    If Not IsNothing(Rte.extensions.rteoptions.selected) Then

                        If Rte.extensions.rteoptions.selected = True Then

                            ' shape visibility
                            If frmAttribSelRoute.chkShapeVis.CheckState = CheckState.Indeterminate Then
                                ' An indeterminate checkbox means no single value to apply: the
                                ' option is set to False and its Specified flag is cleared instead
                                ' of storing the tristate.
                                Rte.extensions.rteoptions.shapevis = False
                                Rte.extensions.rteoptions.pshapevisSpecified = False
                            Else
                                Rte.extensions.rteoptions.shapevis = frmAttribSelRoute.chkShapeVis.Checked
                            End If

                            ' label
                            If frmAttribSelRoute.chkLabelVis.CheckState = CheckState.Indeterminate Then
                                Rte.extensions.rteoptions.labelvis = False
                                Rte.extensions.rteoptions.plabelvisSpecified = False
                            Else
                                Rte.extensions.rteoptions.labelvis = frmAttribSelRoute.chkLabelVis.Checked
                            End If

                            ' shape Color
                            If Not CBool(frmAttribSelRoute.lblShapeColor.Tag) Then
                                Rte.extensions.line.color = Nothing
                            Else
                                Rte.extensions.line.color = ColorToRgb(frmAttribSelRoute.lblShapeColor.BackColor)
                            End If

                            ' linewidth
                            If frmAttribSelRoute.cboLineWidth.Text = "" Then
                                Rte.extensions.line.width = 0
                                Rte.extensions.line.pwidthSpecified = False
                            Else
                                Rte.extensions.line.width = CInt(CShort(frmAttribSelRoute.cboLineWidth.Text))
                            End If

                            ' linePattern
                            If frmAttribSelRoute.cboLinePattern.Text = "" Then
                                Rte.extensions.line.pattern = ""
                            Else
                                Rte.extensions.line.pattern = frmAttribSelRoute.cboLinePattern.Text
                            End If

                            ' font and Color
                            If Not CBool(frmAttribSelRoute.lblFont.Tag) Then
                                Rte.extensions.text = Nothing
                            Else
                                Rte.extensions.text.font = FontToGpxStyle(frmAttribSelRoute.lblFont.Font)
                                Rte.extensions.text.color = ColorToRgb(frmAttribSelRoute.lblFont.ForeColor)
                            End If

                            ' shiftX
                            If frmAttribSelRoute.numShiftX.Value = 0 Then
                                Rte.extensions.rteoptions.textShiftX = 0
                                Rte.extensions.rteoptions.ptextShiftXSpecified = False
                            Else
                                Rte.extensions.rteoptions.textShiftX = Convert.ToInt32(frmAttribSelRoute.numShiftX.Value)
                            End If

                            ' shiftY
                            If frmAttribSelRoute.numShiftY.Value = 0 Then
                                Rte.extensions.rteoptions.textShiftY = 0
                                Rte.extensions.rteoptions.ptextShiftYSpecified = False
                            Else
                                Rte.extensions.rteoptions.textShiftY = Convert.ToInt32(frmAttribSelRoute.numShiftY.Value)
                            End If

                            ' rotation
                            If frmAttribSelRoute.numRotation.Value = 0 Then
                                Rte.extensions.rteoptions.textRotation = 0
                                Rte.extensions.rteoptions.ptextRotationSpecified = False
                            Else
                                Rte.extensions.rteoptions.textRotation = CDec(frmAttribSelRoute.numRotation.Value)
                            End If

                            ' Only files that contain at least one selected route are marked as
                            ' modified.
                            App.gGpxs.gpxFileCollection(r).flModGpx = True
                        End If

                    End If

                Next

                ' Bounds are recomputed for every file after its routes are processed, whether or
                ' not any route in it changed.
                SetGpxBounds(App.gGpxs.gpxFileCollection(r).gpxs)

            Next

            ' preserve routes for undo/redo action
            UndoRedoMemoAction()

            ' refresh Statusbar
            frmMdi.StatusBarGpx()

            ' Undo capture and the status bar refresh run once, after all files are updated, so
            ' one Apply yields a single undo step.
            Return True

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Function

#End Region

#Region "Selected tracks form management"

    ''' <summary>
    ''' Centers the dialog over the map picture. With a picture of 800x600 and a dialog of 300x200,
    ''' the client point is (250, 200). PointToScreen turns that point into screen coordinates for
    ''' Location. CType rounds halves to even.
    ''' </summary>
    Private Sub frmAttribSelTrack_Load(sender As Object, e As EventArgs)

        Try

            ' position dialog on picImage center
            frmAttribSelTrack.Location = picImage.PointToScreen(
            New Point(CType(picImage.Width / 2 - frmAttribSelTrack.Width / 2, Integer),
                      CType(picImage.Height / 2 - frmAttribSelTrack.Height / 2, Integer)))

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' The dialog opens on the label's current color and the application's stored custom colors.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdSelectColor(
        sender As Object,
        e As EventArgs)

        Try
            frmAttribSelTrack.ColorDialog1.Color = frmAttribSelTrack.lblShapeColor.BackColor
            frmAttribSelTrack.ColorDialog1.CustomColors = App.GetCustomColors
            ' Only a confirmed choice changes the label color and marks it as set through
            ' ShowAttribLabels(True, ...).
            If frmAttribSelTrack.ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                frmAttribSelTrack.lblShapeColor.BackColor = frmAttribSelTrack.ColorDialog1.Color
                ShowAttribLabels(True, frmAttribSelTrack.lblShapeColor)
            End If
            ' Custom colors are saved even when the user cancels, so edits to the custom palette
            ' are kept.
            App.SaveCustomColors(frmAttribSelTrack.ColorDialog1.CustomColors)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Reset only calls ShowAttribLabels with False; the label's BackColor is left unchanged.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdResetColor(
        sender As Object,
        e As EventArgs)

        Try
            ShowAttribLabels(False, frmAttribSelTrack.lblShapeColor)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelTrackCmdSelectEndPosBitmap(sender As Object, e As EventArgs)

        Try

            ' Clearing the title and file name stops the dialog from showing a previous selection.
            frmAttribSelTrack.OpenFileDialog1.Title = ""
            frmAttribSelTrack.OpenFileDialog1.FileName = ""

            ' The tooltip of the picture box holds the full path of the last chosen bitmap. When
            ' one exists, the dialog starts from that file's folder; otherwise it starts from
            ' data\bitmaps under the application directory.
            If Not IsNothing(frmAttribSelTrack.ToolTip1.GetToolTip(frmAttribSelTrack.picEndPosBitmap)) _
                AndAlso frmAttribSelTrack.ToolTip1.GetToolTip(frmAttribSelTrack.picEndPosBitmap) <> "" Then
                frmAttribSelTrack.OpenFileDialog1.InitialDirectory = App.FileDir(frmAttribSelTrack.ToolTip1.GetToolTip(frmAttribSelTrack.picEndPosBitmap),
                    App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\bitmaps\")
            Else
                frmAttribSelTrack.OpenFileDialog1.InitialDirectory = App.FileDir(My.Application.Info.DirectoryPath, "") & "\data\bitmaps\"
            End If
            frmAttribSelTrack.OpenFileDialog1.Filter = "Supported Images (*.bmp, *.gif, *.jpg, *.png, *.tif, *.tiff, *.wmf, *.emf)|*.bmp;*.gif;*.jpg;*.png;*.tif;*.tiff;*.wmf;*.emf"
            ' DefaultExt takes an extension without its leading character, so the first character
            ' of the stored extension is removed.
            frmAttribSelTrack.OpenFileDialog1.DefaultExt = App.cExtBmp.Substring(1)
            frmAttribSelTrack.OpenFileDialog1.CheckPathExists = True
            frmAttribSelTrack.OpenFileDialog1.CheckFileExists = True
            frmAttribSelTrack.OpenFileDialog1.Multiselect = False
            frmAttribSelTrack.OpenFileDialog1.ValidateNames = True
            frmAttribSelTrack.OpenFileDialog1.AddExtension = True
            ' Cancel leaves both the stored path and the preview image untouched.
            If frmAttribSelTrack.OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
                Return
            End If
            ' Repaints the map form after the modal dialog closes, before the bitmap is loaded.
            Refresh()
            ' The path is saved as the tooltip before loading, so later opens of this dialog start
            ' in the same folder.
            frmAttribSelTrack.ToolTip1.SetToolTip(frmAttribSelTrack.picEndPosBitmap, frmAttribSelTrack.OpenFileDialog1.FileName)
            Dim Bmp As New Bitmap(frmAttribSelTrack.OpenFileDialog1.FileName)
            ' Without arguments, MakeTransparent uses the bitmap's lower-left pixel color as the
            ' transparent color.
            Bmp.MakeTransparent()
            frmAttribSelTrack.picEndPosBitmap.Image = Bmp

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clearing both the tooltip and the image removes the stored path and the preview together.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdResetEndPosBitmap(sender As Object, e As EventArgs)

        Try
            frmAttribSelTrack.ToolTip1.SetToolTip(frmAttribSelTrack.picEndPosBitmap, Nothing)
            frmAttribSelTrack.picEndPosBitmap.Image = Nothing
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Proximity circle color picker; it uses the same seed, confirm and save-palette steps as the
    ''' shape color.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdSelectProxCircleColor(
        sender As Object,
        e As EventArgs)

        Try
            frmAttribSelTrack.ColorDialog1.Color = frmAttribSelTrack.lblProxCircleColor.BackColor
            frmAttribSelTrack.ColorDialog1.CustomColors = App.GetCustomColors
            If frmAttribSelTrack.ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                frmAttribSelTrack.lblProxCircleColor.BackColor = frmAttribSelTrack.ColorDialog1.Color
                ShowAttribLabels(True, frmAttribSelTrack.lblProxCircleColor)
            End If
            App.SaveCustomColors(frmAttribSelTrack.ColorDialog1.CustomColors)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelTrackCmdResetProxCircleColor(
        sender As Object,
        e As EventArgs)

        Try
            ShowAttribLabels(False, frmAttribSelTrack.lblProxCircleColor)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Band color picker; it follows the same flow, targeting lblBandColor.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdSelectBandColor(
        sender As Object,
        e As EventArgs)

        Try
            frmAttribSelTrack.ColorDialog1.Color = frmAttribSelTrack.lblBandColor.BackColor
            frmAttribSelTrack.ColorDialog1.CustomColors = App.GetCustomColors
            If frmAttribSelTrack.ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                frmAttribSelTrack.lblBandColor.BackColor = frmAttribSelTrack.ColorDialog1.Color
                ShowAttribLabels(True, frmAttribSelTrack.lblBandColor)
            End If
            App.SaveCustomColors(frmAttribSelTrack.ColorDialog1.CustomColors)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelTrackCmdResetBandColor(
        sender As Object,
        e As EventArgs)

        Try
            ShowAttribLabels(False, frmAttribSelTrack.lblBandColor)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Bearing color picker; it follows the same flow, targeting lblBearingColor.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdSelectBearingColor(
        sender As Object,
        e As EventArgs)

        Try
            frmAttribSelTrack.ColorDialog1.Color = frmAttribSelTrack.lblBearingColor.BackColor
            frmAttribSelTrack.ColorDialog1.CustomColors = App.GetCustomColors
            If frmAttribSelTrack.ColorDialog1.ShowDialog() <> DialogResult.Cancel Then
                frmAttribSelTrack.lblBearingColor.BackColor = frmAttribSelTrack.ColorDialog1.Color
                ShowAttribLabels(True, frmAttribSelTrack.lblBearingColor)
            End If
            App.SaveCustomColors(frmAttribSelTrack.ColorDialog1.CustomColors)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelTrackCmdResetBearingColor(
        sender As Object,
        e As EventArgs)

        Try
            ShowAttribLabels(False, frmAttribSelTrack.lblBearingColor)
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Private Sub frmAttribSelTrackCmdSelectFont(sender As Object, e As EventArgs)
        Try

            ' The font dialog starts from the label's current font and color, and it returns a
            ' color because ShowColor is on.
            frmAttribSelTrack.FontDialog1.ShowColor = True
            frmAttribSelTrack.FontDialog1.FontMustExist = True
            frmAttribSelTrack.FontDialog1.Color = frmAttribSelTrack.lblFont.ForeColor
            frmAttribSelTrack.FontDialog1.Font = frmAttribSelTrack.lblFont.Font
            If frmAttribSelTrack.FontDialog1.ShowDialog() <> DialogResult.Cancel Then
                ' Underline and strikeout only trigger an information message; the chosen font is
                ' still applied below. The cursor is reset first so the message is not shown under
                ' a busy cursor.
                If frmAttribSelTrack.FontDialog1.Font.Underline Or frmAttribSelTrack.FontDialog1.Font.Strikeout Then
                    Cursor = Cursors.Default
                    MessageBox.Show(My.Resources.Messages.FontNoUnderlineStrikeout,
                                    Text, MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If
                ' Sample text gives the label something to draw in the chosen font and color.
                frmAttribSelTrack.lblFont.Text = "Abc123"
                frmAttribSelTrack.lblFont.ForeColor = frmAttribSelTrack.FontDialog1.Color
                frmAttribSelTrack.lblFont.Font = frmAttribSelTrack.FontDialog1.Font
                ShowAttribLabels(True, frmAttribSelTrack.lblFont)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttribSelTrackCmdResetFont(sender As Object, e As EventArgs)
        Try
            ' Clearing the sample text hides the font preview; the label's Font and ForeColor keep
            ' their last values.
            frmAttribSelTrack.lblFont.Text = ""
            ShowAttribLabels(False, frmAttribSelTrack.lblFont)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The dialog closes only when AcceptSelTrack returns True. The Finally block redraws the map
    ''' layers and refreshes the file manager even when the accept step returns False.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdOk(sender As Object, e As EventArgs)
        Try
            If AcceptSelTrack() Then
                frmAttribSelTrack.Close()
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without committing and without redrawing, so changes made earlier
    ''' with Apply stay in place.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdCancel(sender As Object, e As EventArgs)
        Try
            frmAttribSelTrack.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Apply commits the same way as OK but keeps the dialog open, and it ignores the result of
    ''' AcceptSelTrack.
    ''' </summary>
    Private Sub frmAttribSelTrackCmdApply(sender As Object, e As EventArgs)
        Try
            AcceptSelTrack()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            DrawLayers(picImage, False, False, False, False, True, False, False)
            frmMdi.RefreshFileManager()
        End Try
    End Sub

#End Region

End Class
