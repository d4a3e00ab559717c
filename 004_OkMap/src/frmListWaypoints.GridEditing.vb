' Handles display and editing events for the waypoint grid of a docked form. Formatting turns
' stored values into shown images, colour swatches and font samples, reading the row's bound
' DataRowView and sibling cells. Ending an edit of the link column rebuilds the row's photo data,
' writing the base64 preview, size and direction both to grid cells and to the bound DataRow; the
' formatting handler later decodes that preview. Clicking a row can centre the maps on the
' waypoint. Each handler acts only when the sender's name matches grdWaypoints, and any exception
' is passed to FatalError before End stops the program.
Imports WinForm
Imports Cartography
Imports ImgFreeimage
Imports System.IO

Partial Friend Class frmListWaypoints
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Runs before a cell paints and can replace e.Value or e.CellStyle, so the underlying data is
    ''' never changed here.
    ''' </summary>
    Private Sub DataGridViewCellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        '--- just after being moved to cell
        Try

            '--- test if data available
            Dim dgv As DataGridViewPlus = DirectCast(sender, DataGridViewPlus)
            ' The CurrencyManager for the grid's data source and member gives the count of bound
            ' records. With no records there is nothing to format, so the handler returns early.
            Dim cm As CurrencyManager = TryCast(dgv.BindingContext(dgv.DataSource, dgv.DataMember), CurrencyManager)

            '--- check if data available
            If cm Is Nothing OrElse cm.Count <= 0 Then Return

            '--- check if valid cell index
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            ' Out-of-range row or column indexes return before any Rows or Columns lookup can
            ' throw.
            If e.RowIndex > dgv.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > dgv.Columns.Count - 1 Then Exit Sub

            '--- find index of last record in grid
            Dim nGrdLastIndex As Integer = Integer.MaxValue

            ' When the add row is allowed, the last record index starts at Rows.Count - 1. For
            ' example, 5 grid rows give 4, which drops to 3 when the current row is a pending new
            ' record.
            If dgv.AllowUserToAddRows Then

                '--- last index is rows less one
                nGrdLastIndex = dgv.Rows.Count - 1

                '--- if changes, last row is the newing one so no record
                If dgv.IsCurrentRowDirty AndAlso cm.Count > 0 Then

                    '--- is a pending insertion
                    Dim drview As DataRowView = TryCast(cm.Current, DataRowView)
                    ' A dirty current row whose DataRowView is still IsNew is an uncommitted
                    ' insertion, so it is not counted as a record.
                    If drview IsNot Nothing AndAlso drview.IsNew Then nGrdLastIndex -= 1

                End If

            End If

            '--- if after last line, do nothing
            If e.RowIndex < nGrdLastIndex Then

                '--- process grid
                If dgv.Name = grdWaypoints.Name Then

                Else

                End If

            End If

            '--- process grids
            If dgv.Name = grdWaypoints.Name Then

                '--- by column
                Select Case dgv.Columns(e.ColumnIndex).Name

                    ' The Image field holds base64 text. It is read from the row's own DataRowView
                    ' rather than from e.Value, then decoded into a Bitmap for display.
                    Case "wptImageDataGridViewImageColumn"

                        '--- new line
                        If dgv.Rows(e.RowIndex).IsNewRow Then
                            ' The add row has no record behind it, so it shows no image.
                            e.Value = Nothing
                            '--- not new
                        Else
                            '--- the line's own record (the grid shows the sorted binding source)
                            Dim dvLine As DataRowView = TryCast(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView)
                            '--- check if data available
                            If dvLine Is Nothing Then
                                e.Value = Nothing
                            Else
                                '--- test if valid 
                                If dvLine.Row.RowState = DataRowState.Deleted Then
                                    ' Reading fields of a deleted DataRow throws
                                    ' DeletedRowInaccessibleException, so deleted rows show no
                                    ' image.
                                    e.Value = Nothing
                                Else
                                    '--- test if data available
                                    If Not dvLine.Row.IsNull("Image") AndAlso dvLine.Row.Item("Image").ToString <> "" Then
                                        '--- display data
                                        Dim bytes() As Byte = Convert.FromBase64String(dvLine.Row.Item("Image").ToString)
                                        ' A GDI+ Bitmap built from a stream needs that stream to
                                        ' stay open. Copying it into a new Bitmap lets both the
                                        ' stream and the source bitmap be disposed safely.
                                        Using ms As New MemoryStream(bytes)
                                            Using bmpSrc As New Bitmap(ms)
                                                e.Value = New Bitmap(bmpSrc)
                                            End Using
                                        End Using
                                    Else
                                        e.Value = Nothing
                                    End If
                                End If
                            End If
                        End If

                    ' The cell holds an ARGB integer. Using it for the back and fore colours, in
                    ' both normal and selected states, draws a solid swatch and hides the number.
                    ' For example, -65536 (0xFFFF0000) shows opaque red.
                    Case Me.wptProxCircleColorDataGridViewTextBoxColumn.Name

                        '--- test if data available
                        If Not IsDBNull(e.Value) Then
                            e.CellStyle.BackColor = Color.FromArgb(CInt(e.Value))
                            e.CellStyle.ForeColor = Color.FromArgb(CInt(e.Value))
                            e.CellStyle.SelectionBackColor = Color.FromArgb(CInt(e.Value))
                            e.CellStyle.SelectionForeColor = Color.FromArgb(CInt(e.Value))
                        End If

                    ' The image cell is built from the file path held in the row's position-bitmap
                    ' text column. If the file cannot be loaded, the noimg resource is shown
                    ' instead, so a bad path never leaves the cell broken.
                    Case Me.wptPosBitmapDataGridViewImageColumn.Name

                        '--- test if data available
                        If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptPosBitmapDataGridViewTextBoxColumn.Name).Value) AndAlso CStr(dgv.Rows(e.RowIndex).Cells(Me.wptPosBitmapDataGridViewTextBoxColumn.Name).Value) <> "" Then
                            Dim bmp As Bitmap = Nothing
                            Try
                                bmp = New Bitmap(dgv.Rows(e.RowIndex).Cells(Me.wptPosBitmapDataGridViewTextBoxColumn.Name).Value.ToString)
                            Catch ex As Exception
                                bmp = My.Resources.imgVarie.noimg
                            End Try
                            ' MakeTransparent is applied to both the loaded file and the fallback
                            ' resource before the bitmap is shown.
                            bmp.MakeTransparent()
                            e.Value = bmp
                        Else
                            e.Value = Nothing
                        End If

                    ' Shows the fixed sample "Abc123" in the row's font family, size, bold/italic
                    ' style and colour. A missing family, a missing size or a size of 0 or less
                    ' shows an empty cell instead.
                    Case Me.wptFontDataGridViewTextBoxColumn.Name

                        '--- test if data available
                        If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptFontFamilyDataGridViewTextBoxColumn.Name).Value) AndAlso Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptFontSizeDataGridViewTextBoxColumn.Name).Value) AndAlso CDec(dgv.Rows(e.RowIndex).Cells(Me.wptFontSizeDataGridViewTextBoxColumn.Name).Value) > 0 Then
                            e.Value = "Abc123"
                            ' Bold and italic are combined with Or, so a row can show both styles
                            ' at once. An empty bold or italic box counts as not ticked.
                            e.CellStyle.Font = New Font(CStr(dgv.Rows(e.RowIndex).Cells(Me.wptFontFamilyDataGridViewTextBoxColumn.Name).Value), CSng(dgv.Rows(e.RowIndex).Cells(Me.wptFontSizeDataGridViewTextBoxColumn.Name).Value), CType(CInt(IIf(Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptFontBoldDataGridViewCheckBoxColumn.Name).Value) AndAlso CBool(dgv.Rows(e.RowIndex).Cells(Me.wptFontBoldDataGridViewCheckBoxColumn.Name).Value), FontStyle.Bold, FontStyle.Regular)) Or CInt(IIf(Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptFontItalicDataGridViewCheckBoxColumn.Name).Value) AndAlso CBool(dgv.Rows(e.RowIndex).Cells(Me.wptFontItalicDataGridViewCheckBoxColumn.Name).Value), FontStyle.Italic, FontStyle.Regular)), FontStyle))
                            ' The font colour is applied only when stored. Otherwise the cell
                            ' keeps its default fore colour.
                            If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(Me.wptFontColorDataGridViewTextBoxColumn.Name).Value) Then e.CellStyle.ForeColor = Color.FromArgb(CInt(dgv.Rows(e.RowIndex).Cells(Me.wptFontColorDataGridViewTextBoxColumn.Name).Value))
                        Else
                            e.Value = ""
                        End If

                End Select

            End If

        Catch ex As Exception
            ' Any formatting failure is reported through FatalError, and End then terminates the
            ' whole application.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

