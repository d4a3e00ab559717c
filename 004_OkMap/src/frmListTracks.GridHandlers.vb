Imports WinForm

' The grid event wiring frmListTracks.FormEvents.vb calls, in the way frmListRoutes wires its grids.
Partial Friend Class frmListTracks
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' AddHandler adds the handler again on each call, so this runs once per grid.
    ''' </summary>
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)
        Try
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowEnter, AddressOf DataGridViewRowEnter
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            AddHandler grd.CellFormatting, AddressOf DataGridViewCellFormatting
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellClick, AddressOf DataGridViewCellClick
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
