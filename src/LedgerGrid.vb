''' <summary>
''' The grids of the customer ledger. Mono's DataGridView adds a row to its table as soon as the new
''' row is entered and puts it in the new row's place, in a state that it loses when the table is
''' refilled (the grid then shows its last row as the new row), and, where the table is empty,
''' cancels that row and adds another. There the row is added as .NET shows it: above the new row,
''' which stays, and made current.
''' </summary>
Public Class LedgerGrid
    Inherits DataGridView

    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            MyBase.OnUserAddedRow(e)
            Exit Sub
        End If
        Dim intColumn As Integer = CurrentCellAddress.X
        BindingContext(DataSource, DataMember).AddNew()
        SetCurrentCellAddressCore(intColumn, NewRowIndex - 1, True, False, False)
    End Sub
End Class
