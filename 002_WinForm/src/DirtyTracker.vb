''' <summary>
''' Tracks whether the user has changed any input on a form. Monitor walks a container's control
''' tree once and subscribes one shared handler to each supported control's change events; any of
''' those events sets a single flag that IsDirty exposes. Every subscribed event sets the flag,
''' including programmatic text changes and plain selection moves, so load data before calling
''' ResetDirty, and call it again after saving. Excluded names skip a control together with its
''' children, and controls added after Monitor are not watched.
''' </summary>
Public Class DirtyTracker

    Private _isDirty As Boolean = False
    Private ReadOnly _excludedControlNames As HashSet(Of String)

    Public ReadOnly Property IsDirty As Boolean
        Get
            Return _isDirty
        End Get
    End Property

    ' Costruttore
    Public Sub New(ByVal Optional excludedControlNames As IEnumerable(Of String) = Nothing)
        If excludedControlNames Is Nothing Then
            _excludedControlNames = New HashSet(Of String)()
        Else
            ' Copies the names into a set, so lookups are exact and case-sensitive; Nothing means
            ' no control is excluded.
            _excludedControlNames = New HashSet(Of String)(excludedControlNames)
        End If
    End Sub

    ' Metodo per attivare il monitoraggio di un container   
    Public Sub Monitor(ByVal container As Control)
        ' Inizia il collegamento al container principale
        AttachHandlers(container)
    End Sub

    ' Metodo per resettare lo stato dirty (chiamarlo dopo un salvataggio)
    Public Sub ResetDirty()
        ' Only clears the flag; the handlers stay attached, so the next change sets it again.
        _isDirty = False
    End Sub

    ' Collega gli eventi Changed ai controlli specifici e nidificati
    Private Sub AttachHandlers(ByVal parent As Control)
        For Each ctrl As Control In parent.Controls
            ' Skipping here also skips the recursion below, so excluding a panel's name leaves its
            ' children unwatched.
            If _excludedControlNames.Contains(ctrl.Name) Then
                Continue For
            End If

            ' The first matching Case wins, so CheckedListBox must stay ahead of ListBox, from
            ' which it derives; otherwise it would only get SelectedIndexChanged.
            Select Case True
                Case TypeOf ctrl Is TextBox
                    AddHandler DirectCast(ctrl, TextBox).TextChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is MaskedTextBox
                    AddHandler DirectCast(ctrl, MaskedTextBox).TextChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is RichTextBox
                    AddHandler DirectCast(ctrl, RichTextBox).TextChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is ComboBox
                    ' Only index changes count, so typing free text into an editable combo does
                    ' not set the flag.
                    AddHandler DirectCast(ctrl, ComboBox).SelectedIndexChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is CheckBox
                    AddHandler DirectCast(ctrl, CheckBox).CheckedChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is RadioButton
                    AddHandler DirectCast(ctrl, RadioButton).CheckedChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is NumericUpDown
                    AddHandler DirectCast(ctrl, NumericUpDown).ValueChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is DateTimePicker
                    AddHandler DirectCast(ctrl, DateTimePicker).ValueChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is TrackBar
                    AddHandler DirectCast(ctrl, TrackBar).ValueChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is CheckedListBox
                    Dim chkListBox = DirectCast(ctrl, CheckedListBox)
                    ' ItemCheck fires before the checked state changes, which is enough here
                    ' because only the flag is set.
                    AddHandler chkListBox.ItemCheck, AddressOf OnFieldChanged
                    AddHandler chkListBox.SelectedIndexChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is ListBox
                    AddHandler DirectCast(ctrl, ListBox).SelectedIndexChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is ListView
                    ' Selection changes count as edits here, as do AfterSelect on TreeView and
                    ' SelectedIndexChanged on list boxes.
                    AddHandler DirectCast(ctrl, ListView).ItemSelectionChanged, AddressOf OnFieldChanged
                Case TypeOf ctrl Is TreeView
                    AddHandler DirectCast(ctrl, TreeView).AfterSelect, AddressOf OnFieldChanged
                Case TypeOf ctrl Is DataGridView
                    Dim grid = DirectCast(ctrl, DataGridView)
                    AddHandler grid.CellValueChanged, AddressOf OnFieldChanged
                    AddHandler grid.UserAddedRow, AddressOf OnFieldChanged
                    AddHandler grid.UserDeletedRow, AddressOf OnFieldChanged
                    ' Committing the pending edit raises CellValueChanged right away for cells
                    ' such as check boxes, instead of waiting for the user to leave the cell. The
                    ' flag is set either way, even when the dirty state turns back to clean.
                    AddHandler grid.CurrentCellDirtyStateChanged,
                 Sub()
                     ' Il commit qui è cruciale
                     If grid.IsCurrentCellDirty Then
                         grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                     End If
                     OnFieldChanged(grid, EventArgs.Empty)
                 End Sub
                Case TypeOf ctrl Is Label
                    ' Code that rewrites a label's text after ResetDirty also marks the form
                    ' dirty.
                    AddHandler DirectCast(ctrl, Label).TextChanged, AddressOf OnFieldChanged
            End Select

            ' Gestione dei controlli nidificati (ricorsione)
            If ctrl.HasChildren Then
                ' Recurses into containers such as panels, group boxes, tab pages and user
                ' controls, so the inputs inside them are watched too.
                AttachHandlers(ctrl)
            End If
        Next
    End Sub

    ' Gestore dell'evento che imposta lo stato dirty
    Private Sub OnFieldChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' One-way: only ResetDirty clears it, so repeated events, or handlers attached twice by a
        ' second Monitor call, change nothing further.
        _isDirty = True
    End Sub

End Class
