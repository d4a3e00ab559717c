' Lets the user choose a datum by its Ozi name as one step of a wizard driven through shared
' globals. On load, the gTmpFirst, gTmpLast, gTmpCancel and gTmpEnd flags decide which navigation
' buttons show. The list is filled from gDatums, bound to the combo, and then the previous
' gTmpDatum is preselected. A text filter narrows the list by the chosen column. Previous, Next
' and End store the selection in gTmpDatum through AcceptData, while Cancel does not; each button
' then records its choice in gTmpOperation and closes the form, so the caller reads both globals
' afterwards.
Imports WinForm
Imports Cartography

Namespace OkMap
Friend Class frmSelectDatumOzi

    ''' <summary>
    ''' Stays True while the form loads, so cboDatumOzi_SelectedValueChanged ignores events raised
    ''' by data binding before the list is ready.
    ''' </summary>
    Dim mFlLoad As Boolean = True

    Private Sub frmSelectDatumOzi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.mFlLoad = True

            Me.cmdPrevious.Visible = Not gTmpFirst

            Me.cmdNext.Visible = Not gTmpLast

            Me.cmdCancel.Visible = gTmpCancel

            Me.cmdEnd.Visible = gTmpEnd


            ' Rows must exist before the combo is bound, and cboColumn must be filled before the
            ' filter handler reads its SelectedItem.
            Call CaricaDati()

            Call CaricaColumns()

            Me.cboDatumOzi.DataSource = Me.DatumsBindingSource
            Me.cboDatumOzi.ValueMember = "Name"
            Me.cboDatumOzi.DisplayMember = "Name"


            ' The flag is cleared before the preselection, so setting Text runs the selection
            ' handler and updates the Next and End buttons.
            mFlLoad = False

            Me.cboDatumOzi.Text = gTmpDatum.nameOzi

        Catch ex As Exception
            Dim myError As ErrorMessage = New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try

    End Sub


    ''' <summary>
    ''' Shared by the filter box and the column combo, so the filter is rebuilt from scratch on
    ''' every change to either.
    ''' </summary>
    Private Sub cboColumn_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txtFilter.TextChanged, cboColumn.SelectedValueChanged
        Try

            Me.DatumsBindingSource.RemoveFilter()

            If Me.txtFilter.Text <> "" Then
                ' Quotes are doubled and the characters * % [ ] are bracketed so they match
                ' literally in the LIKE expression; for example, typing a'b* gives Name like
                ' '*a''b[*]*'.
                Me.DatumsBindingSource.Filter = CType(Me.cboColumn.SelectedItem, DataRowView).Item("Field").ToString & " like '*" & System.Text.RegularExpressions.Regex.Replace(Me.txtFilter.Text.Replace("'", "''"), "[\*%\[\]]", "[$0]") & "*'"
            End If

        Catch ex As Exception
            Dim myError As ErrorMessage = New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

    Private Sub cboDatumOzi_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatumOzi.SelectedValueChanged

        Try

            If mFlLoad Then Exit Sub

            ' An empty choice disables Next and End, so the wizard cannot go forward or finish
            ' without a datum, while Previous and Cancel stay usable.
            If Me.cboDatumOzi.Text = "" Then

                Me.cmdNext.Enabled = False
                Me.cmdEnd.Enabled = False
            Else

                Dim pDatum = GetDatumByNameOzi(gDatums, Me.cboDatumOzi.Text)

                Me.cmdNext.Enabled = True
                Me.cmdEnd.Enabled = True

            End If

        Catch ex As Exception
            Dim myError As ErrorMessage = New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' AcceptData is not called here, so gTmpDatum keeps the value it had before the form
            ' opened.
            gTmpOperation = eOperation.Cancel
            Me.Close()

        Catch ex As Exception
            Dim myError As ErrorMessage = New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try

            ' Going back still saves the current choice, so it is preselected when this step is
            ' shown again.
            AcceptData()

            gTmpOperation = eOperation.PreviousStep

            Me.Close()

        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try

            AcceptData()

            gTmpOperation = eOperation.NextStep

            Me.Close()

        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try

            AcceptData()

            gTmpOperation = eOperation.Confirm

            Me.Close()

        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

    Public Sub AcceptData()

        Try
            ' The lookup uses the combo text; the stored datum supplies nameOzi for the
            ' preselection on the next load.
            gTmpDatum = GetDatumByNameOzi(gDatums, Me.cboDatumOzi.Text)


        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub


    Public Sub CaricaDati()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Clearing first keeps rows from piling up when the list is reloaded.
            Me.Dataset1.Clear()

            ' With no datum collection, the table stays empty and the combo shows nothing.
            If Not IsNothing(gDatums) Then

                Dim datumRow As DataRow

                For i = 0 To gDatums.datumCollection.Count - 1

                    ' Datums without an Ozi name are skipped; repeated names are not merged and
                    ' give repeated rows.
                    If Not IsNothing(gDatums.datumCollection(i).nameOzi) AndAlso _
                      gDatums.datumCollection(i).nameOzi <> "" Then

                        datumRow = Me.Dataset1.DatumsOzi.NewRow

                        datumRow.Item("Name") = gDatums.datumCollection(i).nameOzi

                        Me.Dataset1.DatumsOzi.Rows.Add(datumRow)

                    End If

                Next

                Me.Dataset1.DatumsOzi.AcceptChanges()

            End If


            Exit Sub

        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        Finally
            ' Runs on every exit path, including Exit Sub, so the wait cursor is always reset.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The single Field value, Name, is the column name that the filter expression uses.
    ''' </summary>
    Private Sub CaricaColumns()
        Try

            Dim pTable As New DataTable

            pTable.Columns.Add("Caption", GetType(String))
            pTable.Columns.Add("Field", GetType(String))

            Dim pColumnRow As DataRow

            pColumnRow = pTable.NewRow
            pColumnRow("Caption") = My.Resources.Messages.DatumName
            pColumnRow("Field") = "Name"
          
            pTable.Rows.Add(pColumnRow)

            Me.cboColumn.DataSource = pTable
            Me.cboColumn.DisplayMember = "Caption"
            Me.cboColumn.ValueMember = "Field"
            ' Selecting the first entry keeps SelectedItem non-null before the filter handler
            ' casts it.
            Me.cboColumn.SelectedIndex = 0
            Me.cboColumn.Text = My.Resources.Messages.DatumName

        Catch ex As Exception
            Dim myError As New ErrorMessage(ex)
            App.FatalError(myError)
            End
        End Try
    End Sub

End Class
End Namespace
