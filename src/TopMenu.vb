' Main window of the customer program. On load it stops a second instance from starting, restores
' the saved window placement, and runs the license, serial and trial checks that decide which
' controls stay enabled. It then fills the grid from the CustomerData table through the Jet OLE DB
' provider. The grid shows the shared dataset dtSetOp, which search and show-all wrap in DataView
' filters; TopMenu_Activated clears and refills it when TopMenuOpenFlag is 1, and the dialog
' handlers call TopMenu_Activated themselves after their dialogs close. Double-clicking a cell
' copies its value into the search box, and the CSV menu items read a whole table and write it
' through ExportCSV. Closing the window saves its placement and releases the single-instance mutex
' and lock file.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Threading

Public Class TopMenu

    ''' <summary>
    ''' Held for the life of the process as the single-instance guard; TopMenu_Load takes it and
    ''' TopMenu_FormClosed closes it.
    ''' </summary>
    Dim objMutex As Mutex
    ''' <summary>
    ''' Under Mono a named mutex is not shared between processes, so there a lock on a file of the
    ''' user's stands for it. The system frees the lock when the process ends.
    ''' </summary>
    Dim objMutexFile As FileStream
    ''' <summary>
    ''' Holds the one table, "CustomerList", that the grid and every search DataView read. The first
    ''' Fill creates the table; each later Fill adds rows to it.
    ''' </summary>
    Dim dtSetOp As New DataSet("CustomerList")

    ''' <summary>
    ''' The reload below happens only if TopMenuOpenFlag is 1 at the moment the dialog returns.
    ''' </summary>
    Private Sub Button_CustomerDataOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CustomerDataOpen.Click
        CustomerData.ShowDialog()
        ' Under Mono with no window manager the window is not activated again when the dialog
        ' closes, so the reload that Activated does is asked for here.
        TopMenu_Activated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clears the table before refilling it. The adapter sets no primary key, so without the Clear,
    ''' Fill would add every row again beside the old ones. Resetting the flag stops later
    ''' activations from reloading until the flag is set again.
    ''' </summary>
    Private Sub TopMenu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If TopMenuOpenFlag = 1 Then
            dtSetOp.Tables("CustomerList").Clear()
            TopMenuDataSet()
            TopMenuOpenFlag = 0
        End If
    End Sub

    ''' <summary>
    ''' The lock file is Nothing off Mono, so only the mutex is always closed.
    ''' </summary>
    Private Sub TopMenu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        objMutex.Close()
        If objMutexFile IsNot Nothing Then objMutexFile.Close()
        ' Saved as "state,x,y,width,height", with the state written as its number. A normal window
        ' at (10,20) sized 800x600 gives "0,10,20,800,600", and a maximized one starts with "2".
        ' TopMenu_Load splits this string back apart.
        Dim strWinPosValue As String = CStr(Me.WindowState) & "," & CStr(Me.Location.X) & "," & CStr(Me.Location.Y) & "," & CStr(Me.Size.Width) & "," & CStr(Me.Size.Height)
        ClassRegistry.setWindowPos(strWinPosValue)
    End Sub

    Private Sub TopMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before any registry or database access, so a second instance stops before it
        ' touches either.
        objMutex = New Mutex(False, "ZALLALOR")

        ' WaitOne(0) only tests the mutex and never waits. If either guard is already held, End
        ' terminates the process at once, and FormClosed does not run.
        If objMutex.WaitOne(0, False) = False OrElse Not LockMutexFile() Then
            MessageBox.Show("ZALLALORは既に起動しているので二重に起動することはできません。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End If

        Const Delimiter As String = ","
        Try
            Dim RegWinPos As String = ClassRegistry.getWindowPos()
            ' strArrayWP holds strings, and each is converted to a number when compared with a
            ' FormWindowState. With nothing stored, Split returns one empty string, converting ""
            ' fails, and the Catch falls back to the default bounds. A value with fewer than five
            ' fields fails on indexing and ends up there as well.
            strArrayWP = Split(RegWinPos, Delimiter, -1, CompareMethod.Text)
            If strArrayWP(0) = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            ElseIf strArrayWP(0) = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Minimized
            Else
                Me.WindowState = FormWindowState.Normal
                ' Bounds are applied only in the normal state. For a maximized or minimized window
                ' the saved position is read but not used.
                Me.SetBounds(strArrayWP(1), strArrayWP(2), strArrayWP(3), strArrayWP(4))
            End If
        Catch ex As Exception
            Me.WindowState = FormWindowState.Normal
            Me.SetBounds(-4, -4, 1032, 746)
        End Try

        If ClassRegistry.getLicensingValue() <> 1 Then
            DialogLicensing.StartPosition = FormStartPosition.CenterScreen
            DialogLicensing.ShowDialog()
        End If
        ClassRegistry.getVersionValue()
        If ClassRegistry.get4591Value() = 1 Then
            ClassRegistry.setStateValue()
        End If
        If RegVersion <> My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build Then
            ClassRegistry.setVersionValue()
        End If
        Dim VerStr, VerPrint, VerPrint1 As String
        VerStr = My.Application.Info.Version.ToString
        VerPrint = VerStr.Substring(0, 5)
        VerPrint1 = String.Format("Version {0}", VerPrint)
        TopLabelVersion.Text = VerPrint1
        ClassRegistry.getMdbFileValue()
        ' With no stored path, the database is ZALLALOR.mdb in the startup folder.
        If strMDBFileName = "" Then
            strMDBFileName = System.Windows.Forms.Application.StartupPath & "\" & MDB_FILE_NAME
        End If
        ' When StateValue is 0, the state, the trial limit and the license note are written in
        ' that order. StateValue is read again from the registry after the serial check.
        If StateValue = 0 Then
            ClassRegistry.setStateValue()
            ClassRegistry.setTrialLimitValue()
            setLicenseNote()
        End If
        ClassRegistry.getMasterValue()
        ClassRegistry.getSerialValue()
        ' A stored first key part counts as registered (ModeFlag 1). The expected serial comes
        ' from the group name when there is one, otherwise from the user name, always together
        ' with the code number. It must equal the three stored key parts joined together.
        If (Len(RegSerialKey1) > 0) Then
            mnuRegKey.Enabled = False
            ModeFlag = 1
            If (Len(RegGroupName)) = 0 Then
                Serial_Formation(RegUserName, RegCodeNumber)
            Else
                Serial_Formation(RegGroupName, RegCodeNumber)
            End If

            If SerialCode <> RegSerialKey1 & RegSerialKey2 & RegSerialKey3 Then
                MessageBox.Show("シリアル番号が正しくないため試用モードで起動します。", "BitMailPRO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mnuRegKey.Enabled = True
                ModeFlag = 0
            End If
        ElseIf (Len(RegUserName) = 0) Then
            mnuRegKey.Enabled = False
            ModeFlag = 0
        Else
            mnuRegKey.Enabled = True
            ModeFlag = 0
        End If
        StateValue = ClassRegistry.getStateValue()
        ' Only trial mode (ModeFlag 0) looks at the trial limit. The same set of controls is
        ' disabled for unreadable registry data and for an expired trial, which leaves only the
        ' license-related menus usable.
        If ModeFlag = 0 Then
            Dim TrialLimit As Date
            TrialLimit = ClassRegistry.getTrialLimitValue()
            ' The string is converted to a Date for this comparison; the code treats that date as
            ' the sign of invalid registry data. A limit at or after the current time shows the
            ' trial dialog, and an earlier one shows the trial-end dialog.
            If TrialLimit = "1900/01/01" Then
                MessageBox.Show("レジストリの情報が正しくないためライセンス登録モードでプログラムを起動します。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mnuFile.Enabled = False
                mnuEstablish.Enabled = False
                Button_CustomerDataOpen.Enabled = False
                DataGridView.Enabled = False
                SearchColumn.Enabled = False
                SearchKey.Enabled = False
                SearchButton.Enabled = False
                ShowAllButton.Enabled = False
                Button_BPP.Enabled = False
                Button_BMP.Enabled = False
                Button_BRFM.Enabled = False
            ElseIf TrialLimit >= Now Then
                DialogTrial.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                DialogTrial.ShowDialog()
            ElseIf TrialLimit < Now Then
                DialogTrialEnd.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                DialogTrialEnd.ShowDialog()
                mnuFile.Enabled = False
                mnuEstablish.Enabled = False
                Button_CustomerDataOpen.Enabled = False
                DataGridView.Enabled = False
                SearchColumn.Enabled = False
                SearchKey.Enabled = False
                SearchButton.Enabled = False
                ShowAllButton.Enabled = False
                Button_BPP.Enabled = False
                Button_BMP.Enabled = False
                Button_BRFM.Enabled = False
            End If
        End If

        ClassRegistry.getMasterValue()
        KeepGridColumns(DataGridView)
        TopMenuDataSet()

        ' Column indexes follow the field order of the SELECT in TopMenuDataSet, so changing that
        ' query moves these headers, widths and the date formats on columns 11 and 12.
        DataGridView.Columns(0).HeaderText = "ID"
        DataGridView.Columns(0).Width = 56
        DataGridView.Columns(1).HeaderText = "ランク"
        DataGridView.Columns(1).Width = 56
        DataGridView.Columns(2).HeaderText = "RFM"
        DataGridView.Columns(2).Width = 56
        DataGridView.Columns(3).HeaderText = "顧客名"
        DataGridView.Columns(3).Width = 95
        DataGridView.Columns(4).HeaderText = "フリガナ"
        DataGridView.Columns(4).Width = 100
        DataGridView.Columns(5).HeaderText = "性別"
        DataGridView.Columns(5).Width = 56
        DataGridView.Columns(6).HeaderText = "TEL"
        DataGridView.Columns(6).Width = 90
        DataGridView.Columns(7).HeaderText = "携帯TEL"
        DataGridView.Columns(7).Width = 90
        DataGridView.Columns(8).HeaderText = "会社名"
        DataGridView.Columns(8).Width = 130
        DataGridView.Columns(9).HeaderText = "所属部署"
        DataGridView.Columns(9).Width = 120
        DataGridView.Columns(10).HeaderText = "役職"
        DataGridView.Columns(10).Width = 100
        DataGridView.Columns(11).HeaderText = "登録日"
        DataGridView.Columns(11).DefaultCellStyle.Format = "yyyy/MM/dd (ddd)"
        DataGridView.Columns(11).Width = 100
        DataGridView.Columns(12).HeaderText = "更新日"
        DataGridView.Columns(12).DefaultCellStyle.Format = "yyyy/MM/dd (ddd)"
        DataGridView.Columns(12).Width = 100

        ' These texts must match the Select Case labels in SearchButton_Click exactly. An entry
        ' added here without a case there finds no column name.
        SearchColumn.Items.Clear()
        SearchColumn.Items.Add("ID")
        SearchColumn.Items.Add("ランク")
        SearchColumn.Items.Add("RFM")
        SearchColumn.Items.Add("顧客名")
        SearchColumn.Items.Add("フリガナ")
        SearchColumn.Items.Add("性別")
        SearchColumn.Items.Add("TEL")
        SearchColumn.Items.Add("携帯TEL")
        SearchColumn.Items.Add("会社名")
        SearchColumn.Items.Add("所属部署")
        SearchColumn.Items.Add("役職")
        SearchColumn.Items.Add("登録日")
        SearchColumn.Items.Add("更新日")

    End Sub

    ''' <summary>Takes the lock that stands for the named mutex under Mono; False when another process holds it.</summary>
    Private Function LockMutexFile() As Boolean
        ' Off Mono the named mutex already excludes other processes, so no file lock is taken.
        If Not RunningOnMono Then Return True
        Dim strDir As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Directory.CreateDirectory(strDir)
        ' FileShare.ReadWrite lets a second instance open the file; it is the byte-range lock that
        ' then fails. The stream stays open in objMutexFile so that the lock lasts until the form
        ' closes.
        objMutexFile = New FileStream(Path.Combine(strDir, "ZALLALOR.lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Try
            ' Locks only the first byte, which is enough as a marker even when the file is empty.
            ' A process already holding that range makes Lock throw an IOException.
            objMutexFile.Lock(0, 1)
            Return True
        Catch ex As IOException
            Return False
        End Try
    End Function

    Private Sub TopMenuDataSet()
        Dim dbcn As OleDbConnection
        Dim dbCustomerDa As OleDbDataAdapter
        Dim strCn, strCommandCustomer As String
        ' Fill opens and closes this connection by itself, so it is never opened explicitly.
        strCn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
        dbcn = New OleDbConnection(strCn)

        strCommandCustomer = "SELECT ID,Rank,RFMvalue,CustomerName,Furigana,Sex,Tel,MobileTel,CoName,CoDivision,CoTitle,RegDate,UpdateDate FROM CustomerData ORDER BY ID"
        dbCustomerDa = New OleDbDataAdapter(strCommandCustomer, dbcn)
        dbCustomerDa.Fill(dtSetOp, "CustomerList")
        ' Binding straight to the table replaces any search DataView, so a reload also removes the
        ' current filter.
        DataGridView.DataSource = dtSetOp.Tables("CustomerList")
    End Sub

    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
    End Sub

    Private Sub mnuSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSerial.Click
        ShellOpen("http://www.sample-soft.example/software/zallalor/zallalor.html")
    End Sub

    Private Sub mnuHelpFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpFile.Click
        Dim TopPath As String = My.Application.Info.DirectoryPath
        ShellOpen(TopPath & "\ZALLALOR.chm")
    End Sub

    Private Sub mnuHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHome.Click
        ShellOpen("http://www.sample-soft.example/")
    End Sub

    Private Sub mnuADB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuADB.Click
        ShellOpen("http://www.access-db.example/")
    End Sub

    Private Sub mnuIMN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIMN.Click
        ShellOpen("http://www.sample-news.example")
    End Sub

    Private Sub mnuPLA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPLA.Click
        ShellOpen("http://www.zallalor.example")
    End Sub

    Private Sub mnuW3N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuW3N.Click
        ShellOpen("http://www.w3navi.example")
    End Sub

    Private Sub mnuBPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBPP.Click
        ShellOpen("http://www.sample-soft.example/software/bpp/")
    End Sub

    Private Sub mnuBMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBMP.Click
        ShellOpen("http://www.sample-soft.example/software/bmp/")
    End Sub

    Private Sub mnuBRFM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBRFM.Click
        ShellOpen("http://www.sample-soft.example/software/brfm/")
    End Sub

    Private Sub mnuBS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBS.Click
        ShellOpen("http://www.sample-soft.example/software/bs/")
    End Sub

    Private Sub mnuBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBD.Click
        ShellOpen("http://www.sample-soft.example/software/bdl/")
    End Sub

    Private Sub mnuRegUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegUser.Click
        RegUser.ShowDialog()
    End Sub

    Private Sub mnuRegKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegKey.Click
        RegLicense.ShowDialog()
    End Sub

    Private Sub mnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVersion.Click
        AboutVersion.ShowDialog()
    End Sub

    Private Sub mnuMdbFileSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMdbFileSet.Click
        DialogMdbSet.ShowDialog()
        ' Reloads the grid from whatever database file is set once the dialog closes, provided
        ' TopMenuOpenFlag is 1.
        TopMenu_Activated(Me, EventArgs.Empty)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Close comes first so that FormClosed saves the placement and frees the lock. End alone
        ' would skip that handler.
        Me.Close()
        End
    End Sub

    Private Sub TopMenu_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim sz As Size = Me.ClientSize
        ' The grid fills the client area below a 140-pixel band for the controls above it, so it
        ' follows each resize.
        DataGridView.SetBounds(0, 140, sz.Width, sz.Height - 140)
    End Sub

    Private Sub DataGridView_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView.RowHeaderMouseClick
        ' Reads the ID from the current row rather than from e.RowIndex, which is why the Mono
        ' click path moves the current cell before calling here.
        lngOpenFormID = DataGridView.CurrentRow.Cells(0).Value.ToString()
        CustomerData.ShowDialog()
        TopMenu_Activated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Mono's DataGridView raises no RowHeaderMouseClick and leaves the current row where it was,
    ''' so there a click on a row header makes that row current and is handed on as .NET does.
    ''' </summary>
    Private Sub DataGridView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView.MouseClick
        If Not RunningOnMono Then Exit Sub
        Dim hit = DataGridView.HitTest(e.X, e.Y)
        If hit.Type <> DataGridViewHitTestType.RowHeader Then Exit Sub
        ' Column index -1 in the forwarded event args marks the row header, as a .NET row-header
        ' click does.
        DataGridView.CurrentCell = DataGridView.Rows(hit.RowIndex).Cells(0)
        DataGridView_RowHeaderMouseClick(sender, New DataGridViewCellMouseEventArgs(-1, hit.RowIndex, e.X, e.Y, e))
    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        If SearchColumn.Text = "" Then
            MessageBox.Show("検索項目を選択してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If SearchKey.Text = "" Then
            MessageBox.Show("検索するキー(文字列等)を入力してください。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim ColumnName As String = Nothing
        Dim CompNum As Short = 0

        Dim SearchString As String
        ' CompNum picks the filter shape: 0 for exact numeric equality, 1 for substring Like, 2
        ' for a one-day date range. Text typed into the box that matches no label leaves
        ' ColumnName as Nothing, and the resulting filter fails inside the Try.
        Select Case Me.SearchColumn.Text
            Case "ID"
                ColumnName = "ID"
                CompNum = 0
            Case "ランク"
                ColumnName = "Rank"
                CompNum = 1
            Case "RFM"
                ColumnName = "RFMvalue"
                CompNum = 0
            Case "顧客名"
                ColumnName = "CustomerName"
                CompNum = 1
            Case "フリガナ"
                ColumnName = "Furigana"
                CompNum = 1
            Case "性別"
                ColumnName = "Sex"
                CompNum = 1
            Case "TEL"
                ColumnName = "Tel"
                CompNum = 1
            Case "携帯TEL"
                ColumnName = "MobileTel"
                CompNum = 1
            Case "会社名"
                ColumnName = "CoName"
                CompNum = 1
            Case "所属部署"
                ColumnName = "CoDivision"
                CompNum = 1
            Case "役職"
                ColumnName = "CoTitle"
                CompNum = 1
            Case "登録日"
                ColumnName = "RegDate"
                CompNum = 2
            Case "更新日"
                ColumnName = "UpdateDate"
                CompNum = 2
        End Select
        Dim dvw As DataView = Nothing
        Try
            Select Case CompNum
                Case 0
                    ' Puts the key into the filter as typed. "12" gives "ID=12", while a
                    ' non-numeric key is read as an expression, fails, and shows the error
                    ' message.
                    dvw = New DataView(dtSetOp.Tables("CustomerList"), ColumnName & "=" & SearchKey.Text, "", DataViewRowState.CurrentRows)
                    DataGridView.DataSource = dvw
                Case 1
                    ' Single quotes are doubled so that the key stays one literal. "O'Neil" gives
                    ' "CustomerName Like '*O''Neil*'".
                    dvw = New DataView(dtSetOp.Tables("CustomerList"), ColumnName & " Like '*" & SearchKey.Text.Replace("'", "''") & "*'", "", DataViewRowState.CurrentRows)
                    DataGridView.DataSource = dvw
                Case 2
                    SearchString = SearchKey.Text
                    ' Only the length is checked here. A ten-character key that is not a valid
                    ' date fails in the DataView and reaches the Catch.
                    If SearchString.Length <> 10 Then
                        MessageBox.Show("日付を検索する場合は、YYYY/MM/DDの形式で指定してください。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Covers the whole day: "YYYY/MM/DD" becomes "RegDate>='YYYY/MM/DD 00:00:00'
                    ' AND RegDate<= 'YYYY/MM/DD 23:59:59'".
                    SearchString = ColumnName & ">='" & SearchKey.Text.Replace("'", "''") & " 00:00:00' AND " & ColumnName & "<= '" & SearchKey.Text.Replace("'", "''") & " 23:59:59'"
                    dvw = New DataView(dtSetOp.Tables("CustomerList"), SearchString, "", DataViewRowState.CurrentRows)
                    DataGridView.DataSource = dvw
            End Select
        Catch ex As Exception
            MessageBox.Show("検索条件に何らかの問題があります。", "BitMailPRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ShowAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllButton.Click
        Dim dvw As DataView
        ' An empty filter over current rows shows the whole table again and keeps the table intact
        ' for later searches.
        dvw = New DataView(dtSetOp.Tables("CustomerList"), "", "", DataViewRowState.CurrentRows)
        DataGridView.DataSource = dvw
        SearchColumn.Text = ""
        SearchKey.Text = ""
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        Dim ClickColumnData, ColumnDataType As String
        Dim ClickColumnIndex As Short
        ClickColumnIndex = DataGridView.CurrentCell.ColumnIndex
        ' Looks up the type by grid column index in the table, which holds because the grid
        ' columns are generated from the table in the same order.
        ColumnDataType = dtSetOp.Tables("CustomerList").Columns(ClickColumnIndex).DataType.ToString()
        ClickColumnData = DataGridView.CurrentCell.Value.ToString()
        If ColumnDataType = "System.DateTime" Then
            ' Cuts a date cell to its first ten characters, such as "YYYY/MM/DD" from "YYYY/MM/DD
            ' 0:00:00", which is the length the date search requires. This depends on the
            ' culture's date format.
            SearchKey.Text = Strings.Left(ClickColumnData, 10)
        Else
            SearchKey.Text = ClickColumnData
        End If


    End Sub

    Private Sub mnuCustomerDataCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomerDataCsv.Click
        Dim dbcn As OleDbConnection
        Dim dbCustomerDa As OleDbDataAdapter
        Dim strCn As String
        strCn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
        dbcn = New OleDbConnection(strCn)

        Try
            ' The warning is shown before the table is read, so it appears even when the save
            ' dialog is then cancelled.
            MessageBox.Show("出力したファイルをEXcelで開くと「SYLK: ファイル形式が正しくありません。」というメッセージが" & vbNewLine & _
                            "表示され開くことができません。" & vbNewLine & vbNewLine & _
                            "この現象は、CSVファイルの1行目の先頭のデータが「ID」で始まるためにExcelがSYLK形式のファイルと" & vbNewLine & _
                            "誤認識してしまうためです。" & vbNewLine & _
                            "ファイルは正しく出力されていますのでテキストエディタ等で開いてご利用ください。" & vbNewLine & _
                            "Excelで開く場合は、事前にテキストエディタで開き「ID」をダブルコーテーションで囲むか別名にしてください。", _
                            "CSV出力に際しての注意事項", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Dim CustomerDataSet As New DataSet("CustomerData")
            CustomerDataSet.Clear()
            dbCustomerDa = New OleDbDataAdapter("SELECT * FROM CustomerData", dbcn)
            dbCustomerDa.Fill(CustomerDataSet, "CustomerData")
            Dim SaveFileDialog As New SaveFileDialog()
            SaveFileDialog.Title = "CSV出力"
            ' FilterIndex is 1-based, so 2 selects the all-files filter. The default name is the
            ' prefix followed by today's date as yyyyMMdd.
            SaveFileDialog.FileName = "PLATCD" & Now.ToString("yyyyMMdd") & ".csv"
            SaveFileDialog.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
            SaveFileDialog.FilterIndex = 2
            SaveFileDialog.RestoreDirectory = True
            Dim FilePath As String = Nothing
            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                FilePath = SaveFileDialog.FileName
                ' Any error from ExportCSV, such as a file that cannot be written, reaches the
                ' Catch and shows the export error message.
                ExportCSV(CustomerDataSet, "CustomerData", FilePath)
            Else
                FilePath = ""
                ' Leaving on cancel skips the completion message, but the Finally still closes the
                ' connection.
                Exit Sub
            End If
            SaveFileDialog.Dispose()
            MessageBox.Show("顧客データのエクスポートが終了しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            MessageBox.Show("顧客データをCSV形式でエクスポートする際ににエラーが発生しました", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If dbcn IsNot Nothing Then
                dbcn.Close()
            End If
        End Try
    End Sub

    Private Sub mnuComeRecordCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComeRecordCsv.Click
        Dim dbcn As OleDbConnection
        Dim dbComeRecordDa As OleDbDataAdapter
        Dim strCn As String
        strCn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
        dbcn = New OleDbConnection(strCn)

        Try
            MessageBox.Show("出力したファイルをEXcelで開くと「SYLK: ファイル形式が正しくありません。」というメッセージが" & vbNewLine & _
                            "表示され開くことができません。" & vbNewLine & vbNewLine & _
                            "この現象は、CSVファイルの1行目の先頭のデータが「ID」で始まるためにExcelがSYLK形式のファイルと" & vbNewLine & _
                            "誤認識してしまうためです。" & vbNewLine & _
                            "ファイルは正しく出力されていますのでテキストエディタ等で開いてご利用ください。" & vbNewLine & _
                            "Excelで開く場合は、事前にテキストエディタで開き「ID」をダブルコーテーションで囲むか別名にしてください。", _
                            "CSV出力に際しての注意事項", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Dim ComeRecordSet As New DataSet("ComeRecord")
            ComeRecordSet.Clear()
            dbComeRecordDa = New OleDbDataAdapter("SELECT * FROM ComeRecord", dbcn)
            dbComeRecordDa.Fill(ComeRecordSet, "ComeRecord")
            Dim SaveFileDialog As New SaveFileDialog()
            SaveFileDialog.Title = "CSV出力"
            ' Same flow as the customer export, but for the ComeRecord table with its own file
            ' name prefix and messages.
            SaveFileDialog.FileName = "PLATCR" & Now.ToString("yyyyMMdd") & ".csv"
            SaveFileDialog.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
            SaveFileDialog.FilterIndex = 2
            SaveFileDialog.RestoreDirectory = True
            Dim FilePath As String = Nothing
            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                FilePath = SaveFileDialog.FileName
                ExportCSV(ComeRecordSet, "ComeRecord", FilePath)
            Else
                FilePath = ""
                Exit Sub
            End If
            SaveFileDialog.Dispose()
            MessageBox.Show("来店記録のエクスポートが終了しました。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            MessageBox.Show("来店記録をCSV形式でエクスポートする際ににエラーが発生しました", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If dbcn IsNot Nothing Then
                dbcn.Close()
            End If
        End Try
    End Sub

    Private Sub ExportCSV(ByVal DataSource As System.Data.DataSet, ByVal DataMember As String, ByVal DataTarget As String)
        Dim DataSourceTable As System.Data.DataTable
        Dim StringBuilderCSV As New System.Text.StringBuilder

        DataSourceTable = DataSource.Tables(DataMember)

        ' The header row writes column names as they are, without the quoting used for values.
        For i As Integer = 0 To DataSourceTable.Columns.Count - 1
            StringBuilderCSV.Append(DataSourceTable.Columns(i).ColumnName)
            If i < DataSourceTable.Columns.Count - 1 Then
                StringBuilderCSV.Append(",")
            End If
        Next

        StringBuilderCSV.Append(vbNewLine)

        For j As Integer = 0 To DataSourceTable.Rows.Count - 1
            For k As Integer = 0 To DataSourceTable.Columns.Count - 1
                ' Values are appended as their ToString text, and DBNull gives an empty field. A
                ' value holding a comma, a double quote or a line break is quoted, its quotes doubled.
                Dim strField As String = DataSourceTable.Rows(j).Item(k).ToString()
                ' For example, the value a,"b" is written as "a,""b""", so a comma or quote inside
                ' a value does not split the field.
                If strField.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                    strField = """" & strField.Replace("""", """""") & """"
                End If
                StringBuilderCSV.Append(strField)
                If k < DataSourceTable.Columns.Count - 1 Then
                    StringBuilderCSV.Append(",")
                End If
            Next
            StringBuilderCSV.Append(vbNewLine)
        Next

        Try
            ' Overwrites any existing file (append is False) and encodes it as Shift-JIS.
            Dim objStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(DataTarget, False, System.Text.Encoding.GetEncoding("shift-jis"))
            objStreamWriter.Write(StringBuilderCSV.ToString())
            objStreamWriter.Flush()
            objStreamWriter.Close()
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    Private Sub Button_BPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BPP.Click
        Try
            ClassRegistry.getBPPFileValue()
            ' Any failure, such as an empty stored path or a missing program, shows the
            ' installation message instead of an exception.
            Process.Start(strBPPFilePath)
        Catch ex As Exception
            MessageBox.Show("BitplusPROがインストールされているか確認してください。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Button_BMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BMP.Click
        Try
            ClassRegistry.getBMPFileValue()
            ' A stored path ending in the unnumbered executable name is rewritten to the name with
            ' 6 before the extension before it is started.
            If strBMPFilePath.EndsWith("BitMailPRO.exe") Then strBMPFilePath = strBMPFilePath.Replace("BitMailPRO.exe", "BitMailPRO6.exe")
            Process.Start(strBMPFilePath)
        Catch ex As Exception
            MessageBox.Show("BitMailPROがインストールされているか確認してください。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button_BRFM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BRFM.Click
        Try
            ClassRegistry.getBRFMFileValue()
            ' Errors are handled as in the other launch buttons: reading the path or starting it
            ' falls through to the installation message.
            Process.Start(strBRFMFilePath)
        Catch ex As Exception
            MessageBox.Show("BitRFMがインストールされているか確認してください。", "ZALLALOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
