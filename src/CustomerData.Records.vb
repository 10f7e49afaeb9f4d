' Shows one customer record at a time from the CustomerData table and, beside it, that customer's
' visit rows (ComeRec) and the order rows of one visit (OrderRec) in two grids. Form load binds
' every field control to dtSet's "Customer" table, and the navigation, add and delete handlers
' first save the shown record with UpdateCustomerData, then move the shared binding position and
' call dtSet_PositionChanged. That call rebuilds both grids through RefillGrid, filtered by the
' shown ID, and restyles their columns by index. The three data sets and their adapters, the
' shared Conn connection and the flags blnRowValidating and flgEntryCheck are shared across these
' methods. Each database write opens Conn and closes it again in a Finally block.
Imports System.Data.OleDb

Partial Public Class CustomerData
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    'フォームロード
    '-------------------------------------------------------------------------------
    Private Sub CustomerData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォーム位置を調整
        Try
            ' Index 0 of strArrayWP is compared with FormWindowState values, and indexes 1 to 4 go
            ' to SetBounds as left, top, width and height. Any exception while reading or
            ' converting them drops to the Catch below.
            If strArrayWP(0) = FormWindowState.Maximized Then
                WindowState = FormWindowState.Maximized
            ElseIf strArrayWP(0) = FormWindowState.Minimized Then
                WindowState = FormWindowState.Minimized
            Else
                WindowState = FormWindowState.Normal
                ' Saved bounds are applied only in the Normal state. A maximized or minimized
                ' window keeps the bounds it already has.
                Call Me.SetBounds(strArrayWP(1), strArrayWP(2), strArrayWP(3), strArrayWP(4), BoundsSpecified.All)
            End If
        Catch ex As Exception
            WindowState = FormWindowState.Normal
            ' If the saved placement can't be read, the form opens as a normal window in a fixed
            ' fallback rectangle.
            Call Me.SetBounds(-4, -4, 1032, 746, BoundsSpecified.All)
        End Try

        'フォームのコントロールのDB連結を解除
        ID.DataBindings.Clear()
        ' Each control's bindings are cleared before the Add calls below, because DataBindings.Add
        ' throws when a property of that control is already bound. Without this, showing the form
        ' a second time would fail at the first Add.
        SendCheck.DataBindings.Clear()
        SendTest.DataBindings.Clear()
        SendException.DataBindings.Clear()
        Sex.DataBindings.Clear()
        Rank.DataBindings.Clear()
        RFMvalue.DataBindings.Clear()
        EmailReception.DataBindings.Clear()
        ContactMethod.DataBindings.Clear()
        ContactPlace.DataBindings.Clear()
        CustomerName.DataBindings.Clear()
        Furigana.DataBindings.Clear()
        RegDate.DataBindings.Clear()
        MailAddress1.DataBindings.Clear()
        MailAddress2.DataBindings.Clear()
        MailAddress3.DataBindings.Clear()
        UpdateDate.DataBindings.Clear()
        BirthYear.DataBindings.Clear()
        BirthMonth.DataBindings.Clear()
        Birthday.DataBindings.Clear()
        WeddingYear.DataBindings.Clear()
        WeddingMonth.DataBindings.Clear()
        WeddingDay.DataBindings.Clear()
        Zipcode.DataBindings.Clear()
        Address.DataBindings.Clear()
        Building.DataBindings.Clear()
        Tel.DataBindings.Clear()
        MobileTel.DataBindings.Clear()
        Fax.DataBindings.Clear()
        CoName.DataBindings.Clear()
        CoDivision.DataBindings.Clear()
        CoTitle.DataBindings.Clear()
        CoZipcode.DataBindings.Clear()
        CoAddress.DataBindings.Clear()
        CoBuilding.DataBindings.Clear()
        CoTel.DataBindings.Clear()
        CoExtension.DataBindings.Clear()
        CoFax.DataBindings.Clear()
        Introducer.DataBindings.Clear()
        FavoriteDrink.DataBindings.Clear()
        HatefulDrink.DataBindings.Clear()
        FavoriteFood.DataBindings.Clear()
        HatefulFood.DataBindings.Clear()
        OtherMemo.DataBindings.Clear()
        SalesStaff.DataBindings.Clear()

        '顧客台帳テーブルをバインディング
        dtSet.Clear()
        ' A new adapter is built on each load, and Fill refills the "Customer" table in dtSet. The
        ' position set from lngOpenFormID further down is the count of smaller IDs, so it lands on
        ' the intended row when the rows come back in ID order.
        dtAdp = New OleDbDataAdapter("SELECT * FROM CustomerData", Conn)
        dtAdp.Fill(dtSet, "Customer")
        ' Every binding uses the same DataTable object as its source, so they share one currency
        ' manager. Setting Position on BindingContext(dtSet.Tables("Customer")) moves all the
        ' controls together.
        ID.DataBindings.Add("Text", dtSet.Tables("Customer"), "ID")
        ' The three flag controls bind Checked, so their columns are read as booleans rather than
        ' text.
        SendCheck.DataBindings.Add("Checked", dtSet.Tables("Customer"), "SendCheck")
        SendTest.DataBindings.Add("Checked", dtSet.Tables("Customer"), "SendTest")
        SendException.DataBindings.Add("Checked", dtSet.Tables("Customer"), "SendException")
        Sex.DataBindings.Add("Text", dtSet.Tables("Customer"), "Sex")
        Rank.DataBindings.Add("Text", dtSet.Tables("Customer"), "Rank")
        RFMvalue.DataBindings.Add("Text", dtSet.Tables("Customer"), "RFMvalue")
        EmailReception.DataBindings.Add("Text", dtSet.Tables("Customer"), "EmailReception")
        ContactMethod.DataBindings.Add("Text", dtSet.Tables("Customer"), "ContactMethod")
        ContactPlace.DataBindings.Add("Text", dtSet.Tables("Customer"), "ContactPlace")
        CustomerName.DataBindings.Add("Text", dtSet.Tables("Customer"), "CustomerName")
        Furigana.DataBindings.Add("Text", dtSet.Tables("Customer"), "Furigana")
        ' Mono's DateTimePicker takes as Text only the text it shows (the long date, "D"), so the
        ' date is formatted so for it.
        RegDate.DataBindings.Add("Text", dtSet.Tables("Customer"), "RegDate", True, DataSourceUpdateMode.OnValidation, "", "D")
        MailAddress1.DataBindings.Add("Text", dtSet.Tables("Customer"), "MailAddress1")
        MailAddress2.DataBindings.Add("Text", dtSet.Tables("Customer"), "MailAddress2")
        MailAddress3.DataBindings.Add("Text", dtSet.Tables("Customer"), "MailAddress3")
        ' This binding works like RegDate's: formatting is enabled, the row is updated on
        ' validation, a null date is shown as an empty string, and the date is shown in long
        ' format.
        UpdateDate.DataBindings.Add("Text", dtSet.Tables("Customer"), "UpdateDate", True, DataSourceUpdateMode.OnValidation, "", "D")
        ' The remaining columns bind Text without a format, so each value is shown by its default
        ' string conversion.
        BirthYear.DataBindings.Add("Text", dtSet.Tables("Customer"), "BirthYear")
        BirthMonth.DataBindings.Add("Text", dtSet.Tables("Customer"), "BirthMonth")
        Birthday.DataBindings.Add("Text", dtSet.Tables("Customer"), "Birthday")
        WeddingYear.DataBindings.Add("Text", dtSet.Tables("Customer"), "WeddingYear")
        WeddingMonth.DataBindings.Add("Text", dtSet.Tables("Customer"), "WeddingMonth")
        WeddingDay.DataBindings.Add("Text", dtSet.Tables("Customer"), "WeddingDay")
        Zipcode.DataBindings.Add("Text", dtSet.Tables("Customer"), "Zipcode")
        Address.DataBindings.Add("Text", dtSet.Tables("Customer"), "Address")
        Building.DataBindings.Add("Text", dtSet.Tables("Customer"), "Building")
        Tel.DataBindings.Add("Text", dtSet.Tables("Customer"), "Tel")
        MobileTel.DataBindings.Add("Text", dtSet.Tables("Customer"), "MobileTel")
        Fax.DataBindings.Add("Text", dtSet.Tables("Customer"), "Fax")
        CoName.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoName")
        CoDivision.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoDivision")
        CoTitle.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoTitle")
        CoZipcode.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoZipcode")
        CoAddress.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoAddress")
        CoBuilding.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoBuilding")
        CoTel.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoTel")
        CoExtension.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoExtension")
        CoFax.DataBindings.Add("Text", dtSet.Tables("Customer"), "CoFax")
        Introducer.DataBindings.Add("Text", dtSet.Tables("Customer"), "Introducer")
        FavoriteDrink.DataBindings.Add("Text", dtSet.Tables("Customer"), "FavoriteDrink")
        HatefulDrink.DataBindings.Add("Text", dtSet.Tables("Customer"), "HatefulDrink")
        FavoriteFood.DataBindings.Add("Text", dtSet.Tables("Customer"), "FavoriteFood")
        HatefulFood.DataBindings.Add("Text", dtSet.Tables("Customer"), "HatefulFood")
        OtherMemo.DataBindings.Add("Text", dtSet.Tables("Customer"), "OtherMemo")
        SalesStaff.DataBindings.Add("Text", dtSet.Tables("Customer"), "SalesStaff")

        '担当者リストテーブルからコンボリストに登録
        SetComboBoxList("MTStaff", _
                        "DisplayName", "DisplayName", "DisplayOrder", SalesStaff)
        ' Each list-backed control gets its items from its own master table. DisplayName is passed
        ' for both name arguments and DisplayOrder as the last column argument.
        SetComboBoxList("MTRank", _
                        "DisplayName", "DisplayName", "DisplayOrder", Rank)
        SetComboBoxList("MTEmailReception", _
                        "DisplayName", "DisplayName", "DisplayOrder", EmailReception)
        SetComboBoxList("MTContactMethod", _
                        "DisplayName", "DisplayName", "DisplayOrder", ContactMethod)
        SetComboBoxList("MTContactPlace", _
                        "DisplayName", "DisplayName", "DisplayOrder", ContactPlace)

        '履歴テーブルをバインディング
        ' The grids are still bound when the ledger is shown again, so they are unbound before
        ' their tables are refilled (see RefillGrid).
        UnbindGrid(DataGridView1)
        UnbindGrid(DataGridView2)
        dtSetSub.Clear()
        ' Here ComeRec is filled with the visits of all customers, unfiltered. The grids stay
        ' unbound until dtSet_PositionChanged refills this table for one customer and binds
        ' DataGridView1 again.
        dtAdpSub = New OleDbDataAdapter("SELECT ComeDateTime,Place,NumberPerson,TotalPayment,RecMemo,ID,RecID FROM ComeRecord ORDER BY ComeDateTime DESC,ID ASC", Conn)
        dtAdpSub.Fill(dtSetSub, "ComeRec")

        '注文テーブルをバインディング
        dtSetSub2.Clear()
        ' Only the adapter is built here, and its Fill runs after the table schema is prepared
        ' below.
        dtAdpSub2 = New OleDbDataAdapter("SELECT OrderClass,OrderDetail,Price,Amount,RecMemo,RecID,OrderID FROM OrderRecord ORDER BY OrderID ASC", Conn)
        'データセットにデータテーブルが無い場合、設定する
        dtSetSub2.Tables.Clear()
        ' Clearing Tables would remove a table still bound to DataGridView2, which is why the grid
        ' was unbound above. OrderClass is created as Boolean before Fill, so Fill converts values
        ' into that column and adds the other columns from the query. The grid then shows
        ' OrderClass as a check-box column.
        Dim dtTable2 As DataTable = dtSetSub2.Tables.Add("OrderRec")
        dtTable2.Columns.Add("OrderClass", Type.GetType("System.Boolean"))
        dtAdpSub2.Fill(dtSetSub2, "OrderRec")


        ' A positive lngOpenFormID asks the form to open on that customer. With 0, the form opens
        ' on the first row, or on a newly added row when the table is empty.
        If lngOpenFormID > 0 Then
            'コマンドオブジェクトの作成
            Dim objConn As New OleDbConnection(strCnString)
            Dim objComm As OleDbCommand
            Dim lngItems As Long
            'コネクションの作成
            objConn.Open()
            'コマンドオブジェクトの作成
            objComm = New OleDbCommand("SELECT COUNT(*) FROM CustomerData WHERE ID<" & lngOpenFormID, objConn)
            'レコード数の取得
            lngItems = Long.Parse(objComm.ExecuteScalar.ToString)
            '切断
            objConn.Close()

            ' The Long count is narrowed to the Integer Position.
            Me.BindingContext(dtSet.Tables("Customer")).Position = lngItems

            ' flgEntryCheck stays True only while the grids are rebuilt here and is reset right
            ' after.
            flgEntryCheck = True
            ' The requested ID is passed directly, so the visit query does not depend on ID.Text.
            dtSet_PositionChanged(lngOpenFormID)
            flgEntryCheck = False

            ' Clearing the request means a later load without a new request takes the Else path.
            lngOpenFormID = 0
        Else
            flgEntryCheck = True
            ' An empty ID.Text after binding means the Customer table has no rows. AddCustomerData
            ' then inserts a blank record and reloads, and position 0 is that new row, the table's
            ' only one.
            If ID.Text = "" Then
                AddCustomerData()
                Me.BindingContext(dtSet.Tables("Customer")).Position = 0
            End If
            ' Passing 0 makes dtSet_PositionChanged take the customer ID from ID.Text.
            dtSet_PositionChanged(0)
            flgEntryCheck = False
        End If

        ' Focus goes to the name field so typing can start at once.
        CustomerName.Focus()

    End Sub

    '-------------------------------------------------------------------------------
    'フォームクローズ
    '-------------------------------------------------------------------------------
    Private Sub CustomerData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'レコード更新
        If ID.Text <> "" Then
            ' The record is saved only when a customer is shown. With an empty ID.Text no UPDATE
            ' runs, and the menu flag below is still set.
            UpdateCustomerData()
        End If

        'メインフォームのメニューのアクセスを許可
        TopMenuOpenFlag = 1

    End Sub

    '-------------------------------------------------------------------------------
    'データセット更新
    '-------------------------------------------------------------------------------
    Public Sub ReDataSet()
        'フォームのテーブルの更新
        dtSet.Clear()
        ' This reload runs after an insert or delete, so the table matches the database. Callers
        ' choose the new position afterwards.
        dtAdp = New OleDbDataAdapter("SELECT * FROM CustomerData", Conn)
        dtAdp.Fill(dtSet, "Customer")
        ' Under Mono a bound box keeps its text when its table is emptied, so the ID is cleared for
        ' an empty ID to mean, as it does in .NET, that there is no customer.
        If dtSet.Tables("Customer").Rows.Count = 0 Then ID.Text = ""
    End Sub

    '-------------------------------------------------------------------------------
    '履歴データセット更新
    '-------------------------------------------------------------------------------
    Public Sub ReDataSetSub()
        ' With no customer there is no ID to filter by, and Integer.Parse would throw on an empty
        ' string.
        If ID.Text = "" Then Exit Sub

        'フォームのテーブルの更新
        dtAdpSub = New OleDbDataAdapter("SELECT ComeDateTime,Place,NumberPerson,TotalPayment,RecMemo,ID,RecID FROM ComeRecord WHERE ID=" & Integer.Parse(ID.Text) & " ORDER BY ComeDateTime DESC,ID ASC", Conn)
        ' RefillGrid regenerates the grid's columns without the styling that dtSet_PositionChanged
        ' applies. In this file, every caller that changes the record list later calls
        ' dtSet_PositionChanged, which rebuilds and restyles the grid.
        RefillGrid(DataGridView1, dtSetSub, dtAdpSub, "ComeRec")

        'ここからその他の処理
        DataGridView1.AllowUserToDeleteRows = False

        '金額計算
        GetTotalPrice()

        '更新日時をセット
        If dtSetSub.Tables("ComeRec").Rows.Count > 0 Then
            ' Because ComeRec is filled by ComeDateTime descending, its row 0 holds the newest
            ' visit time, however the grid is sorted, and that becomes the update date.
            ' Under Mono the picker's Text takes only its own long date, so the date goes to Value.
            UpdateDate.Value = dtSetSub.Tables("ComeRec").Rows(0).Item(0)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' Refills the table that a grid shows. Under Mono a grid that stays bound through a refill
    ' follows it row by row onto its new row, where it starts adding a row, and loses rows and
    ' its current row; so the grid is unbound while its table is refilled, then bound again.
    '-------------------------------------------------------------------------------
    Private Sub RefillGrid(ByVal dgvGrid As DataGridView, ByVal dtsSet As DataSet, ByVal dtaAdp As OleDbDataAdapter, ByVal strTable As String)
        ' The order matters: unbind, empty, fill, then bind again. Binding before Fill would let
        ' the grid follow the refill row by row.
        UnbindGrid(dgvGrid)
        ' Clear empties every table in the set. Each set here carries the table of a single grid.
        dtsSet.Clear()
        ' Filling under the same table name reuses the existing DataTable and its columns, so a
        ' type set beforehand is kept, such as the Boolean OrderClass.
        dtaAdp.Fill(dtsSet, strTable)
        dgvGrid.DataSource = dtsSet.Tables(strTable)
    End Sub

    ' The row that unbinding moves the current cell from is not validated, as .NET does not
    ' validate it when the rows go.
    Private Sub UnbindGrid(ByVal dgvGrid As DataGridView)
        ' The previous value is saved and restored, so a call made while blnRowValidating is
        ' already True leaves it True. The Finally restores it even if unbinding throws.
        Dim blnWasValidating As Boolean = blnRowValidating
        blnRowValidating = True
        Try
            dgvGrid.DataSource = Nothing
        Finally
            blnRowValidating = blnWasValidating
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '注文データセット更新
    '-------------------------------------------------------------------------------
    Public Sub ReDataSetSub2()
        ' Same guard as ReDataSetSub: without a customer there is nothing to show.
        If ID.Text = "" Then Exit Sub

        'フォームのテーブルの更新
        Dim intRID As Integer
        ' Three cases are handled: an empty grid, a grid with no usable current row, and a real
        ' current row whose RecID is read below.
        If DataGridView1.Rows.Count = 0 Then
            intRID = 0
        ElseIf DataGridView1.CurrentRow Is Nothing OrElse DataGridView1.CurrentRow.IsNewRow Then
            intRID = 0
        Else
            ' Cell 6 is RecID, the last column of the ComeRec SELECT. When no row or the new-row
            ' placeholder is current, 0 is used instead.
            intRID = DataGridView1.CurrentRow.Cells(6).Value.ToString
        End If

        ' With intRID = 0 the query asks for orders whose RecID is 0, so the grid normally comes
        ' back empty.
        dtAdpSub2 = New OleDbDataAdapter("SELECT OrderClass,OrderDetail,Price,Amount,RecMemo,RecID,OrderID FROM OrderRecord WHERE RecID=" & intRID & " ORDER BY OrderID ASC", Conn)
        ' No column styling is applied after this refill.
        RefillGrid(DataGridView2, dtSetSub2, dtAdpSub2, "OrderRec")

        'ここからその他の処理
        DataGridView2.AllowUserToDeleteRows = False

    End Sub

    '-------------------------------------------------------------------------------
    'レコードの更新
    '-------------------------------------------------------------------------------
    Public Sub UpdateCustomerData()
        ' .NET pulls every bound control's value into the row when the current edit ends or the
        ' position changes; Mono pulls only a control that is validated, so a value set from code
        ' (a taste pick, the update date) is pulled here, before the ledger moves or closes.
        If RunningOnMono Then
            ' These are all the bindings to the Customer table. WriteValue pushes each control's
            ' current value into the current row before EndCurrentEdit commits it.
            For Each bndControl As Binding In Me.BindingContext(dtSet.Tables("Customer")).Bindings
                bndControl.WriteValue()
            Next
        End If
        '現在行を押さえる
        Me.BindingContext(dtSet, "Customer").EndCurrentEdit()

        ' Conn must be closed on entry, because Open throws on an already open connection. Each
        ' write method here opens it and closes it again in Finally.
        Try
            Conn.Open()

            Dim strSQL As String
            ' The three flags are joined into the SQL as Boolean text ("True" or "False"). Every
            ' other value is a positional ? parameter, and ID comes last for the WHERE clause.
            strSQL = "UPDATE CustomerData SET" _
                        & " SendCheck=" & SendCheck.Checked _
                        & ",SendTest =" & SendTest.Checked _
                        & ",SendException=" & SendException.Checked _
                        & ",RegDate=?" _
                        & ",UpdateDate=?" _
                        & ",Rank=?" _
                        & ",RFMvalue=?" _
                        & ",EmailReception=?" _
                        & ",ContactMethod=?" _
                        & ",ContactPlace=?" _
                        & ",CustomerName=?" _
                        & ",Furigana=?" _
                        & ",Sex=?" _
                        & ",MailAddress1=?" _
                        & ",MailAddress2=?" _
                        & ",MailAddress3=?" _
                        & ",BirthYear=?" _
                        & ",BirthMonth=?" _
                        & ",Birthday=?" _
                        & ",WeddingYear=?" _
                        & ",WeddingMonth=?" _
                        & ",WeddingDay=?" _
                        & ",Zipcode=?" _
                        & ",Address=?" _
                        & ",Building=?" _
                        & ",Tel=?" _
                        & ",MobileTel=?" _
                        & ",Fax=?" _
                        & ",CoName=?" _
                        & ",CoDivision=?" _
                        & ",CoTitle=?" _
                        & ",CoZipcode=?" _
                        & ",CoAddress=?" _
                        & ",CoBuilding=?" _
                        & ",CoTel=?" _
                        & ",CoExtension=?" _
                        & ",CoFax=?" _
                        & ",Introducer=?" _
                        & ",FavoriteDrink=?" _
                        & ",HatefulDrink=?" _
                        & ",FavoriteFood=?" _
                        & ",HatefulFood=?" _
                        & ",OtherMemo=?" _
                        & ",SalesStaff=?" _
                        & " WHERE ID=?"

            ' OleDb binds parameters by position only, so the order of the values added must match
            ' the order of the ? marks.
            Dim cCMD As New OleDbCommand(strSQL, Conn)
            ' The array lists the ? columns in order: RegDate first, then the rest, and ID.Text
            ' last. A new column must be inserted at the same place in both the SQL and this
            ' array. Every value is passed as a string, empty text included, and the provider
            ' converts it to the column's type.
            For Each strValue As String In New String() {RegDate.Text, UpdateDate.Text, Rank.Text, RFMvalue.Text, _
                                                         EmailReception.Text, ContactMethod.Text, ContactPlace.Text, _
                                                         CustomerName.Text, Furigana.Text, Sex.Text, _
                                                         MailAddress1.Text, MailAddress2.Text, MailAddress3.Text, _
                                                         BirthYear.Text, BirthMonth.Text, Birthday.Text, _
                                                         WeddingYear.Text, WeddingMonth.Text, WeddingDay.Text, _
                                                         Zipcode.Text, Address.Text, Building.Text, _
                                                         Tel.Text, MobileTel.Text, Fax.Text, _
                                                         CoName.Text, CoDivision.Text, CoTitle.Text, _
                                                         CoZipcode.Text, CoAddress.Text, CoBuilding.Text, _
                                                         CoTel.Text, CoExtension.Text, CoFax.Text, _
                                                         Introducer.Text, FavoriteDrink.Text, HatefulDrink.Text, _
                                                         FavoriteFood.Text, HatefulFood.Text, OtherMemo.Text, _
                                                         SalesStaff.Text, ID.Text}
                ' The "?" name is ignored by OleDb; only the order in which values are added
                ' counts.
                cCMD.Parameters.AddWithValue("?", strValue)
            Next
            ' Any exception from Open or ExecuteNonQuery shows the same permission message, and
            ' the exception's own text is not shown.
            cCMD.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("レコードの更新に失敗しました。" + vbNewLine + _
                            "データベースファイル(ZALLALOR.mdb)に対する更新の権限を確認してください。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Conn is closed whether the update succeeded or failed, so the next write can open it
            ' again.
            If Conn IsNot Nothing Then
                Conn.Close()
            End If
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    'レコードの削除
    '-------------------------------------------------------------------------------
    Public Sub DeleteCustomerData()
        '現在行を押さえる
        Me.BindingContext(dtSet, "Customer").EndCurrentEdit()

        Try
            Conn.Open()
            Dim strSQL As String
            ' The row is matched by the text of ID.Text, converted by the provider.
            strSQL = "DELETE FROM CustomerData WHERE ID=?"
            Dim cCMD As New OleDbCommand(strSQL, Conn)
            cCMD.Parameters.AddWithValue("?", ID.Text)
            cCMD.ExecuteNonQuery()

            ' The reloads run while Conn is still open. A data adapter leaves an already open
            ' connection open, and Finally then closes it. If the table is now empty, ReDataSet
            ' clears ID.Text, and both sub-reloads return at their guard.
            ReDataSet()
            ReDataSetSub()
            ReDataSetSub2()
        Catch ex As Exception
            ' A failure in the reload calls also reaches this handler and shows the same message.
            MessageBox.Show("レコードの削除に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Conn IsNot Nothing Then
                Conn.Close()
            End If
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    'レコードの追加
    '-------------------------------------------------------------------------------
    Public Sub AddCustomerData()
        '現在行を押さえる
        Me.BindingContext(dtSet, "Customer").EndCurrentEdit()

        Try
            Conn.Open()

            Dim strSQL As String
            ' Only the three flags and the two dates are written. ID is not in the column list, so
            ' its value comes from the database, and every other column starts with the database's
            ' default.
            strSQL = "INSERT INTO CustomerData (SendCheck,SendTest,SendException,RegDate,UpdateDate)" _
                   & " VALUES(" _
                   & SendCheck.Checked & "," _
                   & SendTest.Checked & "," _
                   & SendException.Checked & ",?,?)"
            Dim cCMD As New OleDbCommand(strSQL, Conn)
            ' The dates are taken from the pickers as text. btnAdd sets both to "" before calling,
            ' while the load path uses whatever the pickers show.
            cCMD.Parameters.AddWithValue("?", RegDate.Text)
            cCMD.Parameters.AddWithValue("?", UpdateDate.Text)
            cCMD.ExecuteNonQuery()

            ' The reload makes the inserted row appear in dtSet. Load then moves to position 0 and
            ' btnAdd to the last row.
            ReDataSet()
            ReDataSetSub()
            ReDataSetSub2()
        Catch ex As Exception
            MessageBox.Show("レコードの追加に失敗しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Conn IsNot Nothing Then
                Conn.Close()
            End If
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    'データセットの位置が変わった時
    '-------------------------------------------------------------------------------
    Private Sub dtSet_PositionChanged(ByVal TargetID As Integer)
        Dim i As Integer

        ' Example: position 0 of 5 rows shows "1 / 5". An empty table has position -1 and shows "0
        ' / 0".
        lblNavLocation.Text = (Me.BindingContext(dtSet.Tables("Customer")).Position + 1).ToString _
                            & " / " & dtSet.Tables("Customer").Rows.Count.ToString

        Try
            ' ヌルチェック
            If ID.Text = "" Then
                ID.Text = 0
            End If

            ' Only a non-zero TargetID, as passed from form load, bypasses ID.Text.
            If TargetID = 0 Then
                TargetID = Integer.Parse(ID.Text)
            End If

            'データセットに該当データのみ読み込み
            ' The column order in this SELECT fixes the grid indexes styled below (0 = date
            ' through 6 = RecID). It also fixes Item(6) here and Cells(6) in ReDataSetSub2, so
            ' they must change together.
            dtAdpSub = New OleDbDataAdapter("SELECT ComeDateTime,Place,NumberPerson,TotalPayment,RecMemo,ID,RecID FROM ComeRecord WHERE ID=" & TargetID & " ORDER BY ComeDateTime DESC,ID ASC", Conn)

            'DataGridView1をデフォルトビュー以外非表示になったDataSetにバインド
            RefillGrid(DataGridView1, dtSetSub, dtAdpSub, "ComeRec")

            'ここからその他の処理
            'セルのプロパティ設定
            i = 0
            'ヘッダー
            DataGridView1.RowHeadersWidth = 25
            ' ColumnHeadersHeight takes effect only when header sizing isn't automatic, so
            ' EnableResizing is set first.
            DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            DataGridView1.ColumnHeadersHeight = 25

            '利用日時------------
            DataGridView1.Columns(i).DefaultCellStyle.Format = "yyyy/MM/dd (ddd) HH:mm"
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "利用日"
            ' Columns are styled by index i, which advances in SELECT order. Index 0 is
            ' ComeDateTime, shown for example as "2020/01/31 (Fri) 18:30" in the "yyyy/MM/dd (ddd)
            ' HH:mm" pattern.
            DataGridView1.Columns(i).Width = 120
            i += 1

            '利用場所------------
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "利用場所"
            DataGridView1.Columns(i).Width = 80
            i += 1

            '人数------------
            DataGridView1.Columns(i).DefaultCellStyle.Format = "#,##0"
            ' "#,##0" adds thousands separators and no decimals, so 12345 is shown as "12,345",
            ' right-aligned.
            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "人数"
            DataGridView1.Columns(i).Width = 55
            i += 1

            '金額------------
            DataGridView1.Columns(i).DefaultCellStyle.Format = "#,##0"
            DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "金額"
            DataGridView1.Columns(i).Width = 55
            i += 1

            '備考------------
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "備考"
            DataGridView1.Columns(i).Width = 150
            i += 1

            '顧客ID------------
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "顧客ID"
            DataGridView1.Columns(i).Width = 100
            ' The ID and RecID columns are hidden by name but still given headers and widths.
            ' Their values stay available, for example RecID through Item(6) and Cells(6).
            DataGridView1.Columns("ID").Visible = False
            i += 1

            '履歴ID------------
            '列ヘッダー
            DataGridView1.Columns(i).HeaderText = "履歴ID"
            DataGridView1.Columns(i).Width = 100
            DataGridView1.Columns("RecID").Visible = False

            ' Deleting rows from the grid by key is turned off after every rebind, because
            ' rebinding regenerates the grid's settings.
            DataGridView1.AllowUserToDeleteRows = False

            'データセットに該当データのみ読み込み
            Dim lngRID As Long
            lngRID = 0
            ' Because of the DESC order, row 0 is the newest visit, and its RecID picks the orders
            ' shown. With no visits, lngRID stays 0.
            If dtSetSub.Tables("ComeRec").Rows.Count >= 1 Then
                ' Item(6) returns an Object, which is converted to Long here.
                lngRID = dtSetSub.Tables("ComeRec").Rows(0).Item(6)
            End If

            dtAdpSub2 = New OleDbDataAdapter("SELECT OrderClass,OrderDetail,Price,Amount,RecMemo,RecID,OrderID FROM OrderRecord WHERE RecID= " & lngRID & " ORDER BY OrderID ASC", Conn)

            'DataGridView2をデフォルトビュー以外非表示になったDataSetにバインド
            RefillGrid(DataGridView2, dtSetSub2, dtAdpSub2, "OrderRec")

            'ここからその他の処理
            'セルのプロパティ設定
            'ヘッダー
            DataGridView2.RowHeadersWidth = 25
            ' Same header sizing as DataGridView1, so both grids line up in height.
            DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            DataGridView2.ColumnHeadersHeight = 25

            '飲物区分------------
            i = 0
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "飲物"
            ' Column 0 is OrderClass, shown as a check box because the column was created as
            ' Boolean in form load.
            DataGridView2.Columns(i).Width = 35
            i += 1

            '注文内容------------
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "注文内容"
            DataGridView2.Columns(i).Width = 210
            i += 1

            '単価------------
            DataGridView2.Columns(i).DefaultCellStyle.Format = "#,##0"
            DataGridView2.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "単価"
            DataGridView2.Columns(i).Width = 55
            i += 1

            '数量------------
            DataGridView2.Columns(i).DefaultCellStyle.Format = "#,##0"
            DataGridView2.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "数量"
            DataGridView2.Columns(i).Width = 55
            i += 1

            '備考------------
            DataGridView2.Columns(i).DefaultCellStyle.Format = "#,##0"
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "備考"
            DataGridView2.Columns(i).Width = 150
            i += 1

            '履歴ID------------
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "履歴ID"
            DataGridView2.Columns(i).Width = 60
            ' RecID and OrderID are hidden, but their values stay in the table for code that uses
            ' them.
            DataGridView2.Columns("RecID").Visible = False
            i += 1

            '注文ID------------
            '列ヘッダー
            DataGridView2.Columns(i).HeaderText = "注文ID"
            DataGridView2.Columns(i).Width = 60
            DataGridView2.Columns("OrderID").Visible = False

            ' Deleting rows by key is turned off here as well.
            DataGridView2.AllowUserToDeleteRows = False

            '金額計算
            GetTotalPrice()

        Catch ex As Exception
            ' Any error from the query, parsing or column styling shows its message. The remaining
            ' styling and GetTotalPrice are then skipped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '先頭へ
    '-------------------------------------------------------------------------------
    Private Sub btnNavFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNavFirst.Click
        ' The shown record is saved before the position changes. Otherwise the edits would stay
        ' only in the dataset, which the next reload clears.
        UpdateCustomerData()
        Me.BindingContext(dtSet.Tables("Customer")).Position = 0
        dtSet_PositionChanged(0)
    End Sub

    '-------------------------------------------------------------------------------
    '前へ
    '-------------------------------------------------------------------------------
    Private Sub btnNavPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNavPrev.Click
        UpdateCustomerData()
        ' Position clamps to the valid range, so pressing Prev on the first row stays at 0, and
        ' the record is saved and redisplayed anyway.
        Me.BindingContext(dtSet.Tables("Customer")).Position -= 1
        dtSet_PositionChanged(0)
    End Sub

    '-------------------------------------------------------------------------------
    '次へ
    '-------------------------------------------------------------------------------
    Private Sub btnNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNavNext.Click
        UpdateCustomerData()
        ' Similarly, on the last row Position stays at Count - 1.
        Me.BindingContext(dtSet.Tables("Customer")).Position += 1
        dtSet_PositionChanged(0)
    End Sub

    '-------------------------------------------------------------------------------
    '末尾へ
    '-------------------------------------------------------------------------------
    Private Sub btnNavLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNavLast.Click
        UpdateCustomerData()
        ' The last row is Count - 1. With an empty table the value is -1, and the position clamps.
        Me.BindingContext(dtSet.Tables("Customer")).Position = dtSet.Tables("Customer").Rows.Count - 1
        dtSet_PositionChanged(0)
    End Sub

    '-------------------------------------------------------------------------------
    '追加ボタン
    '-------------------------------------------------------------------------------
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' As the navigation buttons do, the current record is saved before the reload below.
        UpdateCustomerData()
        ' The edits just saved are committed to the current row before a new row is added.
        Me.BindingContext(dtSet, "Customer").EndCurrentEdit()

        ' The blank row moves the bound controls off the saved customer, so the resets below
        ' change only the new row. This row is discarded when AddCustomerData's reload clears
        ' dtSet.
        Me.BindingContext(dtSet, "Customer").AddNew()
        Me.BindingContext(dtSet, "Customer").EndCurrentEdit()

        ' AddCustomerData's INSERT reads these controls, so a new record starts with all three
        ' flags False and the dates taken from the emptied pickers.
        SendCheck.Checked = False
        SendTest.Checked = False
        SendException.Checked = False
        RegDate.Text = ""
        UpdateDate.Text = ""
        AddCustomerData()
        ' The new record is taken to be the last row returned by the reload.
        Me.BindingContext(dtSet.Tables("Customer")).Position = dtSet.Tables("Customer").Rows.Count - 1
        dtSet_PositionChanged(0)
    End Sub

    '-------------------------------------------------------------------------------
    '削除ボタン
    '-------------------------------------------------------------------------------
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Cancel leaves everything unchanged, including the shown record, which is not saved here.
        If MessageBox.Show("このレコードを削除してよろしいですか。", "ZALLALOR", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' Count is 0 when there are no rows, and then nothing is deleted.
        If Me.BindingContext(dtSet, "Customer").Count > 0 Then
            Dim i As Integer
            'バインディングコンテキストアクセスし、位置を押さえておく
            i = Me.BindingContext(dtSet.Tables("Customer")).Position
            'データの削除
            DeleteCustomerData()
            ' Example: deleting at position 3 moves to 2, while deleting at 0 or 1 sets position
            ' i. If i is now past the end, Position clamps: deleting position 1 of 2 rows gives 0.
            If i > 1 Then
                Me.BindingContext(dtSet.Tables("Customer")).Position = i - 1
            Else
                Me.BindingContext(dtSet.Tables("Customer")).Position = i
            End If
            ' The grids and the "n / m" label are rebuilt for whichever row is current after the
            ' delete.
            dtSet_PositionChanged(0)
        End If
    End Sub

End Class
