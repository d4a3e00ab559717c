Imports Cartography
Imports Cartography.XsdDatums
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

''' <summary>
''' List of the toponyms of the current toponym file, to edit them, or of every loaded file, to
''' choose one (mChoose). Written from its callers (frmMdi.MenuListToponyms and the coordinate
''' box's "select toponym") in the way frmListWaypoints lists waypoints.
''' </summary>
Partial Friend Class frmListToponyms
    Inherits DockContent

    ''' <summary>
    ''' Shared with the caller. CaricaDati reads the files from it, and SalvaDati writes the edited
    ''' collection back into the file at currentTop. When no file exists, SalvaDati first adds one.
    ''' </summary>
    Friend mToponyms As AppPub.toponymFiles
    ''' <summary>
    ''' Used together with mProjectionMet only when CaricaTop builds the Coordinates text, so they
    ''' must be set before the form loads.
    ''' </summary>
    Friend mDatumMet As datumType
    Friend mProjectionMet As XsdMap.projectionType
    ''' <summary>
    ''' Read in Form_Load, so it must be set before the form is shown. True lists every file
    ''' read-only for picking one, and False edits the current file.
    ''' </summary>
    Friend mChoose As Boolean = True
    ''' <summary>
    ''' The chosen toponym, -1 until one is chosen.
    ''' </summary>
    Friend mIndexFil As Integer = -1
    ''' <summary>
    ''' Position in the toponym collection of the file at mIndexFil. Only cmdOk in choose mode sets
    ''' it, so it stays -1 after Cancel or in edit mode.
    ''' </summary>
    Friend mIndexTop As Integer = -1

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
            ToponymsBindingSource.Sort = "Name"
            ' The "Factory" layout is saved before the stored one is loaded, so it keeps the
            ' designer layout to reset to later.
            grdToponyms.SaveLayout("Factory")
            grdToponyms.LoadLayout("")

            ' The header's {0} placeholder becomes the elevation unit. The "N" format takes the
            ' configured decimals, so 2 gives "N2", which shows two decimals with group
            ' separators.
            topElevationDataGridViewTextBoxColumn.HeaderText = topElevationDataGridViewTextBoxColumn.HeaderText.Replace("{0}", gElevationNick)
            topElevationDataGridViewTextBoxColumn.DefaultCellStyle.Format = "N" & gPreferences.elevation.[decimal].ToString

            ' Loaded before the combo boxes are filled, so the grid has its data when the filter
            ' handler first runs.
            CaricaDati()

            AddHandler grdToponyms.CellMouseDoubleClick, AddressOf DataGridViewCellMouseDoubleClick
            ' Only visible text columns are offered, because the filter converts the column to a
            ' string and matches it with LIKE.
            For Each oColumn As DataGridViewColumn In grdToponyms.Columns
                If oColumn.Visible AndAlso TypeOf oColumn Is DataGridViewTextBoxColumn Then
                    cboColumn1.Items.Add(oColumn.HeaderText)
                    cboColumn2.Items.Add(oColumn.HeaderText)
                End If
            Next
            ' If this raises SelectedIndexChanged, the filter handler runs with empty texts and
            ' leaves the list unfiltered.
            cboColumn1.Text = topNameDataGridViewTextBoxColumn.HeaderText
            cboColumn2.Text = topType1DataGridViewTextBoxColumn.HeaderText

            grdToponyms.ReadOnly = mChoose
            ' Rows can only be edited or deleted, never added. SalvaDati needs each row's IndexTop
            ' to point at an existing toponym.
            grdToponyms.AllowUserToAddRows = False
            cmdApply.Visible = Not mChoose
            lblDoubleClick.Visible = mChoose

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Saved under the same "" name that Form_Load reloads, so the next opening restores
            ' this layout.
            FunctionsFrm.SaveLayout(Me, "")
            grdToponyms.SaveLayout("")
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the table: every loaded file in choose mode, otherwise the current file (IndexFil
    ''' -1).
    ''' </summary>
    Public Sub CaricaDati()
        Try
            Cursor = Cursors.WaitCursor
            ' The grid is unbound while the table is refilled, so it does not react to each added
            ' row.
            grdToponyms.DataSource = Nothing
            Dataset11.Clear()
            Dataset11.Toponyms.BeginLoadData()
            ' With no file loaded the table stays empty.
            If Not IsNothing(mToponyms.toponymFileCollection) AndAlso mToponyms.toponymFileCollection.Count > 0 Then
                If mChoose Then
                    For iFil As Integer = 0 To mToponyms.toponymFileCollection.Count - 1
                        For iTop As Integer = 0 To mToponyms.toponymFileCollection(iFil).toponyms.toponymCollection.Count - 1
                            CaricaTop(mToponyms.toponymFileCollection(iFil).toponyms.toponymCollection(iTop), iFil, iTop)
                        Next
                    Next
                Else
                    ' In edit mode only the current file is listed, so IndexFil is -1 and
                    ' SalvaDati needs only IndexTop.
                    For iTop As Integer = 0 To mToponyms.toponymFileCollection(mToponyms.currentTop).toponyms.toponymCollection.Count - 1
                        CaricaTop(mToponyms.toponymFileCollection(mToponyms.currentTop).toponyms.toponymCollection(iTop), -1, iTop)
                    Next
                End If
            End If
            Dataset11.Toponyms.EndLoadData()
            ' Marks the loaded rows as unchanged, so HasChanges reports only edits made after
            ' loading. Cancel and Refresh rely on this.
            Dataset11.AcceptChanges()
            grdToponyms.DataSource = ToponymsBindingSource
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One row per toponym; optional values that are not Specified stay DBNull.
    ''' </summary>
    Private Sub CaricaTop(ByVal lTop As XsdToponyms.toponymType, ByVal iFil As Integer, ByVal iTop As Integer)
        Dim dr As DataRow = Dataset11.Toponyms.NewRow
        dr("IndexFil") = iFil
        dr("IndexTop") = iTop
        dr("Name") = lTop.name
        dr("Type1") = lTop.type1
        dr("Type2") = lTop.type2
        dr("Type3") = lTop.type3
        ' The grid keeps radians, while the Coordinates text is built from the degrees in the
        ' configured display units and datum.
        dr("LongitudeRad") = Cartography.Functions.DegToRad(lTop.lon)
        dr("LatitudeRad") = Cartography.Functions.DegToRad(lTop.lat)
        dr("Coordinates") = GetCoordString(gPreferences.general.viewDegree, lTop.lon, lTop.lat, gGpxDatum, mDatumMet, mProjectionMet, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
        ' Stored elevation is divided by the elevation scale for display. For example, 1234.56
        ' with scale 1 and 1 decimal shows 1234.6.
        If lTop.peleSpecified Then dr("Elevation") = Math.Round(lTop.ele / gElevationScale, gPreferences.elevation.decimal)
        If lTop.pselectedSpecified Then dr("Selected") = lTop.selected
        If lTop.pvisibleSpecified Then dr("Visible") = lTop.visible
        If lTop.pmtPixDrawSpecified Then dr("MtPixDraw") = lTop.mtPixDraw
        If lTop.ptextShiftXSpecified Then dr("TextShiftX") = lTop.textShiftX
        If lTop.ptextShiftYSpecified Then dr("TextShiftY") = lTop.textShiftY
        If lTop.ptextRotationSpecified Then dr("TextRotation") = lTop.textRotation
        Dataset11.Toponyms.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Writes the rows back into the toponyms of the current file, in table order; with no file
    ''' loaded an unsaved one is created first.
    ''' </summary>
    Public Function SalvaDati() As Boolean
        Try
            Cursor = Cursors.WaitCursor
            ' Commits the edits and drops deleted rows from the table, so Select below sees only
            ' the rows that remain.
            Dataset11.AcceptChanges()
            ' A new entry with no file name is marked modified and made current, so the saved
            ' toponyms have a file to live in.
            If IsNothing(mToponyms.toponymFileCollection) OrElse mToponyms.toponymFileCollection.Count = 0 Then
                mToponyms.toponymFileCollection.Add()
                mToponyms.toponymFileCollection(0).toponyms = New XsdToponyms.toponyms
                mToponyms.toponymFileCollection(0).fileNameTop = ""
                mToponyms.toponymFileCollection(0).flModTop = True
                mToponyms.currentTop = 0
            End If
            Dim lOld As XsdToponyms.toponymTypeCollection = mToponyms.toponymFileCollection(mToponyms.currentTop).toponyms.toponymCollection
            Dim lNew As New XsdToponyms.toponymTypeCollection
            ' Sorting by IndexTop keeps the original order whatever sort the grid shows.
            For Each dr As DataRow In Dataset11.Toponyms.Select("", "IndexTop")
                ' Each row starts from the old toponym at its IndexTop, so fields the grid does
                ' not show, such as lon and lat, keep their values.
                Dim lTop As XsdToponyms.toponymType = lOld(CInt(dr("IndexTop")))
                If Not IsDBNull(dr("Name")) Then lTop.name = CStr(dr("Name")) Else lTop.name = Nothing
                If Not IsDBNull(dr("Type1")) Then lTop.type1 = CStr(dr("Type1")) Else lTop.type1 = Nothing
                If Not IsDBNull(dr("Type2")) Then lTop.type2 = CStr(dr("Type2")) Else lTop.type2 = Nothing
                If Not IsDBNull(dr("Type3")) Then lTop.type3 = CStr(dr("Type3")) Else lTop.type3 = Nothing
                ' This reverses the display scaling, so 12.5 with scale 2 stores 25. A DBNull
                ' clears the Specified flag and leaves the element out.
                If Not IsDBNull(dr("Elevation")) Then lTop.ele = CDec(dr("Elevation")) * CDec(gElevationScale) Else lTop.peleSpecified = False
                If Not IsDBNull(dr("Selected")) Then lTop.selected = CBool(dr("Selected")) Else lTop.pselectedSpecified = False
                If Not IsDBNull(dr("Visible")) Then lTop.visible = CBool(dr("Visible")) Else lTop.pvisibleSpecified = False
                If Not IsDBNull(dr("MtPixDraw")) Then lTop.mtPixDraw = CDec(dr("MtPixDraw")) Else lTop.pmtPixDrawSpecified = False
                If Not IsDBNull(dr("TextShiftX")) Then lTop.textShiftX = CInt(dr("TextShiftX")) Else lTop.ptextShiftXSpecified = False
                If Not IsDBNull(dr("TextShiftY")) Then lTop.textShiftY = CInt(dr("TextShiftY")) Else lTop.ptextShiftYSpecified = False
                If Not IsDBNull(dr("TextRotation")) Then lTop.textRotation = CDec(dr("TextRotation")) Else lTop.ptextRotationSpecified = False
                lNew.Add(lTop)
            Next
            ' Rows deleted in the grid are the toponyms left out of the new collection.
            mToponyms.toponymFileCollection(mToponyms.currentTop).toponyms.toponymCollection = lNew
            ' The reload renumbers IndexTop to match the new collection. Example: rows 0, 1, 2
            ' with row 1 deleted leave two toponyms, and the row that had 2 becomes 1. Without the
            ' reload, a second Apply would read the wrong old toponym.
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
            If mChoose Then
                ' With no current row nothing is chosen, and the form stays open.
                If IsNothing(grdToponyms.CurrentRow) Then Exit Sub
                With CType(CType(Me.BindingContext(grdToponyms.DataSource, ""), CurrencyManager).Current, DataRowView).Row
                    ' In choose mode IndexFil holds the real file position, unlike edit mode,
                    ' where it is -1.
                    mIndexFil = CInt(.Item("IndexFil"))
                    mIndexTop = CInt(.Item("IndexTop"))
                End With
            Else
                ' Validation of the active control, such as a cell still in edit, must succeed
                ' before the rows are saved.
                If Not Me.Validate Then Exit Sub
                SalvaDati()
            End If
            Me.Close()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' HasChanges is true only after edits since the last load or save. The default answer
            ' is No, so pressing Enter does not discard them.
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
            ' Saves without closing the form; the button is visible only in edit mode.
            SalvaDati()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            If Dataset11.HasChanges Then
                If MessageBox.Show(My.Resources.Messages.DataModifiedContinue, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If
            ' Rebuilds the table from mToponyms, dropping edits that were not saved.
            CaricaDati()
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub DataGridViewCellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' Header clicks carry a row or column index of -1 and are ignored. A double-click on a
        ' cell in choose mode acts as OK.
        If mChoose AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then cmdOk.PerformClick()
    End Sub

    Private Sub cboColumn1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFilter2.TextChanged, cboColumn1.SelectedIndexChanged, txtFilter1.TextChanged, cboColumn2.SelectedIndexChanged
        Try
            ' The old filter is removed first, so an emptied text box or a changed column leaves
            ' the list unfiltered.
            ToponymsBindingSource.RemoveFilter()
            Dim lFilter As String = FilterExpression(grdToponyms, cboColumn1.Text, txtFilter1.Text, cboColumn2.Text, txtFilter2.Text)
            If lFilter <> "" Then ToponymsBindingSource.Filter = lFilter
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The filter of the two column/text pairs, as the other lists build it: the header texts are
    ''' turned into bound column names and each text is matched anywhere in the value.
    ''' </summary>
    Friend Shared Function FilterExpression(ByVal grd As DataGridView, ByVal lHeader1 As String, ByVal lText1 As String, ByVal lHeader2 As String, ByVal lText2 As String) As String
        Dim lFilter As String = ""
        ' A pair is skipped when its text is empty or its header matches no column. The second
        ' condition gets " AND " only if the first produced one.
        For Each lPair In {Tuple.Create(lHeader1, lText1), Tuple.Create(lHeader2, lText2)}
            If lPair.Item2 = "" Then Continue For
            Dim lColumn As String = ""
            For Each oColumn As DataGridViewColumn In grd.Columns
                ' If several columns share the header, the last one wins.
                If oColumn.HeaderText = lPair.Item1 Then lColumn = oColumn.DataPropertyName
            Next
            If lColumn = "" Then Continue For
            ' Quotes are doubled, and "[" is escaped before "*" and "%" so the brackets added for
            ' them are not escaped again. For example, "5*" becomes "5[*]".
            Dim lValue As String = lPair.Item2.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
            If lFilter <> "" Then lFilter &= " AND "
            ' Converting to a string lets LIKE match numbers too, and the stars make it a
            ' substring match. If the header maps to a column Name with text "ab", the result is
            ' convert([Name], 'System.String') like '*ab*'.
            lFilter &= "convert([" & lColumn & "], 'System.String') like '*" & lValue & "*'"
        Next
        Return lFilter
    End Function

End Class
