' Handles the customer form's grid edits, row deletions, lookup dialogs and master-table menus,
' writing each change straight to the database through the shared connection Conn. Each database
' path opens Conn and runs positional OleDb parameters. It then reloads the affected grid through
' ReDataSetSub or ReDataSetSub2 and closes Conn in a Finally block, so Conn has to be closed
' whenever one of these paths starts. DataGridView1 shows ComeRecord rows, and DataGridView2 shows
' OrderRecord rows tied to DataGridView1's current row through the key in that row's column 6. The
' flag flgEntryCheck stops default-filling from re-entering the CellValueChanged handlers. Under
' Mono, CurrentCellChanged and Validated feed ValidateGridRow in place of RowValidated.
Imports System.Data.OleDb

Partial Public Class CustomerData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps DataGridView1 anchored at the origin and sized to the whole client area on every
    ''' resize; for example, an 800 by 600 client area gives an 800 by 600 grid.
    ''' </summary>
    Private Sub CustomerData_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim wClient As Size
        wClient = Me.ClientSize
        DataGridView1.SetBounds(0, 0, wClient.Width, wClient.Height, BoundsSpecified.All)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' Passes the path of a help file in the application's own directory to ShellOpen.
        ShellOpen(My.Application.Info.DirectoryPath & "\ZALLALOR.chm")
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim wAns As DialogResult
        ' Only Cancel leaves the record in place; OK goes on to delete.
        wAns = MessageBox.Show("このレコードを削除してよろしいですか。", "ZALLALOR", _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If wAns = DialogResult.Cancel Then Exit Sub

        '全てのレコードを削除したらこの画面は閉じる
        If Me.BindingContext(dtSet, "Customer").Count > 0 Then
            ' The position is read before DeleteCustomerData runs, because the deletion changes
            ' the list the position indexes.
            Dim DeletePos As Integer = Me.BindingContext(dtSet.Tables("Customer")).Position
            Call DeleteCustomerData()

            ' Example: deleting at position 3 moves to position 2. Deleting at position 0 or 1
            ' keeps the same index while rows remain, so the row that followed takes its place. If
            ' no rows remain, the form closes.
            If DeletePos > 1 Then
                Me.BindingContext(dtSet.Tables("Customer")).Position = DeletePos - 1
            ElseIf dtSet.Tables("Customer").Rows.Count > 0 Then
                Me.BindingContext(dtSet.Tables("Customer")).Position = DeletePos
            Else
                Me.Close()
                Exit Sub
            End If

            ' Called explicitly once the new position has been set, so the handler works from that
            ' position.
            Call dtSet_PositionChanged(0)
        End If
    End Sub

    Private Sub mnuStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStaff.Click
        ' Each master menu passes its own name, and that string must match a Case in
        ' subMasterOpen_Click or no master table is chosen.
        Call subMasterOpen_Click("mnuStaff")
    End Sub

    Private Sub mnuRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRank.Click
        Call subMasterOpen_Click("mnuRank")
    End Sub

    Private Sub mnuMailReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMailReceive.Click
        Call subMasterOpen_Click("mnuMailReceive")
    End Sub

    Private Sub mnuContactMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContactMethod.Click
        Call subMasterOpen_Click("mnuContactMethod")
    End Sub

    Private Sub mnuContactPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContactPlace.Click
        Call subMasterOpen_Click("mnuContactPlace")
    End Sub

    ''' <summary>
    ''' The grid comes in untyped and is late-bound. An empty current cell returns before the
    ''' connection is opened. Otherwise a one-value INSERT is built into the table chosen by the
    ''' grid's Name, bound through parameters and run, and then only that grid is reloaded. Any
    ''' failure shows the error box, and the Finally closes Conn.
    ''' </summary>
    Private Sub DataGridViewRowAdd(ByVal objDataGridView)

        If objDataGridView.CurrentCell.Value.ToString = "" Then Return


        Try
            '接続の生成
            Conn.Open()
            Dim strColumnName As String
            Dim cmd As OleDbCommand

            Dim intColumnIndex As Integer = objDataGridView.CurrentCell.ColumnIndex
            '現在のセルの行と列Indexから列表示名を取得する
            strColumnName = objDataGridView.Columns(intColumnIndex).Name

            'ID列を直接編集しようとした場合は処理を抜ける
            If strColumnName = "ID" Then
                MessageBox.Show("IDは直接編集することはできません。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Exit Sub inside the Try still runs the Finally, so the connection opened above
                ' is closed.
                Exit Sub
            End If
            Dim insSQL = ""
            Dim prmValues As Object() = New Object() {}

            Select Case objDataGridView.name
                Case "DataGridView1"

                    ' The parameters are added in the same order as the two question marks: the ID
                    ' text box first, then the edited cell's text.
                    insSQL = "INSERT INTO ComeRecord (ID," & strColumnName & ") VALUES (?,?)"
                    prmValues = New Object() {Me.ID.Text, Me.DataGridView1.CurrentCell.Value.ToString}

                Case "DataGridView2"
                    ' The new order is linked to the current DataGridView1 row through its column
                    ' 6 value, and Amount is fixed at 1 in the SQL itself.
                    insSQL = "INSERT INTO OrderRecord (RecID," & strColumnName & ",Amount)" & _
                    " VALUES (?,?,1)"
                    prmValues = New Object() {Me.DataGridView1.CurrentRow.Cells(6).Value, _
                                              Me.DataGridView2.CurrentCell.Value.ToString}
            End Select

            cmd = New OleDbCommand(insSQL, Conn)
            ' OleDb binds question marks by position, not by name, so the array order must follow
            ' the order of the placeholders in insSQL.
            For Each prmValue As Object In prmValues
                cmd.Parameters.AddWithValue("?", prmValue)
            Next
            cmd.ExecuteNonQuery()

            ' Only the grid that received the insert is reloaded.
            Select Case objDataGridView.name
                Case "DataGridView1"
                    Call ReDataSetSub()

                Case "DataGridView2"
                    Call ReDataSetSub2()

            End Select

        Catch ex As Exception
            MessageBox.Show("レコードの追加に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '後処理
            If Conn IsNot Nothing Then Conn.Close()
        End Try

    End Sub


    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If flgEntryCheck = True Then Exit Sub

        ' An empty column 5 marks a row that has not been saved yet, so only such rows get
        ' defaults. Each assignment below raises this event again. The empty checks make the
        ' nested calls stop once all three cells are filled. Under Mono a row still being added
        ' reads as Nothing whatever it holds, so the cells are read as they show, and the nested
        ' calls are held off while the row is filled.
        If Convert.ToString(Me.DataGridView1.CurrentRow.Cells(5).EditedFormattedValue) = "" Then
            flgEntryCheck = True
            If Convert.ToString(Me.DataGridView1.CurrentRow.Cells(0).EditedFormattedValue) = "" Then
                ' Defaults: column 0 gets the current date and time, column 2 the value 2, and
                ' column 3 zero. Only blank cells are filled, so anything the user typed is kept.
                Me.DataGridView1.CurrentRow.Cells(0).Value = Date.Now
            End If

            If Convert.ToString(Me.DataGridView1.CurrentRow.Cells(2).EditedFormattedValue) = "" Then
                Me.DataGridView1.CurrentRow.Cells(2).Value = 2
            End If

            If Convert.ToString(Me.DataGridView1.CurrentRow.Cells(3).EditedFormattedValue) = "" Then
                Me.DataGridView1.CurrentRow.Cells(3).Value = 0
            End If
            ' Clearing the flag lets the next user edit on an unsaved row fill defaults again.
            flgEntryCheck = False

        End If
    End Sub

    ''' <summary>
    ''' Same scheme as DataGridView1: a row with an empty column 5 gets column 0 False, column 2
    ''' zero and column 3 one, each only where the cell is blank, with flgEntryCheck held while
    ''' filling.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged

        If flgEntryCheck = True Then Exit Sub

        If Convert.ToString(Me.DataGridView2.CurrentRow.Cells(5).EditedFormattedValue) = "" Then
            flgEntryCheck = True
            If Convert.ToString(Me.DataGridView2.CurrentRow.Cells(0).EditedFormattedValue) = "" Then
                Me.DataGridView2.CurrentRow.Cells(0).Value = False
            End If

            If Convert.ToString(Me.DataGridView2.CurrentRow.Cells(2).EditedFormattedValue) = "" Then
                Me.DataGridView2.CurrentRow.Cells(2).Value = 0
            End If

            If Convert.ToString(Me.DataGridView2.CurrentRow.Cells(3).EditedFormattedValue) = "" Then
                Me.DataGridView2.CurrentRow.Cells(3).Value = 1
            End If
            flgEntryCheck = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' On Delete, every selected saved row is removed from ComeRecord by its column 6 key. Both
    ''' grids are then reloaded, since DataGridView2's rows hang off DataGridView1's current row.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Select Case e.KeyCode
            Case Keys.Delete
                '選択されたレコードがない場合は処理を終了する
                If Me.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
                ' A selection made up only of the placeholder new row has nothing stored to
                ' delete.
                If ((Me.DataGridView1.SelectedRows.Count = 1) And Me.DataGridView1.CurrentRow.IsNewRow = True) Then Exit Sub

                If MessageBox.Show("レコードを削除してよろしいですか", "ZALLALOR", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    '削除行をユーザーの操作によって追加されていない場合(新規行)にする
                    Me.DataGridView1.AllowUserToDeleteRows = True

                    Try
                        Conn.Open()
                        Dim cmd As OleDbCommand
                        Dim i As Integer
                        'デリートSQL
                        Dim SqlStr As String

                        ' Every row is checked for selection, and the placeholder is skipped. Each
                        ' delete is its own command on the open connection, so rows deleted before
                        ' a failure stay deleted when the Catch reports it.
                        For i = 0 To DataGridView1.RowCount - 1
                            If Me.DataGridView1.Rows(i).Selected = True And Not Me.DataGridView1.Rows(i).IsNewRow = True Then
                                'デリートSQL
                                SqlStr = "DELETE FROM ComeRecord WHERE RecID= ?"
                                cmd = New OleDbCommand(SqlStr, Conn)
                                ' Column 6 holds the RecID key; the parameter's name does not
                                ' matter for OleDb binding.
                                cmd.Parameters.AddWithValue("RecID", Me.DataGridView1.Item(6, i).Value)
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                        Call ReDataSetSub()
                        Call ReDataSetSub2()

                    Catch ex As Exception
                        MessageBox.Show("レコードの削除に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Row deletion is turned back off only on failure; after a successful
                        ' delete it stays allowed.
                        Me.DataGridView1.AllowUserToDeleteRows = False
                    Finally
                        If Conn IsNot Nothing Then Conn.Close()
                    End Try

                End If
        End Select
    End Sub

    ''' <summary>
    ''' On Delete, selected saved rows are removed from OrderRecord by their column 6 OrderID, then
    ''' DataGridView2 is reloaded. No zero-selection check is made, so with nothing selected the
    ''' loop deletes nothing and the grid is still reloaded.
    ''' </summary>
    Private Sub DataGridView2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyUp
        Select Case e.KeyCode
            Case Keys.Delete
                If Me.DataGridView2.CurrentRow.IsNewRow = True Then Exit Sub

                '選択されたレコードがない場合は処理を終了する
                If ((Me.DataGridView2.SelectedRows.Count = 1) And Me.DataGridView2.CurrentRow.IsNewRow = True) Then Exit Sub


                If MessageBox.Show("レコードを削除してよろしいですか", "ZALLALOR", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    '削除行をユーザーの操作によって追加されていない場合(新規行)にする
                    Me.DataGridView2.AllowUserToDeleteRows = True

                    Try
                        Conn.Open()
                        Dim cmd As OleDbCommand
                        Dim i As Integer
                        'デリートSQL
                        Dim SqlStr As String

                        For i = 0 To DataGridView2.RowCount - 1
                            If Me.DataGridView2.Rows(i).Selected = True And Not Me.DataGridView2.Rows(i).IsNewRow = True Then
                                'デリートSQL
                                SqlStr = "DELETE FROM OrderRecord  WHERE OrderID = ?"

                                cmd = New OleDbCommand(SqlStr, Conn)
                                cmd.Parameters.AddWithValue("OrderID", Me.DataGridView2.Item(6, i).Value)
                                cmd.ExecuteNonQuery()
                            End If
                        Next

                        Call ReDataSetSub2()

                    Catch ex As Exception
                        MessageBox.Show("レコードの削除に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.DataGridView2.AllowUserToDeleteRows = False
                    Finally
                        If Conn IsNot Nothing Then Conn.Close()
                    End Try

                End If
        End Select
    End Sub

    ''' <summary>
    ''' The four list buttons share subListOpen_Click, relying on the clicked button being the
    ''' active control when the handler runs.
    ''' </summary>
    Private Sub btnListOpen1_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles btnListOpen1.Click
        Call subListOpen_Click(Me.ActiveControl.Name)
    End Sub

    Private Sub btnListOpen2_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles btnListOpen2.Click
        Call subListOpen_Click(Me.ActiveControl.Name)
    End Sub

    Private Sub btnListOpen3_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles btnListOpen3.Click
        Call subListOpen_Click(Me.ActiveControl.Name)
    End Sub

    Private Sub btnListOpen4_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles btnListOpen4.Click
        Call subListOpen_Click(Me.ActiveControl.Name)
    End Sub

    ''' <summary>
    ''' Chooses the taste table and dialog title from the button name and shows tasteList. On OK,
    ''' the chosen value is appended to the matching text box, one entry per line. The dialog is
    ''' disposed whether or not OK was pressed.
    ''' </summary>
    Private Sub subListOpen_Click(ByRef strControlName As String)

        ' word(0) is the table name and word(1) is the title, both passed to the tasteList
        ' constructor.
        Dim word(1) As String

        Select Case strControlName
            Case "btnListOpen1", "btnListOpen2"
                word(0) = "MTtastedrink"
                word(1) = "飲み物リスト"

            Case "btnListOpen3", "btnListOpen4"
                word(0) = "MTtastefood"
                word(1) = "食べ物リスト"

        End Select

        Dim dlgTasteList As New tasteList(word(0), word(1))
        If dlgTasteList.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Selects on ActiveControl.Name again rather than on the parameter; the two match when
            ' called from the button handlers.
            Select Case Me.ActiveControl.Name
                Case "btnListOpen1"
                    ' Example: an empty box becomes "Beer". A box holding "Beer" becomes "Beer",
                    ' CRLF, "Wine". A box already ending in a line feed gets the value appended
                    ' directly, so no blank line appears.
                    If Me.FavoriteDrink.Text = "" Then
                        Me.FavoriteDrink.Text = dlgTasteList.GetValue
                    Else
                        If Me.FavoriteDrink.Text.EndsWith(vbLf) = True Then
                            Me.FavoriteDrink.Text = Me.FavoriteDrink.Text _
                                                  & dlgTasteList.GetValue
                        Else
                            Me.FavoriteDrink.Text = Me.FavoriteDrink.Text _
                                                  & vbCrLf _
                                                  & dlgTasteList.GetValue
                        End If
                    End If
                Case "btnListOpen2"
                    If Me.HatefulDrink.Text = "" Then
                        Me.HatefulDrink.Text = dlgTasteList.GetValue
                    Else
                        If Me.HatefulDrink.Text.EndsWith(vbLf) = True Then
                            Me.HatefulDrink.Text = Me.HatefulDrink.Text _
                                                 & dlgTasteList.GetValue
                        Else
                            Me.HatefulDrink.Text = Me.HatefulDrink.Text _
                                                 & vbCrLf _
                                                 & dlgTasteList.GetValue
                        End If
                    End If

                Case "btnListOpen3"
                    If Me.FavoriteFood.Text = "" Then
                        Me.FavoriteFood.Text = dlgTasteList.GetValue
                    Else
                        If Me.FavoriteFood.Text.EndsWith(vbLf) = True Then
                            Me.FavoriteFood.Text = Me.FavoriteFood.Text _
                                                  & dlgTasteList.GetValue
                        Else
                            Me.FavoriteFood.Text = Me.FavoriteFood.Text _
                                                  & vbCrLf _
                                                  & dlgTasteList.GetValue
                        End If
                    End If

                Case "btnListOpen4"
                    If Me.HatefulFood.Text = "" Then
                        Me.HatefulFood.Text = dlgTasteList.GetValue
                    Else
                        If Me.HatefulFood.Text.EndsWith(vbLf) = True Then
                            Me.HatefulFood.Text = Me.HatefulFood.Text _
                                                  & dlgTasteList.GetValue
                        Else
                            Me.HatefulFood.Text = Me.HatefulFood.Text _
                                                  & vbCrLf _
                                                  & dlgTasteList.GetValue
                        End If
                    End If

            End Select
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        dlgTasteList.Dispose()

    End Sub

    ''' <summary>
    ''' Maps a menu name to a master table and title and shows Master modally. Only when the dialog
    ''' reports UpdateFlag is the matching combo box rebuilt through SetComboBoxList, from the same
    ''' table with DisplayName and DisplayOrder.
    ''' </summary>
    Private Sub subMasterOpen_Click(ByRef strControlName As String)

        Dim word(1) As String

        Select Case strControlName
            Case "mnuStaff"
                word(0) = "MTStaff"
                word(1) = "営業担当者マスタ"

            Case "mnuRank"
                word(0) = "MTRank"
                word(1) = "顧客ランクマスタ"

            Case "mnuMailReceive"
                word(0) = "MTEmailReception"
                word(1) = "メール受信マスタ"

            Case "mnuContactMethod"
                word(0) = "MTContactMethod"
                word(1) = "連絡方法マスタ"

            Case "mnuContactPlace"
                word(0) = "MTContactPlace"
                word(1) = "連絡先マスタ"
        End Select

        ' ShowDialog blocks, so UpdateFlag is read only after the user has closed the master
        ' dialog.
        Dim dlgMaster As New Master(word(0), word(1))
        dlgMaster.ShowDialog()

        If dlgMaster.UpdateFlag = True Then
            Select Case strControlName
                Case "mnuStaff"
                    Call SetComboBoxList("MTStaff", "DisplayName", "DisplayName", "DisplayOrder", SalesStaff)
                Case "mnuRank"
                    Call SetComboBoxList("MTRank", "DisplayName", "DisplayName", "DisplayOrder", Rank)
                Case "mnuMailReceive"
                    Call SetComboBoxList("MTEmailReception", "DisplayName", "DisplayName", "DisplayOrder", EmailReception)
                Case "mnuContactMethod"
                    Call SetComboBoxList("MTContactMethod", "DisplayName", "DisplayName", "DisplayOrder", ContactMethod)
                Case "mnuContactPlace"
                    Call SetComboBoxList("MTContactPlace", "DisplayName", "DisplayName", "DisplayOrder", ContactPlace)
            End Select
        End If

        dlgMaster.Dispose()

    End Sub

    ''' <summary>
    ''' Double-clicking an order row opens MenuList, which returns comma-separated food and drink ID
    ''' lists. Each non-empty list becomes one INSERT ... SELECT copying names and prices from the
    ''' menu table into OrderRecord, keyed by the ID box and the current DataGridView1 row's column
    ''' 6. Amount is 1 and RecMemo is empty.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                              Handles DataGridView2.CellDoubleClick

        ' A click on the column header has row index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub

        Dim dlgMenuList As MenuList

        '現在選択されている行がもし新規行であった場合はisNewRowがTrueになる。それ以外はFalse
        Dim isNewRow As Boolean
        If Me.DataGridView2.Rows(e.RowIndex).IsNewRow = True Then
            '新規行の時(ひそかなメモ追加の時)
            isNewRow = True
        Else
            '既存行の時(単価・数量増加の巻き込み時)
            isNewRow = False
        End If
        ' isNewRow is True only when the double-clicked row is the new-row placeholder.
        dlgMenuList = New MenuList(isNewRow)

        If dlgMenuList.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim strFoodIDList As String, _
                strDrinkIDList As String

            strFoodIDList = dlgMenuList.GetValue(0)
            strDrinkIDList = dlgMenuList.GetValue(1)

            ' When both lists are empty, nothing is inserted and the connection is never opened.
            If Len(strFoodIDList & strDrinkIDList) = 0 Then Exit Sub

            'SQLインサート文のベース
            Dim insSQL As String

            Try
                '食べ物のインサート
                Conn.Open()

                If strFoodIDList <> "" Then

                    Dim cmd As New OleDbCommand()
                    cmd.Connection = Conn
                    ' The parameters are added in SQL order: ID, RecID, then one per list ID. A
                    ' non-numeric ID box makes Int32.Parse throw inside the Try, which ends in the
                    ' error box.
                    cmd.Parameters.AddWithValue("?", Int32.Parse(Me.ID.Text))
                    cmd.Parameters.AddWithValue("?", Me.DataGridView1.CurrentRow.Cells(6).Value)
                    Dim strFoodMarks As String = AddIDListParameters(cmd, strFoodIDList)

                    insSQL = ""
                    insSQL = insSQL & "INSERT INTO OrderRecord "
                    insSQL = insSQL & " (ID,RecID,OrderClass,OrderDetail,Price,Amount,RecMemo)"
                    insSQL = insSQL & " SELECT ? AS ID"
                    insSQL = insSQL & ",? AS RecID"
                    ' OrderClass False marks food rows; the drink insert below writes True.
                    insSQL = insSQL & ",False AS OrderClass"
                    insSQL = insSQL & ",FoodName"
                    insSQL = insSQL & ",FoodPrice"
                    insSQL = insSQL & ",1 AS Amount"
                    insSQL = insSQL & ",'' AS RecMemo"
                    ' Example: a food list "3, 5" yields "?,?", so the WHERE becomes ID in (?,?)
                    ' bound to 3 and 5, and one order row is inserted per matching menu row.
                    insSQL = insSQL & " FROM MTFoodMenu WHERE ID in (" & strFoodMarks & ")"

                    cmd.CommandText = insSQL
                    ' The food insert runs first, so if the drink insert then fails, the food rows
                    ' already added remain.
                    cmd.ExecuteNonQuery()
                End If

                '飲み物のインサート
                If strDrinkIDList <> "" Then

                    ' A fresh command starts with an empty parameter list, so the drink
                    ' placeholders line up from the first question mark again.
                    Dim cmd As New OleDbCommand()
                    cmd.Connection = Conn
                    cmd.Parameters.AddWithValue("?", Int32.Parse(Me.ID.Text))
                    cmd.Parameters.AddWithValue("?", Me.DataGridView1.CurrentRow.Cells(6).Value)
                    Dim strDrinkMarks As String = AddIDListParameters(cmd, strDrinkIDList)

                    insSQL = ""
                    insSQL = insSQL & "INSERT INTO OrderRecord "
                    insSQL = insSQL & " (ID,RecID,OrderClass,OrderDetail,Price,Amount,RecMemo)"
                    insSQL = insSQL & " SELECT ? AS ID"
                    insSQL = insSQL & ",? AS RecID"
                    insSQL = insSQL & ",True AS OrderClass"
                    insSQL = insSQL & ",DrinkName"
                    insSQL = insSQL & ",DrinkPrice"
                    insSQL = insSQL & ",1 AS Amount"
                    insSQL = insSQL & ",'' AS RecMemo"
                    insSQL = insSQL & " FROM MTDrinkMenu WHERE ID in (" & strDrinkMarks & ")"

                    cmd.CommandText = insSQL
                    cmd.ExecuteNonQuery()
                End If

                '注文実績一覧refresh
                Call ReDataSetSub2()

            Catch ex As Exception
                MessageBox.Show("レコードの追加に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Conn IsNot Nothing Then Conn.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Splits the list on commas, trims each piece, parses it as Int32 and adds it to cmd as the
    ''' next positional parameter. It returns one question mark per ID, joined by commas; for
    ''' example, "4,7, 9" adds 4, 7 and 9 and returns "?,?,?". An empty piece, as in "4,,9" or a
    ''' trailing comma, makes Int32.Parse throw, and the caller's Try catches it.
    ''' </summary>
    Private Function AddIDListParameters(ByVal cmd As OleDbCommand, ByVal strIDList As String) As String
        Dim strIDs As String() = strIDList.Split(","c)
        Dim strMarks(strIDs.Length - 1) As String
        For i As Integer = 0 To strIDs.Length - 1
            cmd.Parameters.AddWithValue("?", Int32.Parse(strIDs(i).Trim()))
            strMarks(i) = "?"
        Next
        Return String.Join(",", strMarks)
    End Function

    ''' <summary>
    ''' Each committed, non-placeholder row is passed to ExecuteSQL with its grid and row index.
    ''' </summary>
    Private Sub DataGridView1_RowValidated(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                           Handles DataGridView1.RowValidated
        If DataGridView1.Rows(e.RowIndex).IsNewRow = False Then
            Call ExecuteSQL(Me.DataGridView1, e.RowIndex)
        End If
    End Sub

    Private Sub DataGridView2_RowValidated(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                           Handles DataGridView2.RowValidated
        If DataGridView2.Rows(e.RowIndex).IsNewRow = False Then
            Call ExecuteSQL(Me.DataGridView2, e.RowIndex)
        End If
    End Sub

    ' Mono's DataGridView never raises RowValidated. There the row that was left is validated once
    ' the current cell has moved to another row, when the row's edit has been committed, and the
    ' current row once the focus has left the grid. As in .NET, no row is validated from within the
    ' validation of another or through a refill (RefillGrid).
    Private intCurrentRow() As Integer = {-1, -1}
    ''' <summary>
    ''' True while ValidateGridRow is running a RowValidated handler; every ValidateGridRow call
    ''' that starts while it is set returns at once.
    ''' </summary>
    Private blnRowValidating As Boolean

    ''' <summary>
    ''' Mono only. intCurrentRow keeps the last current row per grid, slot 0 for DataGridView1 and
    ''' slot 1 for DataGridView2, with -1 for none. Example: moving from row 2 to row 5 stores 5 and
    ''' validates row 2. Moving between cells of row 2 validates nothing, and clearing the current
    ''' cell stores -1 and validates the row left.
    ''' </summary>
    Private Sub DataGridView_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                Handles DataGridView1.CurrentCellChanged, DataGridView2.CurrentCellChanged
        If Not RunningOnMono Then Exit Sub
        Dim dgvGrid As DataGridView = CType(sender, DataGridView)
        Dim intGrid As Integer = If(dgvGrid Is DataGridView1, 0, 1)
        Dim intLeftRow As Integer = intCurrentRow(intGrid)
        intCurrentRow(intGrid) = If(dgvGrid.CurrentCell Is Nothing, -1, dgvGrid.CurrentCell.RowIndex)
        ' A left row of -1, or one no longer in the grid, is dropped by ValidateGridRow's range
        ' check.
        If intLeftRow <> intCurrentRow(intGrid) Then ValidateGridRow(dgvGrid, intLeftRow)
    End Sub

    ''' <summary>
    ''' When focus leaves a grid on Mono, its current row is validated. intCurrentRow is left
    ''' unchanged, so moving off that row later validates it once more.
    ''' </summary>
    Private Sub DataGridView_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                       Handles DataGridView1.Validated, DataGridView2.Validated
        If Not RunningOnMono Then Exit Sub
        Dim dgvGrid As DataGridView = CType(sender, DataGridView)
        If dgvGrid.CurrentCell IsNot Nothing Then ValidateGridRow(dgvGrid, dgvGrid.CurrentCell.RowIndex)
    End Sub

    Private Sub ValidateGridRow(ByVal dgvGrid As DataGridView, ByVal intRow As Integer)
        ' The range check covers -1 as well as rows removed since the index was stored.
        If blnRowValidating OrElse intRow < 0 OrElse intRow >= dgvGrid.Rows.Count Then Exit Sub
        ' The row added to the table when the new row was entered (LedgerGrid), left with nothing in
        ' it, is not saved; the grid takes it back.
        Dim drvRow As DataRowView = TryCast(dgvGrid.Rows(intRow).DataBoundItem, DataRowView)
        If drvRow IsNot Nothing AndAlso LedgerGrid.IsEmpty(drvRow.Row) Then Exit Sub
        ' As in .NET, the row's edit ends before it is validated, so that a changed row reads as Modified.
        If drvRow IsNot Nothing Then drvRow.EndEdit()
        ' The flag is cleared in the Finally, so an exception from the handler does not leave
        ' later validation blocked.
        blnRowValidating = True
        Try
            If dgvGrid Is DataGridView1 Then
                ' The handlers read only RowIndex from the event args, so column 0 is passed
                ' merely to fill the argument.
                DataGridView1_RowValidated(dgvGrid, New DataGridViewCellEventArgs(0, intRow))
            Else
                DataGridView2_RowValidated(dgvGrid, New DataGridViewCellEventArgs(0, intRow))
            End If
        Finally
            blnRowValidating = False
        End Try
    End Sub
End Class
