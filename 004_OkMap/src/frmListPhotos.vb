Imports Cartography
Imports Cartography.XsdDatums
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

''' <summary>
''' List of the photos of the current photo file, to edit their texts and flags. Written from its
''' caller (frmMdi.MenuListPhotos) in the way frmListWaypoints lists waypoints; position, size and
''' camera data come from the pictures and are shown read-only.
''' </summary>
Partial Friend Class frmListPhotos
    Inherits DockContent

    ''' <summary>
    ''' Read by CaricaDati and SalvaDati; currentPho picks the one photo file whose photos are
    ''' listed and later written back.
    ''' </summary>
    Friend mPhotos As AppPub.photoFiles
    ''' <summary>
    ''' Together with mProjectionMet, passed to GetCoordString so the Coordinates text uses this
    ''' form's datum and projection.
    ''' </summary>
    Friend mDatumMet As datumType
    Friend mProjectionMet As XsdMap.projectionType

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        'Stretch form
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        'Theme
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")
            ' The sort is set before the factory snapshot is saved, and the snapshot comes before
            ' the saved user layout is loaded, so "Factory" keeps the designer columns.
            PhotosBindingSource.Sort = "FilenameOnly"
            grdPhotos.SaveLayout("Factory")
            grdPhotos.LoadLayout("")

            ' The {0} in the header becomes the elevation unit nickname, and the format takes its
            ' decimals from preferences; for example, 2 gives "N2".
            phoElevationDataGridViewTextBoxColumn.HeaderText = phoElevationDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            phoElevationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.elevation.[decimal].ToString

            ' The data is loaded before the column pickers are filled, and those pickers are only
            ' used to build filters.
            CaricaDati()

            ' Only visible text columns are offered for filtering, so check boxes and image
            ' columns never appear in the pickers.
            For Each oColumn As DataGridViewColumn In grdPhotos.Columns
                If oColumn.Visible AndAlso TypeOf oColumn Is DataGridViewTextBoxColumn Then
                    cboColumn1.Items.Add(oColumn.HeaderText)
                    cboColumn2.Items.Add(oColumn.HeaderText)
                End If
            Next
            cboColumn1.Text = phoFilenameOnlyDataGridViewTextBoxColumn.HeaderText
            cboColumn2.Text = phoTitleDataGridViewTextBoxColumn.HeaderText

            ' With no new-row line, photos can be edited or deleted here but not added.
            grdPhotos.AllowUserToAddRows = False
            lblDoubleClick.Visible = False

        Catch ex As Exception
            ' End stops the whole application once the error has been reported.
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")
            grdPhotos.SaveLayout("")
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Public Sub CaricaDati()
        Try
            Cursor = Cursors.WaitCursor
            ' The grid is detached and BeginLoadData suspends notifications, index upkeep and
            ' constraints, so rows are added without the grid redrawing for each one.
            grdPhotos.DataSource = Nothing
            Dataset11.Clear()
            Dataset11.Photos.BeginLoadData()
            ' With no photo files loaded, the table stays empty instead of indexing an empty
            ' collection.
            If Not IsNothing(mPhotos.photoFileCollection) AndAlso mPhotos.photoFileCollection.Count > 0 Then
                ' Each row's IndexPho is the photo's position in the collection, and SalvaDati
                ' relies on that to find the photo again.
                For iPho As Integer = 0 To mPhotos.photoFileCollection(mPhotos.currentPho).photos.photoCollection.Count - 1
                    CaricaPho(mPhotos.photoFileCollection(mPhotos.currentPho).photos.photoCollection(iPho), -1, iPho)
                Next
            End If
            Dataset11.Photos.EndLoadData()
            ' Accepting the loaded rows marks them unchanged, so HasChanges later reflects only
            ' the user's edits; Cancel and Refresh use it to decide whether to ask.
            Dataset11.AcceptChanges()
            grdPhotos.DataSource = PhotosBindingSource
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One row per photo; optional values that are not Specified stay DBNull.
    ''' </summary>
    Private Sub CaricaPho(ByVal lPho As XsdPhotos.photoType, ByVal iFil As Integer, ByVal iPho As Integer)
        Dim dr As DataRow = Dataset11.Photos.NewRow
        dr("IndexFil") = iFil
        dr("IndexPho") = iPho
        dr("Filename") = lPho.filename
        ' FilenameOnly is the default sort key; an empty or null file name leaves it DBNull.
        If Not String.IsNullOrEmpty(lPho.filename) Then dr("FilenameOnly") = IO.Path.GetFileName(lPho.filename)
        If Not IsNothing(lPho.size) Then
            dr("Width") = lPho.size.width
            dr("Height") = lPho.size.height
        End If
        dr("Title") = lPho.title
        dr("Comment") = lPho.comment
        dr("Author") = lPho.author
        dr("Keywords") = lPho.keywords
        dr("Subject") = lPho.subject
        dr("EquipMake") = lPho.equipMake
        dr("EquipModel") = lPho.equipModel
        dr("Orientation") = lPho.orientation
        ' The time is stored as text converted to local time, so it is shown, not edited.
        If lPho.ptimeSpecified Then dr("Time") = lPho.time.ToLocalTime.ToString
        ' The position is also kept in radians next to the formatted Coordinates text.
        dr("LongitudeRad") = Cartography.Functions.DegToRad(lPho.lon)
        dr("LatitudeRad") = Cartography.Functions.DegToRad(lPho.lat)
        dr("Coordinates") = GetCoordString(gPreferences.general.viewDegree, lPho.lon, lPho.lat, gGpxDatum, mDatumMet, mProjectionMet, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
        ' The elevation is divided by the unit scale and rounded to the preferred decimals; for
        ' example, 1234.567 with scale 1 and 1 decimal gives 1234.6.
        If lPho.peleSpecified Then dr("Elevation") = Math.Round(lPho.ele / gElevationScale, gPreferences.elevation.decimal)
        dr("ElevationRef") = lPho.eleRef
        If lPho.pdirectionSpecified Then dr("Direction") = lPho.direction
        dr("DirectionRef") = lPho.directionRef
        dr("Image") = lPho.image
        If lPho.pselectedSpecified Then dr("Selected") = lPho.selected
        If lPho.pvisibleSpecified Then dr("Visible") = lPho.visible
        Dataset11.Photos.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Writes the edited texts and flags back into the photos of the current file; rows deleted in
    ''' the grid are the photos left out.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Cursor = Cursors.WaitCursor
            ' Accepting first commits the edits and removes rows deleted in the grid, so the loop
            ' below sees only the photos to keep.
            Dataset11.AcceptChanges()
            ' With nothing loaded there is nothing to write back, and the save still counts as
            ' done.
            If IsNothing(mPhotos.photoFileCollection) OrElse mPhotos.photoFileCollection.Count = 0 Then Return True
            Dim lOld As XsdPhotos.photoTypeCollection = mPhotos.photoFileCollection(mPhotos.currentPho).photos.photoCollection
            Dim lNew As New XsdPhotos.photoTypeCollection
            ' DataTable.Select ignores the binding source's filter and sort. Every kept row is
            ' written, and the photos keep their original order.
            For Each dr As DataRow In Dataset11.Photos.Select("", "IndexPho")
                ' IndexPho still points into the old collection. For example, with four photos and
                ' row 2 deleted, the new collection holds old photos 0, 1 and 3.
                Dim lPho As XsdPhotos.photoType = lOld(CInt(dr("IndexPho")))
                ' An emptied cell (DBNull) becomes Nothing in the photo.
                lPho.title = If(IsDBNull(dr("Title")), Nothing, CStr(dr("Title")))
                lPho.subject = If(IsDBNull(dr("Subject")), Nothing, CStr(dr("Subject")))
                lPho.comment = If(IsDBNull(dr("Comment")), Nothing, CStr(dr("Comment")))
                lPho.author = If(IsDBNull(dr("Author")), Nothing, CStr(dr("Author")))
                lPho.keywords = If(IsDBNull(dr("Keywords")), Nothing, CStr(dr("Keywords")))
                ' A blank flag clears its Specified marker, so the value is left out instead of
                ' stored as False.
                If Not IsDBNull(dr("Selected")) Then lPho.selected = CBool(dr("Selected")) Else lPho.pselectedSpecified = False
                If Not IsDBNull(dr("Visible")) Then lPho.visible = CBool(dr("Visible")) Else lPho.pvisibleSpecified = False
                lNew.Add(lPho)
            Next
            ' The kept photos replace the collection; the photos of deleted rows are dropped here.
            mPhotos.photoFileCollection(mPhotos.currentPho).photos.photoCollection = lNew
            ' Reloading numbers IndexPho again from 0, so the next save indexes the new collection
            ' correctly.
            CaricaDati()
            Return True
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            ' Validate commits the pending cell edit. If validation fails, nothing is saved and
            ' the window stays open.
            If Not Me.Validate Then Exit Sub
            SalvaDati()
            Me.Close()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' The prompt shows only for unsaved edits, and No is the default answer.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            Me.Close()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdApply_Click(sender As Object, e As EventArgs) Handles cmdApply.Click
        Try
            If Not Me.Validate Then Exit Sub
            SalvaDati()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            ' Reloading throws away unsaved edits, so the same prompt is asked first.
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            CaricaDati()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Any change of either picked column or filter text rebuilds the filter.
    ''' </summary>
    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFilter2.TextChanged, cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged
        Try
            ' The old filter is removed first, so an empty expression leaves the whole list shown.
            PhotosBindingSource.RemoveFilter()
            Dim lFilter As String = frmListToponyms.FilterExpression(grdPhotos, cboColumn1.Text, txtFilter1.Text, cboColumn2.Text, txtFilter2.Text)
            If lFilter <> "" Then PhotosBindingSource.Filter = lFilter
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
