''' <summary>
''' A dialog that lists every row of the database table named by the caller and writes each grid
''' edit straight back to that table. Loading fills the grid with SELECT * and hides the ID column.
''' Later edits go out one cell at a time, as an UPDATE for a row with an ID or as an INSERT for a
''' row without one. The Delete key removes the selected rows after a confirmation and then reloads
''' the table. After an OK close, GetValue returns the selected item-column texts. Two flags shape
''' the order of events: flgEntryCheck silences edits made during setup, and blnReDataSet defers the
''' reload that follows an insert.
''' </summary>
Public Class tasteList

    ' データベース文字列
    Private strCnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
     strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"

    'オブジェクトの生成
    Private Conn As New OleDb.OleDbConnection(strCnString)
    ''' <summary>
    ''' Holds one table, "List", which the Load handler and ReDataSetSub clear, refill and rebind to
    ''' the grid.
    ''' </summary>
    Private dtSet As New DataSet("List")
    Private dtAdp As OleDb.OleDbDataAdapter
    Private dtTb As DataTable

    ''' <summary>
    ''' strTableName goes unchanged into every SELECT, UPDATE, INSERT and DELETE statement.
    ''' </summary>
    Private strFormTitle, strTableName As String
    Private strDisplayMember As String
    Private strValueMember As String
    ''' <summary>
    ''' flgEntryCheck is True only while Load configures columns, so CellValueChanged ignores
    ''' changes the form makes itself.
    ''' </summary>
    Private flgEntryCheck As Boolean
    Private cBuild As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Only stores the arguments; the query runs later in Load, so the table name is read when the
    ''' form is first shown.
    ''' </summary>
    Public Sub New(ByVal TableName As String, ByVal FormTitle As String)

        InitializeComponent()
        KeepGridColumns(dgvTasteList)

        '呼び出し元の値を引き継ぐ
        strTableName = TableName
        strFormTitle = FormTitle

    End Sub

    ' データ取得関数
    Public Function GetValue() As String

        Dim strGetValue As String = ""
        Dim i As Integer
        ' Rows are visited in grid order, not in the order they were selected. For example, with
        ' rows 2 ("B") and 0 ("A") selected, the result is "A" & vbCrLf & "B". If nothing
        ' qualifies, the result is "".
        For i = 0 To dgvTasteList.RowCount - 1
            ' Only cells in column 1 count. Blank or whitespace-only values are skipped, but a
            ' kept value is appended untrimmed.
            If (dgvTasteList.Rows(i).Cells(1).Selected) And Trim(Convert.ToString(dgvTasteList.Rows(i).Cells(1).Value)) <> "" Then
                If strGetValue = "" Then
                    strGetValue = dgvTasteList.Rows(i).Cells(1).Value.ToString()
                Else
                    strGetValue = strGetValue & vbCrLf & dgvTasteList.Rows(i).Cells(1).Value.ToString()
                End If
            End If
        Next

        Return strGetValue

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult lets code that called ShowDialog tell OK from Cancel before reading
        ' GetValue.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' データセット関数
    Private Sub TasteList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = strFormTitle
        dtSet.Clear()
        ' Because the query is SELECT *, the column order comes from the table. The code below
        ' assumes column 0 is ID and column 1 is the item text.
        dtAdp = New OleDb.OleDbDataAdapter("SELECT * FROM " & strTableName, Conn)
        dtAdp.Fill(dtSet, "List")
        dgvTasteList.DataSource = dtSet.Tables("List")

        flgEntryCheck = True
        dgvTasteList.RowHeadersWidth = 25
        dgvTasteList.MultiSelect = True
        dgvTasteList.AllowUserToDeleteRows = False

        Dim numColumn As Integer = 0
        dgvTasteList.Columns(numColumn).HeaderText = "ID"
        dgvTasteList.Columns(numColumn).Width = 35
        ' Hiding by name requires the table to have a column called exactly "ID".
        dgvTasteList.Columns("ID").Visible = False

        numColumn += 1
        dgvTasteList.Columns(numColumn).HeaderText = "品目"
        dgvTasteList.Columns(numColumn).Width = 290

        numColumn += 1
        ' From here on, user edits in CellValueChanged reach the database.
        flgEntryCheck = False

    End Sub

    Private Sub dgvTasteList_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTasteList.CellValueChanged
        'レコードの内容が変わったらトリガが発動
        If flgEntryCheck Then Exit Sub
        ' An empty ID means the row has no database record yet, so the edit becomes an INSERT
        ' instead of an UPDATE. Under Mono a row being added holds Nothing rather than DBNull.
        If Convert.ToString(dgvTasteList.CurrentRow.Cells(0).Value) = "" Then
            Call DataGridViewRowAdd()
            Exit Sub
        End If

        '更新処理を行う
        Try
            Conn.Open()
            Dim i As Integer, strColumnName As String
            Dim sysCmd As OleDb.OleDbCommand
            Dim strSql As String
            ' The grid column's name is used as the SQL column name, and the new value is sent as
            ' a string.
            i = dgvTasteList.CurrentCell.ColumnIndex
            strColumnName = dgvTasteList.Columns(i).Name
            strSql = "UPDATE " & strTableName & " SET " & strColumnName & "=? WHERE ID=?"
            sysCmd = New OleDb.OleDbCommand(strSql, Conn)
            sysCmd.Parameters.AddWithValue("@Value", dgvTasteList.CurrentCell.Value.ToString)
            ' The row is identified by the value in column 0.
            sysCmd.Parameters.AddWithValue("@ID", dgvTasteList.CurrentRow.Cells(0).Value)
            sysCmd.ExecuteNonQuery()
        Catch ex As Exception ' エラー処理
            MessageBox.Show("レコードの更新に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            ' Finally runs on success and on failure, so the connection is never left open by this
            ' handler.
            If Conn Is Nothing = False Then
                Conn.Close()
            End If

        End Try

    End Sub

    ' レコード追加時のトリガ
    Private Sub DataGridViewRowAdd()

        ' The cell is read as it shows: under Mono a row still being added reads as Nothing.
        If Convert.ToString(dgvTasteList.CurrentCell.EditedFormattedValue) = "" Then
            Exit Sub
        End If

        Try

            ' Only the edited cell's column is inserted; the other columns receive whatever the
            ' database supplies, including the ID.
            Conn.Open()
            Dim i As Integer, strColumnName As String
            i = dgvTasteList.CurrentCell.ColumnIndex
            strColumnName = dgvTasteList.Columns(i).Name
            'レコード追加を行う(名前のみ(ID採番で自動))
            If strColumnName = "ID" Then
                MessageBox.Show("IDは直接編集することはできません。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Leaving here still runs Finally, so the connection opened above is closed.
                Exit Sub
            End If
            Dim strSql As String = ""
            Dim sysCmd As OleDb.OleDbCommand
            strSql = "INSERT INTO " & strTableName & "(" & strColumnName & ") VALUES (?)"
            sysCmd = New OleDb.OleDbCommand(strSql, Conn)
            sysCmd.Parameters.AddWithValue("@Value", dgvTasteList.CurrentCell.EditedFormattedValue.ToString)
            sysCmd.ExecuteNonQuery()
            ' Refilling brings in the ID the database assigned; otherwise the row keeps an empty
            ' ID and the next edit inserts it again. It waits until the current cell moves on.
            blnReDataSet = True

        Catch ex As Exception ' エラー処理
            MessageBox.Show("レコードの追加に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            If Conn Is Nothing = False Then
                Conn.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' KeyUp acts only on Delete. Other keys fall through the Select Case with no effect.
    ''' </summary>
    Private Sub dgvTasteList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTasteList.KeyUp

        Dim intCnt As Integer
        Dim strSql As String

        Select Case e.KeyCode
            Case Keys.Delete
                ' SelectedRows counts whole-row selections only, so selected single cells never
                ' start a delete.
                If dgvTasteList.SelectedRows.Count = 0 Then Exit Sub
                ' A selection made of only the blank new-entry row has nothing to delete in the
                ' table.
                If dgvTasteList.SelectedRows.Count = 1 And dgvTasteList.CurrentRow.IsNewRow = True Then
                    Exit Sub
                End If
                If MessageBox.Show("レコードを削除してよろしいですか", "ZALLALOR", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' Row deletion by the user is allowed only until ReDataSetSub or the Catch
                    ' block turns it off again.
                    Me.dgvTasteList.AllowUserToDeleteRows = True
                    Try
                        Conn.Open()
                        Dim sysCmd As OleDb.OleDbCommand
                        ' All deletes share one open connection. If one fails, the loop stops,
                        ' rows already deleted stay deleted, and the refill is skipped.
                        For intCnt = 0 To dgvTasteList.RowCount - 1
                            If dgvTasteList.Rows(intCnt).Selected = True And dgvTasteList.Rows(intCnt).IsNewRow = False Then
                                strSql = "DELETE FROM " & strTableName & " WHERE (ID=?)"
                                sysCmd = New OleDb.OleDbCommand(strSql, Conn)
                                ' Each selected row is deleted by the ID in its column 0.
                                sysCmd.Parameters.AddWithValue("@ID", dgvTasteList(0, intCnt).Value)
                                sysCmd.ExecuteNonQuery()
                            End If
                        Next
                        ' The reload runs while the connection is still open; Fill leaves an open
                        ' connection open, and Finally closes it.
                        ReDataSetSub()

                    Catch ex As Exception ' エラー処理
                        MessageBox.Show("レコードの削除に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Me.dgvTasteList.AllowUserToDeleteRows = False
                    Finally
                        If Conn Is Nothing = False Then
                            Conn.Close()
                        End If

                    End Try

                End If
        End Select

    End Sub

    ' Mono's grid fails when its rows are replaced while an edit ends, so the refill follows once
    ' the current cell has moved on and the grid is done.
    Private blnReDataSet As Boolean

    Private Sub dgvTasteList_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTasteList.CurrentCellChanged
        If blnReDataSet Then
            blnReDataSet = False
            ' BeginInvoke queues the reload to run after the current grid event has returned. The
            ' flag is cleared first, so one insert causes exactly one reload.
            BeginInvoke(New MethodInvoker(AddressOf ReDataSetSub))
        End If
    End Sub

    ' As the ledger's grids (RefillGrid), the grid is unbound while its table is refilled: under Mono
    ' a grid refilled while bound loses rows and its current row.
    Public Sub ReDataSetSub()
        dgvTasteList.DataSource = Nothing
        dtSet.Clear()
        ' A fresh adapter with the same SELECT * keeps the column layout that Load configured.
        dtAdp = New OleDb.OleDbDataAdapter("SELECT * FROM " & strTableName, Conn)
        dtAdp.Fill(dtSet, "List")
        dgvTasteList.DataSource = dtSet.Tables("List")
        ' Every reload ends with user row deletion switched back off.
        dgvTasteList.AllowUserToDeleteRows = False
    End Sub

    Private Sub dgvTasteList_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTasteList.CellEnter

        ' Entering column 1 (the item) switches the IME to Hiragana input, and every other column
        ' turns IME input off.
        Dim numCellNum As Integer = e.ColumnIndex
        Select Case numCellNum
            '品目
            Case 1
                dgvTasteList.ImeMode = Windows.Forms.ImeMode.Hiragana
            Case Else 'その他
                dgvTasteList.ImeMode = Windows.Forms.ImeMode.Disable
        End Select

    End Sub
End Class
