''' <summary>
''' マスタ保守. A master table (ID, DisplayName, DisplayOrder) is a list with the ID first and the
''' item second, so it is edited in the list dialog: a new row inserts, an edited cell updates and
''' Delete removes the selected rows after asking. UpdateFlag tells the caller that the list changed.
''' </summary>
Public Class Master
    Inherits tasteList

    Public UpdateFlag As Boolean = False
    ' The rows as they were shown, compared with the rows at closing.
    Private strShownRows As String

    Public Sub New(ByVal TableName As String, ByVal FormTitle As String)
        MyBase.New(TableName, FormTitle)
    End Sub

    Private Sub Master_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        dgvTasteList.Columns(2).HeaderText = "表示順"
        strShownRows = GridRows()
    End Sub

    Private Sub Master_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        UpdateFlag = (GridRows() <> strShownRows)
    End Sub

    Private Function GridRows() As String
        Dim sb As New System.Text.StringBuilder
        For Each row As DataGridViewRow In dgvTasteList.Rows
            For Each cell As DataGridViewCell In row.Cells
                sb.Append(cell.Value).Append(vbTab)
            Next
            sb.Append(vbLf)
        Next
        Return sb.ToString()
    End Function
End Class