#Disable Warning IDE0060 ' Remove unused parameter
    Private Sub DataGridViewCellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
#Enable Warning IDE0060 ' Remove unused parameter

        Try

            '--- test if data available
            Dim dgv As DataGridViewPlus = DirectCast(sender, DataGridViewPlus)

            '--- treat column
            If dgv.Name = Me.grdWaypoints.Name Then

                '--- treat column
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case Else

                End Select

            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub
    ''' <summary>
    ''' Clears any error text left on the edited cell. When the link column was edited, it rebuilds
    ''' that row's photo-derived fields from the new path.
    ''' </summary>
    Private Sub DataGridViewCellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        '--- when new value in cell
        Try

            '--- test if data available
            Dim dgv As DataGridViewPlus = DirectCast(sender, DataGridViewPlus)
            dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            '--- treat column
            If dgv.Name = Me.grdWaypoints.Name Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                End Select
            End If

            '--- process grids
            If dgv.Name = Me.grdWaypoints.Name Then

                '--- treat column
                If dgv.Columns(e.ColumnIndex).Name = Me.wptLinkDataGridViewTextBoxColumn.Name Then

                    ' The bound DataRowView of the edited row. Each derived value below is written
                    ' both to the grid cell and directly to its DataRow.
                    Dim dr As DataRowView = TryCast(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView)

                    '--- reset default values
                    dgv.Rows(e.RowIndex).Cells(Me.wptImageDataGridViewImageColumn.Name).Value = DBNull.Value
                    ' The image, size and direction fields are cleared first. A link that is
                    ' empty, invalid or not a photo then leaves those fields null rather than
                    ' keeping values from the previous link.
                    dgv.Rows(e.RowIndex).Cells(Me.wptWidthDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                    dgv.Rows(e.RowIndex).Cells(Me.wptHeightDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                    dgv.Rows(e.RowIndex).Cells(Me.wptDirectionDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                    dgv.Rows(e.RowIndex).Cells(Me.wptDirectionRefDataGridViewTextBoxColumn.Name).Value = DBNull.Value
                    dr.Row.Item("Image") = DBNull.Value
                    dr.Row.Item("Width") = DBNull.Value
                    dr.Row.Item("Height") = DBNull.Value
                    dr.Row.Item("Direction") = DBNull.Value
                    dr.Row.Item("DirectionRef") = DBNull.Value

                    '--- test if data available
                    If Not IsDBNull(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then

                        Dim finfo As FileInfo = Nothing
                        Try
                            ' The FileInfo constructor throws on malformed paths. The empty catch
                            ' leaves finfo as Nothing, so such a path simply skips photo
                            ' processing.
                            finfo = New FileInfo(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
                        Catch ex As Exception

                        End Try
                        ' Processing needs an existing file whose lower-cased extension appears in
                        ' App.cPhotoExts.
                        If Not IsNothing(finfo) AndAlso finfo.Exists AndAlso App.cPhotoExts.Contains(finfo.Extension.ToLower) Then

                            '--- open and analyse photo
                            Dim photo As New ImgFreeimage.ImgFreeimage(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
                            If Not IsNothing(photo) Then

                                '--- complete metadata
                                Dim metadata As ImgFreeimage.FunctionsFreeimage.SpecificMetadata = photo.GetSpecificMetadata
                                ' The original pixel size is stored before the photo is rescaled
                                ' below.
                                dgv.Rows(e.RowIndex).Cells(Me.wptWidthDataGridViewTextBoxColumn.Name).Value = photo.GetSize.Width
                                dgv.Rows(e.RowIndex).Cells(Me.wptHeightDataGridViewTextBoxColumn.Name).Value = photo.GetSize.Height

                                '--- save to table
                                dr.Row.Item("Width") = photo.GetSize.Width
                                dr.Row.Item("Height") = photo.GetSize.Height
                                ' The metadata uses Decimal.MinValue and an empty string to mean
                                ' "no value". In those cases the direction fields stay null as
                                ' cleared above.
                                If metadata.direction <> Decimal.MinValue Then
                                    dgv.Rows(e.RowIndex).Cells(Me.wptDirectionDataGridViewTextBoxColumn.Name).Value = metadata.direction
                                End If
                                If metadata.directionRef <> "" Then
                                    dgv.Rows(e.RowIndex).Cells(Me.wptDirectionRefDataGridViewTextBoxColumn.Name).Value = metadata.directionRef
                                End If
                                If metadata.direction <> Decimal.MinValue Then dr.Row.Item("Direction") = metadata.direction
                                If metadata.directionRef <> "" Then dr.Row.Item("DirectionRef") = metadata.directionRef

                                '--- select image size
                                Dim grdRatio As Double
                                ' The longer side is scaled to the preview width. For example,
                                ' with previewWidth 200, a 4000x3000 photo gives a ratio of 0.05,
                                ' so Rescale gets 5 percent and yields 200x150. A 3000x4000 photo
                                ' also gives 0.05 and yields 150x200.
                                If photo.GetSize.Width >= photo.GetSize.Height Then
                                    grdRatio = App.gPreferences.photo.previewWidth / photo.GetSize.Width
                                Else
                                    grdRatio = App.gPreferences.photo.previewWidth / photo.GetSize.Height
                                End If

                                '--- resize photo
                                photo.Rescale(grdRatio * 100, FunctionsFreeimage.ImageFilter.Bilinear)
                                ' The rectangle uses GetSize as read after Rescale, so it matches
                                ' the rescaled image.
                                Dim bmp As Bitmap = photo.GetBitmap(New Drawing.Rectangle(0, 0, photo.GetSize.Width, photo.GetSize.Height))

                                '--- save
                                Dim MS As New MemoryStream()
                                ' The preview is encoded as JPEG. At the next line it becomes the
                                ' base64 text that the formatting handler decodes for the image
                                ' column.
                                bmp.Save(MS, System.Drawing.Imaging.ImageFormat.Jpeg)

                                dgv.Rows(e.RowIndex).Cells(Me.wptImageDataGridViewImageColumn.Name).Value = Convert.ToBase64String(MS.ToArray)
                                dr.Row.Item("Image") = dgv.Rows(e.RowIndex).Cells(Me.wptImageDataGridViewImageColumn.Name).Value
                                ' The FreeImage photo is released once its preview bytes have been
                                ' stored.
                                photo.Dispose()

                            End If

                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' When auto-locate is ticked, a click on a waypoint row centres the map views on that
    ''' waypoint's stored coordinates.
    ''' </summary>
    Private Sub DataGridViewCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        '--- when click on a line

        Try

            '--- test if data available
            Dim dgv As DataGridViewPlus = DirectCast(sender, DataGridViewPlus)

            '--- treat column
            If dgv.Name = Me.grdWaypoints.Name Then

                '--- get selected waypoint
                If Me.chkAutoLocate.Checked Then

                    '--- find waypoint
                    Try
                        ' The coordinate is built from the row's longitude and latitude, in that
                        ' order, plus a third argument of 0. A header click (row index -1) or a
                        ' null or non-numeric cell throws here, and the click is then ignored
                        ' without changing App.gGeoCoordFind.
                        App.gGeoCoordFind = New FunctionsCoord.GeoCoordRad(CDbl(dgv.Item(wptLongitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value), CDbl(dgv.Item(wptLatitudeRadDataGridViewTextBoxColumn.Name, e.RowIndex).Value), 0)
                    Catch hh As Exception
                        Exit Sub
                    End Try

                    '--- locate one waypoint found
                    frmMdi.SetMenuMdi(True)
                    ' The found coordinate is stored in App.gGeoCoordFind and also passed directly
                    ' to DrawMapForms after the MDI menu is updated.
                    frmMdi.DrawMapForms(True, True, True, True, True, True, True, App.gGeoCoordFind)

                End If

            End If

        Catch ex As Exception
            ' As in the other handlers, any unexpected failure is reported and the application
            ' ends.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try

    End Sub

End Class
