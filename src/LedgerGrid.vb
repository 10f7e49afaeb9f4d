''' <summary>
''' The grids of the customer ledger and of the list dialog (tasteList). Mono's DataGridView adds a
''' row to its table as soon as the new row is entered and puts it in the new row's place, in a state
''' that it loses when the table is refilled (the grid then shows its last row as the new row), and,
''' where the table is empty, cancels that row and adds another. There the row is added as .NET
''' shows it: above the new row, which stays, and made current. It goes straight into the table: Mono
''' ends the edit of a row still being added (AddNew) when a value typed into it is refused, and then
''' shows that row twice. So a row that is not yet saved (Added) is the row being added, and Escape
''' outside an edit takes it back, as .NET cancels the row being added.
''' </summary>
Public Class LedgerGrid
    Inherits DataGridView

    ' The bindings are counted, so that a move into the new row that a refill has overtaken (the row
    ' that was left is saved and the table refilled) adds no row.
    Private intBinding As Integer
    Private intBindingOfMove As Integer

    Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
        intBinding += 1
        MyBase.OnDataSourceChanged(e)
    End Sub

    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        If columnIndex <> CurrentCellAddress.X OrElse rowIndex <> CurrentCellAddress.Y Then CancelUntouchedEdit()
        Dim intOuterMove As Integer = intBindingOfMove
        intBindingOfMove = intBinding
        Try
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        Finally
            intBindingOfMove = intOuterMove
        End Try
    End Function

    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If Not RunningOnMono Then
            MyBase.OnUserAddedRow(e)
            Exit Sub
        End If
        If intBindingOfMove <> intBinding Then Exit Sub
        Dim intColumn As Integer = CurrentCellAddress.X
        Dim dtTable As DataTable = CType(DataSource, DataTable)
        dtTable.Rows.Add(dtTable.NewRow())
        SetCurrentCellAddressCore(intColumn, NewRowIndex - 1, True, False, False)
    End Sub

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If Not RunningOnMono OrElse e.KeyCode <> Keys.Escape Then Return MyBase.ProcessDataGridViewKey(e)
        ' Mono leaves the focus on the editing box that a cancelled edit hides; .NET gives it back.
        If IsCurrentCellInEditMode Then
            MyBase.ProcessDataGridViewKey(e)
            Focus()
            Return True
        End If
        Dim rowCurrent As DataRow = RowBeingAdded()
        If rowCurrent Is Nothing Then Return MyBase.ProcessDataGridViewKey(e)
        ' Emptied first, it is not saved when the current cell leaves it, and is taken back then.
        rowCurrent.ItemArray = Enumerable.Repeat(DBNull.Value, rowCurrent.ItemArray.Length).ToArray()
        CurrentCell = Nothing
        Return True
    End Function

    ' Mono ends every edit by committing what the editing box holds, an empty text where the cell held
    ' nothing, so an edit begun and ended without typing fills in the row's defaults; .NET commits only
    ' a cell that was changed. So an edit left unchanged is cancelled before Mono ends it: when another
    ' cell is clicked or made current, or the focus leaves the grid.
    Private Sub CancelUntouchedEdit()
        Dim ctlEditing As IDataGridViewEditingControl = TryCast(EditingControl, IDataGridViewEditingControl)
        If RunningOnMono AndAlso IsCurrentCellInEditMode AndAlso ctlEditing IsNot Nothing AndAlso Not ctlEditing.EditingControlValueChanged Then CancelEdit()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        CancelUntouchedEdit()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        CancelUntouchedEdit()
        MyBase.OnLeave(e)
        If IsEmpty(RowBeingAdded()) Then CurrentCell = Nothing
    End Sub

    ' The row being added that is left with nothing in it, for another row or outside the grid, is
    ' taken back, as .NET takes it back and shows no row for it. Where it is left for no cell (Escape,
    ' the focus leaving), no cell is current until one is clicked, as entering the new row would add
    ' a row again.
    Private rowAdding As DataRow

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        MyBase.OnCurrentCellChanged(e)
        Dim rowLeft As DataRow = rowAdding
        rowAdding = RowBeingAdded()
        If rowLeft IsNot rowAdding AndAlso IsEmpty(rowLeft) Then rowLeft.Delete()
    End Sub

    Private Function RowBeingAdded() As DataRow
        Dim drvCurrent As DataRowView = If(CurrentRow Is Nothing, Nothing, TryCast(CurrentRow.DataBoundItem, DataRowView))
        Return If(RunningOnMono AndAlso drvCurrent IsNot Nothing AndAlso drvCurrent.Row.RowState = DataRowState.Added, drvCurrent.Row, Nothing)
    End Function

    ''' <summary>True for a row being added (Added) that holds nothing yet.</summary>
    Friend Shared Function IsEmpty(ByVal rowAdded As DataRow) As Boolean
        Return rowAdded IsNot Nothing AndAlso rowAdded.RowState = DataRowState.Added AndAlso rowAdded.ItemArray.All(Function(v) v Is DBNull.Value)
    End Function
End Class
