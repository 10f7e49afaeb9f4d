' Saves rows edited in the visit grid (DataGridView1, table ComeRecord) and the order grid
' (DataGridView2, table OrderRecord), reloads the order grid for whichever visit row is entered,
' and lets five master combo boxes accept typed values that are then inserted into their master
' tables. ExecuteSQL chooses INSERT or UPDATE from the bound DataRow's state and runs it on the
' shared Conn with positional parameters. On success it marks the row unchanged and calls
' ReDataSetSub or ReDataSetSub2. Order rows take their RecID from column 6 of the visit grid's
' current row, so a saved visit must be current before orders are entered. ExecuteSQL and
' ComboBoxListRowAdd open Conn themselves and close it in Finally, so Conn must be closed when
' they are called, because OleDbConnection.Open throws on an already open connection.
Imports System.Data.OleDb

Partial Public Class CustomerData
    Inherits System.Windows.Forms.Form

#Region "データグリッドビュー データ更新サブルーチン"
    ''' <summary>新しいレコード、または変更されたレコードを更新する</summary>
    ''' <param name="dgvDataGridView">データグリッドビュー</param>
    ''' <param name="intRow">更新する行</param>
    Private Sub ExecuteSQL(ByRef dgvDataGridView As DataGridView, ByVal intRow As Integer)
        Dim OleDbCmd As OleDbCommand            'データベースに更新クエリーを投げるコマンド
        Dim strSQL As String                    'クエリ文
        ' intRow indexes the grid. A grid sorted by a column header lists its rows otherwise than
        ' its DataTable, so the state is that of the grid row's own data row.
        Dim drRow As DataRow = CType(dgvDataGridView.Rows(intRow).DataBoundItem, DataRowView).Row           '行の状態を取得するデータ行
        Dim lstParam As New List(Of Object)     'クエリのパラメータ（出現順）

        strSQL = ""

        ' Only Added and Modified rows produce a command. Deleted, Detached and Unchanged rows
        ' return at once, so no database row is removed and nothing is refreshed here.
        Select Case drRow.RowState
            Case DataRowState.Added
                Select Case dgvDataGridView.Name
                    Case "DataGridView1"
                        ' Returning here happens before AcceptChanges, so the row stays Added and
                        ' is tried again on a later call.
                        If dgvDataGridView(0, intRow).Value.ToString = "" Then Exit Sub 'キー項目が空白ならExit

                        strSQL &= "INSERT INTO ComeRecord"
                        strSQL &= " (ID,ComeDateTime,Place,NumberPerson,TotalPayment,RecMemo)"
                        strSQL &= " VALUES "
                        strSQL &= "(?"
                        ' The customer key comes from the form's ID box. Grid columns 0 to 4
                        ' supply the visit fields in the same order as the column list above.
                        lstParam.Add(ID.Text)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(0, intRow).Value)
                        strSQL &= ",?"
                        ' Concatenating with "" sends Place as a String, and a cell holding
                        ' Nothing becomes an empty string.
                        lstParam.Add("" & dgvDataGridView(1, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(2, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(3, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(4, intRow).Value.ToString)
                        strSQL &= " )"
                    Case "DataGridView2"
                        strSQL &= "INSERT INTO OrderRecord"
                        strSQL &= " (ID,RecID,OrderClass,OrderDetail,Price,Amount,RecMemo)"
                        strSQL &= " VALUES "
                        strSQL &= "(?"
                        lstParam.Add(Integer.Parse(ID.Text))
                        strSQL &= ",?"
                        ' The order's RecID is taken from whichever visit row is current in
                        ' DataGridView1, not from the order row being saved.
                        lstParam.Add(DataGridView1.CurrentRow.Cells(6).Value) 'カレントレコードの一番右（一番左のラインを挟むので６）の項目を利用
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(0, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add("" & dgvDataGridView(1, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(2, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add(dgvDataGridView(3, intRow).Value)
                        strSQL &= ",?"
                        lstParam.Add("" & dgvDataGridView(4, intRow).Value)
                        strSQL &= " )"
                End Select
            ' Both UPDATEs key on hidden column 6. For orders this is OrderID, which is the
            ' seventh column, index 6, in the query built in DataGridView1_RowEnter.
            Case DataRowState.Modified
                Select Case dgvDataGridView.Name
                    Case "DataGridView1"
                        strSQL &= "UPDATE ComeRecord"
                        strSQL &= " SET ComeDateTime = ?"
                        lstParam.Add(dgvDataGridView(0, intRow).Value)
                        strSQL &= "    ,Place=?"
                        lstParam.Add("" & dgvDataGridView(1, intRow).Value)
                        strSQL &= "    ,NumberPerson=?"
                        lstParam.Add(dgvDataGridView(2, intRow).Value)
                        strSQL &= "    ,TotalPayment=?"
                        lstParam.Add(dgvDataGridView(3, intRow).Value)
                        strSQL &= "    ,RecMemo=?"
                        lstParam.Add(dgvDataGridView(4, intRow).Value.ToString)
                        strSQL &= " WHERE "
                        strSQL &= "     RecID = ?"
                        lstParam.Add(dgvDataGridView(6, intRow).Value) 'キー項目指定は一番右（1列目を含め7列目）のID
                    Case "DataGridView2"
                        strSQL &= "UPDATE OrderRecord"
                        strSQL &= " SET OrderClass = ?"
                        lstParam.Add(dgvDataGridView(0, intRow).Value)
                        strSQL &= "    ,OrderDetail= ?"
                        lstParam.Add("" & dgvDataGridView(1, intRow).Value)
                        strSQL &= "    ,Price=?"
                        lstParam.Add(dgvDataGridView(2, intRow).Value)
                        strSQL &= "    ,Amount=?"
                        lstParam.Add(dgvDataGridView(3, intRow).Value)
                        strSQL &= "    ,RecMemo=?"
                        lstParam.Add("" & dgvDataGridView(4, intRow).Value)
                        strSQL &= " WHERE "
                        strSQL &= "     OrderID = ?"
                        lstParam.Add(dgvDataGridView(6, intRow).Value) 'キー項目指定は一番右（1列目を含め7列目）のID

                End Select

            ' Deleted rows are left untouched in the database by this method.
            Case DataRowState.Deleted
                Exit Sub
            Case DataRowState.Detached
                Exit Sub
            Case Else
                Exit Sub
        End Select

        Try
            Conn.Open()

            OleDbCmd = New OleDbCommand(strSQL, Conn)
            ' OleDb binds "?" placeholders by position, not by name. For a visit UPDATE the list
            ' holds the five SET values and then RecID, matching the six placeholders in order.
            For Each objParam As Object In lstParam
                ' AddWithValue would infer OleDbType.DBTimeStamp from a DateTime, so date values
                ' get the Date type set explicitly.
                If TypeOf objParam Is DateTime Then
                    OleDbCmd.Parameters.Add("?", OleDbType.Date).Value = objParam
                Else
                    ' A parameter whose Value is Nothing is not sent as NULL, so Nothing is
                    ' replaced by DBNull.Value.
                    OleDbCmd.Parameters.AddWithValue("?", If(objParam, DBNull.Value))
                End If
            Next
            OleDbCmd.ExecuteNonQuery()

            ' Once the row is Unchanged, a later call for the same row exits at the Case Else.
            ' Without this step it would be inserted or updated again.
            drRow.AcceptChanges() 'データベースにUpdateできた場合データテーブルに適用を行う

            Select Case dgvDataGridView.Name
                Case "DataGridView1"
                    'データグリッドビューのデータセットを再定義する
                    ReDataSetSub()
                Case "DataGridView2"
                    'データグリッドビューのデータセットを再定義する
                    ReDataSetSub2()
            End Select

        Catch ex As Exception
            ' On failure AcceptChanges is skipped, so the row keeps its Added or Modified state
            ' and the edit remains pending in the DataTable.
            MessageBox.Show("レコードの更新に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing in Finally covers both paths and leaves the shared Conn closed for the next
            ' Open.
            If Not Conn Is Nothing Then Conn.Close()
        End Try

    End Sub
#End Region

#Region "データグリッドビュー セルの入力モード変更"
    ''' <summary>
    ''' Text columns 1 and 4 switch the IME to Hiragana. Columns 0, 2 and 3, the date and numbers,
    ''' disable it. Entering any other column keeps the previous mode.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Select Case e.ColumnIndex
            Case 1, 4
                DataGridView1.ImeMode = ImeMode.Hiragana
            Case 0, 2, 3
                DataGridView1.ImeMode = ImeMode.Disable
        End Select
    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' When the visit grid's only row is its new row, no visit exists. The warning appears each
        ' time a cell is entered, and entry is not stopped.
        If DataGridView1.Rows(0).IsNewRow Then MessageBox.Show("来店履歴が入力されていません。", "PALTRANT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Select Case e.ColumnIndex
            Case 1, 4
                DataGridView2.ImeMode = ImeMode.Hiragana
            Case 0, 2, 3
                DataGridView2.ImeMode = ImeMode.Disable
        End Select
    End Sub

    '入力された値が不正
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        MessageBox.Show("入力値が不正です。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Cancelling keeps the focus on the invalid cell instead of committing the value, and this
        ' message replaces the grid's default error dialog.
        e.Cancel = True
    End Sub
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
        MessageBox.Show("入力値が不正です。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        e.Cancel = True
    End Sub
#End Region

#Region "来店履歴のレコード移動でデータグリッド"
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        If flgEntryCheck Then Exit Sub              '新規レコードで行移動しエントリー不成立だった場合の制御を解除
        ' This stays 0 for the new row or an empty key, so the order grid is then filled with rows
        ' whose RecID is 0.
        Dim lngRecID As Long                        'データキー（RecID）

        'データグリッドビューのキー項目をセット
        If DataGridView1.Rows(e.RowIndex).IsNewRow = False Then
            If Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(6).Value) <> "" Then
                lngRecID = DataGridView1.Rows(e.RowIndex).Cells(6).Value
            End If
        End If

        Try
            'データビュー、データアダプタの再定義
            dtAdpSub2 = New OleDbDataAdapter("SELECT OrderClass,OrderDetail,Price,Amount,RecMemo,RecID,OrderID FROM OrderRecord WHERE RecID=" & lngRecID & " ORDER BY OrderID ASC", Conn)
            RefillGrid(DataGridView2, dtSetSub2, dtAdpSub2, "OrderRec") '受注記録テーブル（一番下のデータグリッドビュー（DataGridView2）に設定）

        Catch ex As Exception
            ' The inner exception is shown first, then the outer message.
            If ex.InnerException IsNot Nothing Then MessageBox.Show(ex.InnerException.ToString)
            MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region

#Region "コンボボックス関連のルーチン"
#Region "コンボボックスのデータセット及びレコード追加関数"

    '指定コンボボックスへデータセットを格納
    Private Sub SetComboBoxList(ByVal strTableName As String, ByVal strDisplayMember As String, _
                    ByVal strValueMember As String, ByVal strDisplayOrder As String, _
                    ByRef cmbComboBox As ComboBox)

        Dim da As OleDbDataAdapter
        Dim ds As New DataSet("ItemList")
        Dim dt As DataTable
        Dim i As Integer

        ds.Clear()

        ' For example, "DisplayOrder" becomes " Order by DisplayOrder". An empty string leaves the
        ' query without ordering.
        If strDisplayOrder <> "" Then strDisplayOrder = " Order by " & strDisplayOrder 'OrderBy文生成

        da = New OleDbDataAdapter("SELECT * FROM " & strTableName & strDisplayOrder, Conn) 'データアダプタに詰めるクエリを記述
        da.Fill(ds, "ItemList")                         'データセットに詰める

        dt = ds.Tables("ItemList")                      'データテーブル定義

        cmbComboBox.Items.Clear()
        ' BeginUpdate and EndUpdate suppress repainting while the items are added one by one.
        cmbComboBox.BeginUpdate()
        For i = 0 To dt.Rows.Count - 1
            'コンボボックスへ追加
            cmbComboBox.Items.Add(dt.Rows(i).Item(1))
        Next
        cmbComboBox.EndUpdate()

    End Sub

    '入力項目の追加：従業員
    Private Sub SalesStaff_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SalesStaff.Validating

        ' SelectedIndex below 0 means the text was typed rather than picked from the list.
        If SalesStaff.SelectedIndex < 0 Then
            ' IndexOf compares items with Equals, so only an exact, case-sensitive match of the
            ' typed text is found.
            Dim SelectPosition As Integer = SalesStaff.Items.IndexOf(SalesStaff.Text)

            If SelectPosition < 0 Then
                ' If the user agrees to add the value, the list is reloaded by DisplayOrder. The
                ' new row got the largest DisplayOrder, so selecting the last item selects it.
                If ComboBoxListRowAdd("MTStaff", SalesStaff) Then
                    Call SetComboBoxList("MTStaff", "DisplayName", "DisplayName", "DisplayOrder", SalesStaff)
                    SalesStaff.SelectedIndex = SalesStaff.Items.Count - 1
                End If
            Else
                ' A typed value that already exists is selected, so SelectedIndex is set as if it
                ' had been picked.
                SalesStaff.SelectedIndex = SelectPosition
            End If

        End If
    End Sub
    '入力項目の追加：ランク
    Private Sub Rank_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Rank.Validating

        ' Same steps as SalesStaff_Validating, against MTRank.
        If Rank.SelectedIndex < 0 Then
            Dim SelectPosition As Integer = Rank.Items.IndexOf(Rank.Text)

            If SelectPosition < 0 Then
                If ComboBoxListRowAdd("MTRank", Rank) Then
                    Call SetComboBoxList("MTRank", "DisplayName", "DisplayName", "DisplayOrder", Rank)
                    Rank.SelectedIndex = Rank.Items.Count - 1
                End If
            Else
                Rank.SelectedIndex = SelectPosition
            End If

        End If
    End Sub
    '入力項目の追加：DM受信
    Private Sub EmailReception_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EmailReception.Validating

        ' Same steps as SalesStaff_Validating, against MTEmailReception.
        If EmailReception.SelectedIndex < 0 Then
            Dim SelectPosition As Integer = EmailReception.Items.IndexOf(EmailReception.Text)

            If SelectPosition < 0 Then
                If ComboBoxListRowAdd("MTEmailReception", EmailReception) Then
                    Call SetComboBoxList("MTEmailReception", "DisplayName", "DisplayName", "DisplayOrder", EmailReception)
                    EmailReception.SelectedIndex = EmailReception.Items.Count - 1
                End If
            Else
                EmailReception.SelectedIndex = SelectPosition
            End If
        End If
    End Sub
    '入力項目の追加：連絡方法
    Private Sub ContactMethod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContactMethod.Validating

        ' Same steps as SalesStaff_Validating, against MTContactMethod.
        If ContactMethod.SelectedIndex < 0 Then
            Dim SelectPosition As Integer = ContactMethod.Items.IndexOf(ContactMethod.Text)

            If SelectPosition < 0 Then
                If ComboBoxListRowAdd("MTContactMethod", ContactMethod) Then
                    Call SetComboBoxList("MTContactMethod", "DisplayName", "DisplayName", "DisplayOrder", ContactMethod)
                    ContactMethod.SelectedIndex = ContactMethod.Items.Count - 1
                End If
            Else
                ContactMethod.SelectedIndex = SelectPosition
            End If
        End If
    End Sub
    '入力項目の追加：連絡場所
    Private Sub ContactPlace_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContactPlace.Validating

        ' Same steps as SalesStaff_Validating, against MTContactPlace.
        If ContactPlace.SelectedIndex < 0 Then
            Dim SelectPosition As Integer = ContactPlace.Items.IndexOf(ContactPlace.Text)

            If SelectPosition < 0 Then
                If ComboBoxListRowAdd("MTContactPlace", ContactPlace) Then
                    Call SetComboBoxList("MTContactPlace", "DisplayName", "DisplayName", "DisplayOrder", ContactPlace)
                    ContactPlace.SelectedIndex = ContactPlace.Items.Count - 1
                End If
            Else
                ContactPlace.SelectedIndex = SelectPosition
            End If
        End If
    End Sub

    'コンボボックスリストにないレコードを追加→成功すればTrueを返す
    Private Function ComboBoxListRowAdd(ByVal strTableName As String, ByRef cmbComboBox As ComboBox) As Boolean

        ' Blank or space-only text adds nothing, and the caller leaves the combo box unselected.
        If Trim(cmbComboBox.Text) = "" Then Return False

        If MessageBox.Show("マスタに無い項目が入力されました。" & vbCrLf & _
                            "この項目をマスタに追加し、今後リストに表示されるようにしますか。", _
                            "ZALLALOR", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            'ダイアログにて追加しないが選ばれたらProcedureを抜ける
            Return False
        End If

        Try
            Dim OleDbCmd As OleDbCommand            'データベースに更新クエリーを投げるコマンド
            Dim strSQL As String                    'クエリ文

            Conn.Open()

            strSQL = ""
            strSQL &= "INSERT INTO " & strTableName
            strSQL &= "(DisplayName,DisplayOrder)"
            ' INSERT ... SELECT computes the next order in one statement. If DisplayOrder values
            ' run 1 to 5, the new row gets 6 and sorts last.
            strSQL &= " SELECT ?"
            strSQL &= " AS DisplayName,MAX(DisplayOrder)+1 FROM " & strTableName

            OleDbCmd = New OleDbCommand(strSQL, Conn)
            ' The untrimmed Text is inserted. Trim is used only for the blank check above.
            OleDbCmd.Parameters.AddWithValue("?", cmbComboBox.Text)
            OleDbCmd.ExecuteNonQuery()
            ' Finally still runs after this Return, so Conn is closed before the caller reloads
            ' the list.
            Return True
        Catch ex As Exception
            MessageBox.Show("レコードの追加に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If Not Conn Is Nothing Then Conn.Close()
        End Try
    End Function

#End Region
#End Region

    ''' <summary>
    ''' Sums TotalPayment, column 3, over the visit rows and shows the sum as currency.
    ''' </summary>
    Private Sub GetTotalPrice()

        Dim lngTotalPrice As Long = 0

        'グリッド全明細行ループ
        For intRowsCnt = 0 To DataGridView1.Rows.Count - 1
            ' The new row is skipped.
            If DataGridView1.Rows(intRowsCnt).IsNewRow = False Then
                ' Empty or DBNull cells count as 0, since Convert.ToString gives "" for both. For
                ' 3000, an empty cell and 4500, the total is 7500.
                lngTotalPrice += IIf(String.IsNullOrEmpty(Convert.ToString(DataGridView1(3, intRowsCnt).Value)), 0, DataGridView1(3, intRowsCnt).Value)
            End If
        Next

        ' "C" formats the total as currency using the current culture.
        txtTotalPrice.Text = lngTotalPrice.ToString("C")
    End Sub

    Private Sub CustomerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerName.TextChanged

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes this form.
        Me.Close()
    End Sub
End Class
