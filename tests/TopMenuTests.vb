Imports System.IO
Imports Microsoft.Win32

''' <summary>What the main window does, from the start.</summary>
Public Class TopMenuTests
    Inherits ProgramTest

    ''' <summary>
    ''' Customers are seeded out of ID order (3, 1, 2) so that the tests can see the list's own
    ''' ordering; one has no dates at all, and one name holds an apostrophe for the search and
    ''' export tests.
    ''' </summary>
    Private Sub SeedCustomers()
        ' The apostrophe in O'Brien is doubled inside the SQL literal, and the dates go in as
        ' text, which the program reads back as DateTime values.
        Sql("INSERT INTO CustomerData (ID, CustomerName, RFMvalue, Tel, RegDate, UpdateDate) VALUES " &
            "(3, '山田花子', '5', '03-1111', NULL, NULL), (1, '山田太郎', '3', '03-2222', '2026-03-01 09:00:00', '2026-04-01 10:00:00'), (2, 'O''Brien', '5', '03-3333', '2026-03-02 00:00:00', NULL)")
    End Sub

    ''' <summary>
    ''' Writes the trial limit twice, in the two registry forms the program compares; passing two
    ''' different dates makes the copies disagree.
    ''' </summary>
    Private Sub SetTrialLimit(ByVal common As Date, ByVal plat As Date)
        ' The date's eight digits yyyyMMdd are parsed as one integer and written in base 16, so
        ' the stored value is a hex string, not a date string.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Pelvolor\Common").SetValue("4591", Convert.ToString(Int32.Parse(common.ToString("yyyyMMdd")), 16))
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Pelvolor\PLAT")
        ' Year, month and day go under the names 100, 010 and 001, each written in base 2; for
        ' example, month 5 is stored as "101".
        key.SetValue("100", Convert.ToString(plat.Year, 2))
        key.SetValue("010", Convert.ToString(plat.Month, 2))
        key.SetValue("001", Convert.ToString(plat.Day, 2))
    End Sub

    ''' <summary>
    ''' Every listed control must be disabled; a single enabled one fails the test and names the
    ''' control.
    ''' </summary>
    Private Sub AssertLocked()
        Ui.Run(Sub()
                   Dim t = Forms.TopMenu
                   ' Items are typed Object so that Enabled and Name resolve late, because menu
                   ' items and controls share no base type with both members.
                   For Each c As Object In New Object() {t.mnuFile, t.mnuEstablish, t.Button_CustomerDataOpen, t.DataGridView, t.SearchColumn, t.SearchKey, t.SearchButton, t.ShowAllButton, t.Button_BPP, t.Button_BMP, t.Button_BRFM}
                       Assert.False(CBool(c.Enabled), c.Name & " is not locked")
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstStartAsksAgreementSetsUpTrialAndListsCustomers()
        ' The customers go in before the first start, so the first load must already list them.
        SeedCustomers()
        Dim said = FirstStart()
        ' Two entries match the two answers FirstStart gives: the agreement and the trial notice.
        Assert.Equal(2, said.Count)
        Ui.Run(Sub()
                   Assert.Equal(1, ClassRegistry.getLicensingValue())
                   Assert.Equal(1, ClassRegistry.getStateValue())
                   ' The first start sets the trial limit to 30 days from today.
                   Assert.Equal(Today.AddDays(30), ClassRegistry.getTrialLimitValue())
                   Assert.Equal("Version 1.0.0", Forms.TopMenu.TopLabelVersion.Text)
                   Dim grid = Forms.TopMenu.DataGridView
                   Assert.Equal(13, grid.Columns.Count)
                   Assert.Equal("顧客名", grid.Columns(3).HeaderText)
                   ' The cell holds a DateTime, although the seed stored text with a time of day.
                   Assert.Equal(New DateTime(2026, 3, 1, 9, 0, 0), grid.Rows(0).Cells(11).Value)
                   ' The formatted value adds the weekday in parentheses, from the column format
                   ' "yyyy/MM/dd (ddd)" checked in the search test.
                   Assert.Equal("2026/03/01 (日)", grid.Rows(0).Cells(11).FormattedValue)
               End Sub)
        ' IDs come back as 1, 2, 3 though they were seeded as 3, 1, 2, so the list is ordered by
        ' ID.
        Assert.Equal({1, 2, 3}, ListedIDs())
        ' Single fails unless exactly one note row exists, the one written for this user, machine
        ' and trial limit.
        Dim note = Sql("SELECT LoginUserName, ComputerName, TrialLimitDate FROM MSysACEpl").Single()
        Assert.Equal(Environment.UserName, note(0))
        Assert.Equal(Environment.MachineName, note(1))
        ' Sql returns DATETIME columns as stored text, so only the leading yyyy-MM-dd part is
        ' compared.
        Assert.StartsWith(Today.AddDays(30).ToString("yyyy-MM-dd"), CStr(note(2)))

        ' A second start: no agreement and no second trial, the notice and the same list.
        said = Restart(TrialNotice)
        ' Only the trial notice appears now: the agreement is not asked again.
        Assert.Single(said)
        Assert.Equal({1, 2, 3}, ListedIDs())
        ' The second start adds no second note row.
        Assert.Single(Sql("SELECT * FROM MSysACEpl"))
    End Sub

    <Fact>
    Public Sub ExpiredTrialShowsTrialEndAndLocks()
        ' FirstStart runs first, so the agreement and trial are already set up before the registry
        ' is overwritten.
        FirstStart()
        ' Both copies are set to yesterday and agree, so the start sees an expired trial rather
        ' than a mismatch.
        SetTrialLimit(Today.AddDays(-1), Today.AddDays(-1))
        Dim said = Restart(Ui.Use(Of DialogTrialEnd)(Sub(f) Ui.Click(f.OK_Button)))
        ' The trial-end dialog is the only window, reported as its title followed by an empty
        ' text.
        Assert.Equal("ZALLALOR 試用期間終了のご案内: ", said.Single())
        AssertLocked()
    End Sub

    <Fact>
    Public Sub DisagreeingTrialLimitsLockWithMessage()
        FirstStart()
        ' The copies differ by one day and both lie in the future, so only their disagreement can
        ' cause the lock.
        SetTrialLimit(Today.AddDays(10), Today.AddDays(11))
        ' The one message box is answered with OK.
        Dim said = Restart(Ui.Reply(DialogResult.OK))
        Assert.Equal("ZALLALOR: レジストリの情報が正しくないためライセンス登録モードでプログラムを起動します。", said.Single())
        AssertLocked()
    End Sub

    <Fact>
    Public Sub ClosingSavesWindowPlacementAndStartRestoresIt()
        ' Settings kept by a start that never closed hold no placement yet: the start takes the
        ' default one, maximized.
        Registry.CurrentUser.CreateSubKey("Software\Pelvolor\ZALLALOR\Setting").Close()
        FirstStart()
        ' "2" is FormWindowState.Maximized as a number: the default placement the start takes when
        ' none is stored.
        Assert.Equal("2", strArrayWP(0))
        Ui.Run(Sub()
                   Forms.TopMenu.WindowState = FormWindowState.Normal
                   Forms.TopMenu.SetBounds(30, 40, 800, 600)
               End Sub)
        ' Restart closes the main window, which saves the placement, and then starts again so the
        ' saved placement is restored.
        Restart(TrialNotice)
        Ui.Run(Sub()
                   ' The stored string is the window state, then x, y, width and height; the
                   ' leading 0 is FormWindowState.Normal.
                   Assert.Equal("0,30,40,800,600", ClassRegistry.getWindowPos())
                   Assert.Equal(FormWindowState.Normal, Forms.TopMenu.WindowState)
                   Assert.Equal(New Drawing.Rectangle(30, 40, 800, 600), Forms.TopMenu.Bounds)
               End Sub)
    End Sub

    ''' <summary>The list's columns: header, width and format, as TopMenu_Load sets them.</summary>
    Private Function ListColumns() As String()
        ' Set inside the UI call and read after it returns, so the strings are built on the UI
        ' thread.
        Dim look As String() = Nothing
        ' Each column is rendered as header|width|format, so whole column sets compare in one
        ' assert before and after a reload.
        Ui.Run(Sub() look = Forms.TopMenu.DataGridView.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText & "|" & c.Width & "|" & c.DefaultCellStyle.Format).ToArray())
        Return look
    End Function

    ''' <summary>
    ''' Typing and clicking run inside Ui.Answer, so any message box the search raises can be
    ''' answered by the given answers.
    ''' </summary>
    Private Function Search(ByVal column As String, ByVal key As String, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Return Ui.Answer(Sub()
                             Forms.TopMenu.SearchColumn.Text = column
                             Forms.TopMenu.SearchKey.Text = key
                             Ui.Click(Forms.TopMenu.SearchButton)
                         End Sub, answers)
    End Function

    <Fact>
    Public Sub SearchComparesByColumnKindAndShowAllClears()
        SeedCustomers()
        FirstStart()
        Dim designed = ListColumns()
        ' Columns 3 and 11 are the customer name and the registration date; the date carries the
        ' weekday format.
        Assert.Equal({"顧客名|95|", "登録日|100|yyyy/MM/dd (ddd)"}, {designed(3), designed(11)})
        ' The ID column compares numbers: key "2" lists only customer 2.
        Search("ID", "2")
        Assert.Equal({2}, ListedIDs())
        ' A search rebuilds the list but keeps the headers, widths and formats.
        Assert.Equal(designed, ListColumns())
        ' RFM values are stored as text '5', and both customers with that value match.
        Search("RFM", "5")
        Assert.Equal({2, 3}, ListedIDs())
        ' A partial name matches both names that begin with it.
        Search("顧客名", "山田")
        Assert.Equal({1, 3}, ListedIDs())
        ' The quote in the key does not break the query, and O'Brien is found.
        Search("顧客名", "O'B")
        Assert.Equal({2}, ListedIDs())
        ' Customer 1's stored date has a time of day, yet a date-only key matches it, so the date
        ' search ignores the time.
        Search("登録日", "2026/03/01")
        Assert.Equal({1}, ListedIDs())
        ' The weekday format survives a filtered reload.
        Ui.Run(Sub() Assert.Equal("2026/03/01 (日)", Forms.TopMenu.DataGridView.Rows(0).Cells(11).FormattedValue))
        Ui.Run(Sub() Ui.Click(Forms.TopMenu.ShowAllButton))
        Assert.Equal({1, 2, 3}, ListedIDs())
        Assert.Equal(designed, ListColumns())
        ' Concatenating both boxes checks in one assert that each was cleared.
        Ui.Run(Sub() Assert.Equal("", Forms.TopMenu.SearchColumn.Text & Forms.TopMenu.SearchKey.Text))
    End Sub

    <Fact>
    Public Sub SearchExplainsWhatIsWrong()
        SeedCustomers()
        FirstStart()
        ' No column chosen: the search stops with one message.
        Assert.Equal("検索: 検索項目を選択してください。", Search("", "x", Ui.Reply(DialogResult.OK)).Single())
        ' An empty key is refused before any query runs.
        Assert.Equal("検索: 検索するキー(文字列等)を入力してください。", Search("ID", "", Ui.Reply(DialogResult.OK)).Single())
        ' The month has one digit, so the key is refused as not in YYYY/MM/DD form.
        Assert.Equal("ZALLALOR: 日付を検索する場合は、YYYY/MM/DDの形式で指定してください。", Search("更新日", "2026/4/1", Ui.Reply(DialogResult.OK)).Single())
        ' A non-numeric key for the numeric ID column ends in the general failure message.
        Assert.Equal("BitMailPRO: 検索条件に何らかの問題があります。", Search("ID", "abc", Ui.Reply(DialogResult.OK)).Single())
        ' None of the refused searches changed the list.
        Assert.Equal({1, 2, 3}, ListedIDs())
    End Sub

    <Fact>
    Public Sub DoubleClickedCellGoesToTheKey()
        SeedCustomers()
        FirstStart()
        Ui.Run(Sub()
                   Dim grid = Forms.TopMenu.DataGridView
                   ' Column 3 is a text cell and column 11 a date cell, so both kinds of copy are
                   ' checked.
                   For Each cell In {3, 11}
                       grid.CurrentCell = grid.Rows(0).Cells(cell)
                       ' The protected handler is raised directly, as a real double click would
                       ' raise it on the current cell.
                       Ui.Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(cell, 0))
                       ' The date cell gives yyyy/MM/dd without the weekday, the form that the
                       ' date search accepts.
                       Assert.Equal(If(cell = 3, "山田太郎", "2026/03/01"), Forms.TopMenu.SearchKey.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub LedgerOpensFromButtonAndRowHeaderAndListReloadsAfter()
        SeedCustomers()
        FirstStart()
        Dim shown As New List(Of String)
        ' Records the ledger's ID and position label, then appends 様 and closes, so the reload on
        ' close can be seen in the list.
        Dim rename = Ui.Use(Of CustomerData)(Sub(f)
                                                 shown.Add(f.ID.Text & " " & f.lblNavLocation.Text)
                                                 f.CustomerName.Text &= "様"
                                                 f.Close()
                                             End Sub)
        ' The button opens the ledger at the current row, which is customer 1.
        Ui.Answer(Sub() Ui.Click(Forms.TopMenu.Button_CustomerDataOpen), rename)
        ' A click of the mouse on the header of customer 3's row, while customer 1's row is current.
        Ui.Answer(Sub()
                      Dim grid = Forms.TopMenu.DataGridView
                      ' The current row is still the first, so opening customer 3 must come from
                      ' the clicked header, not from the current row.
                      Assert.Equal(0, grid.CurrentCellAddress.Y)
                      ' Row index 2 is customer 3, because the list is ordered by ID.
                      Dim row = grid.GetRowDisplayRectangle(2, False)
                      ' x is half the row-header width and y is the middle of that row, which
                      ' lands inside the third row's header.
                      Dim click As New MouseEventArgs(MouseButtons.Left, 1, grid.RowHeadersWidth \ 2, row.Y + row.Height \ 2, 0)
                      ' Down, click and up are raised in the order a real mouse click produces
                      ' them.
                      Ui.Raise(grid, "OnMouseDown", click)
                      Ui.Raise(grid, "OnMouseClick", click)
                      Ui.Raise(grid, "OnMouseUp", click)
                  End Sub, rename)
        ' Each entry is the ID and then the position among three; for example, "3 3 / 3" is
        ' customer 3 at position 3.
        Assert.Equal({"1 1 / 3", "3 3 / 3"}, shown)
        Ui.Run(Sub()
                   ' Both renames show in the list, so it reloaded after each ledger closed.
                   Assert.Equal("山田太郎様", Forms.TopMenu.DataGridView.Rows(0).Cells(3).Value)
                   Assert.Equal("山田花子様", Forms.TopMenu.DataGridView.Rows(2).Cells(3).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' The menu item is passed as a function, so it is read only when the export runs, after the
    ''' start has created the window.
    ''' </summary>
    Private Function Export(ByVal menu As Func(Of ToolStripMenuItem)) As String()
        Dim csv As String = TempFile(".csv")
        ' The answers go in order: OK to the notice, the file typed into the save dialog, then OK
        ' to the completion message.
        Dim said = Ui.Answer(Sub() menu().PerformClick(), Ui.Reply(DialogResult.OK), ChooseFile(csv), Ui.Reply(DialogResult.OK))
        Assert.StartsWith("CSV出力に際しての注意事項: ", said(0))
        ' The save dialog reports only its title, so the trailing separator is trimmed off.
        Assert.Equal("CSV出力", said(1).TrimEnd(" "c, ":"c))
        Assert.EndsWith("のエクスポートが終了しました。", said(2))
        ' The file is decoded as Shift-JIS and split on CRLF; RemoveEmptyEntries drops the empty
        ' piece after the last line break.
        Dim lines = File.ReadAllText(csv, Text.Encoding.GetEncoding("shift-jis")).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        File.Delete(csv)
        Return lines
    End Function

    <Fact>
    Public Sub ExportsCustomersAsShiftJisCsv()
        SeedCustomers()
        Sql("UPDATE CustomerData SET CoName='山田商事, ""本社""' WHERE ID=1")
        FirstStart()
        Dim lines = Export(Function() Forms.TopMenu.mnuCustomerDataCsv)
        ' The header line uses the table's field names in table order.
        Assert.StartsWith("ID,SendCheck,SendTest,SendException,Rank,RFMvalue,CustomerName,", lines(0))
        ' One header line plus the three customers.
        Assert.Equal(4, lines.Length)
        Assert.StartsWith("1,False,False,False,,3,山田太郎,", lines(1))
        ' A field with a comma and quotes is enclosed in quotes, and each inner quote is doubled.
        Assert.Contains(",03-2222,,,""山田商事, """"本社"""""",", lines(1))
    End Sub

    <Fact>
    Public Sub ExportsVisitsAsShiftJisCsv()
        ' No RecID is given, yet the export shows RecID 1.
        Sql("INSERT INTO ComeRecord (ID, ComeDateTime, Place, NumberPerson, TotalPayment, RecMemo) VALUES (1, '2026-05-01 19:00:00', '本店', 2, 1200, 'メモ')")
        FirstStart()
        Dim lines = Export(Function() Forms.TopMenu.mnuComeRecordCsv)
        ' The visit time is written as yyyy/MM/dd HH:mm:ss.
        Assert.Equal({"RecID,ID,ComeDateTime,Place,NumberPerson,TotalPayment,RecMemo", "1,1,2026/05/01 19:00:00,本店,2,1200,メモ"}, lines)
    End Sub

    <Fact>
    Public Sub DatabaseSettingKeepsPathAndPasswordAndReloads()
        FirstStart()
        ' A second copy of the database holds only customer 7, so a changed list proves the
        ' switch.
        Dim other As String = TempFile(".mdb")
        File.Copy(Database, other)
        Sql("INSERT INTO CustomerData (ID, CustomerName) VALUES (7, '別店舗')", other)
        Dim said = Ui.Answer(Sub() Forms.TopMenu.mnuMdbFileSet.PerformClick(),
                             Ui.Use(Of DialogMdbSet)(Sub(f)
                                                         ' A path that does not exist comes first and gives
                                                         ' the not-found message; the dialog stays open for
                                                         ' the second OK.
                                                         f.MdbFileName.Text = other & ".missing"
                                                         Ui.Click(f.OK_Button)
                                                         ' The real path and a password are then accepted.
                                                         f.MdbFileName.Text = other
                                                         f.MdbPasswd.Text = "pass1"
                                                         Ui.Click(f.OK_Button)
                                                     End Sub),
                             Ui.Reply(DialogResult.OK))
        ' said(1) is the not-found message, shown while the setting dialog is still open.
        Assert.Equal("ZALLALOR: 指定されたMDBファイルが見つかりません。", said(1))
        ' The list reloads from the new database as soon as the setting is accepted.
        Assert.Equal({7}, ListedIDs())
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Pelvolor\ZALLALOR\File")
        Assert.Equal(other, key.GetValue("Database"))
        ' The password is not kept in the registry as typed.
        Assert.NotEqual("pass1", key.GetValue("Passwd"))
        Dim ledger As String = Nothing
        ' The ledger opened after the switch also reads from the new database.
        Ui.Answer(Sub() Ui.Click(Forms.TopMenu.Button_CustomerDataOpen), Ui.Use(Of CustomerData)(Sub(f)
                                                                                                    ledger = f.CustomerName.Text
                                                                                                    f.Close()
                                                                                                End Sub))
        Assert.Equal("別店舗", ledger)
        Restart(TrialNotice)
        ' After a restart the stored password is read back as typed, so the stored form is turned
        ' back on start.
        Assert.Equal("pass1", strMDBPasswd)
        Assert.Equal({7}, ListedIDs())
        File.Delete(other)
    End Sub

    ''' <summary>
    ''' Fills the registration form and presses OK; a refused entry leaves the form open, so it is
    ''' closed, and the extra answers handle messages.
    ''' </summary>
    Private Function Register(ByVal name As String, ByVal pin As String, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Return Ui.Answer(Sub() Forms.TopMenu.mnuRegUser.PerformClick(),
                         {Ui.Use(Of RegUser)(Sub(f)
                                                 f.RegistrationName.Text = name
                                                 f.RegistrationGroup.Text = "本店"
                                                 f.RegistrationCode.Text = pin
                                                 Ui.Click(f.OkButton)
                                                 ' Only a form still visible is closed, because
                                                 ' accepted input already closed it.
                                                 If f.Visible Then f.Close()
                                             End Sub)}.Concat(answers).ToArray())
    End Function

    <Fact>
    Public Sub UserRegistrationChecksAndEnablesSerialMenu()
        FirstStart()
        Ui.Run(Sub() Assert.False(Forms.TopMenu.mnuRegKey.Enabled))
        ' A name of only a space counts as not entered.
        Assert.EndsWith("ユーザー名が入力されていません", Register(" ", "1234", Ui.Reply(DialogResult.OK))(1))
        Assert.EndsWith("暗証番号が入力されていません", Register("山田", "", Ui.Reply(DialogResult.OK))(1))
        ' A PIN of two digits is refused as wrong.
        Assert.EndsWith("入力された暗証番号が正しくありません", Register("山田", "12", Ui.Reply(DialogResult.OK))(1))
        Ui.Run(Sub() Assert.False(Forms.TopMenu.mnuRegKey.Enabled))
        ' With valid input the form is the only window; no message follows.
        Assert.Single(Register("山田", "1234"))
        Ui.Run(Sub() Assert.True(Forms.TopMenu.mnuRegKey.Enabled))
        Restart(TrialNotice)
        ' The restart loads name, group and PIN from the registry into the globals.
        Assert.Equal({"山田", "本店", "1234"}, {RegUserName, RegGroupName, RegCodeNumber})
        ' The PIN is stored in a form different from the one typed.
        Assert.NotEqual("1234", Registry.CurrentUser.OpenSubKey("Software\Pelvolor\ZALLALOR\Master").GetValue("Code"))
        Ui.Run(Sub() Assert.True(Forms.TopMenu.mnuRegKey.Enabled))
    End Sub

    <Fact>
    Public Sub WrongOrIncompleteSerialIsRefused()
        FirstStart()
        Register("山田", "1234")
        ' Two cases: all three parts filled but wrong, and the middle part left empty.
        For Each keys In {({"ABCDE", "FGHIJ", "KLMNOPQR"}), ({"ABCDE", "", "KLMNOPQR"})}
            Dim said = Ui.Answer(Sub() Forms.TopMenu.mnuRegKey.PerformClick(),
                                 Ui.Use(Of RegLicense)(Sub(f)
                                                           f.SerialKey1.Text = keys(0)
                                                           f.SerialKey2.Text = keys(1)
                                                           f.SerialKey3.Text = keys(2)
                                                           Ui.Click(f.OK_Button)
                                                           ' Cancel closes the form after the refused OK.
                                                           Ui.Click(f.Cancel_Button)
                                                       End Sub),
                                 Ui.Reply(DialogResult.OK))
            ' An empty part gives the not-entered message; a full but wrong key gives the
            ' incorrect message.
            Assert.EndsWith(If(keys(1) = "", "シリアル番号が入力されていません", "入力されたシリアル番号が正しくありません"), said(1))
        Next
        ' No refused key is written, and the mode stays 0.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Pelvolor\ZALLALOR\Master").GetValue("Key1"))
        Assert.Equal(0, ModeFlag)
        Ui.Run(Sub() Assert.True(Forms.TopMenu.mnuRegKey.Enabled))
    End Sub

    <Fact>
    Public Sub VersionShowsNameAndVersion()
        FirstStart()
        Dim texts As String = Nothing
        Ui.Answer(Sub() Forms.TopMenu.mnuVersion.PerformClick(), Ui.Use(Of AboutVersion)(Sub(f)
                                                                                          texts = f.LabelProductName.Text & " " & f.LabelVersion.Text
                                                                                          Ui.Click(f.OK_Button)
                                                                                      End Sub))
        ' The about box shows four version parts, where the main window's label shows three.
        Assert.Equal("ZALLALOR Version 1.0.0.0", texts)
    End Sub

    ''' <summary>Runs xdotool on the test's display and returns what it printed.</summary>
    Private Shared Function Xdotool(ByVal arguments As String) As String
        ' Output is read to the end before WaitForExit, so a full pipe cannot block xdotool while
        ' the test waits for it.
        Dim run = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
        Dim output = run.StandardOutput.ReadToEnd()
        run.WaitForExit()
        Return output.Trim()
    End Function

    ''' <summary>The visible windows whose titles begin with ZALLALOR, in any process.</summary>
    Private Shared Function ProgramWindows() As String()
        ' The ^ anchors the title's start, and xdotool prints one window id per line.
        Return Xdotool("search --onlyvisible --name ^ZALLALOR").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Starts the program in a process of its own, as its users start it, and waits for the first
    ''' window that it opens; that window's title is returned once Enter has been pressed in it.
    ''' </summary>
    Private Shared Function StartAndPressEnter(ByRef program As Process) As String
        ' Windows already open before the start are noted, so only a window of the new process
        ' counts.
        Dim before = ProgramWindows()
        program = Process.Start(New ProcessStartInfo("mono", "ZALLALOR.exe") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Up to 300 tries, 100 ms apart: about 30 seconds plus the time the xdotool calls take.
        For i As Integer = 1 To 300
            Dim window = ProgramWindows().Except(before).FirstOrDefault()
            If window IsNot Nothing Then
                Dim title = Xdotool("getwindowname " & window)
                ' A short pause lets the window take keyboard input before Enter is sent.
                Threading.Thread.Sleep(500)
                Xdotool("key --window " & window & " Return")
                Return title
            End If
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SecondStartIsRefusedWhileTheFirstRuns()
        FirstStart()
        Dim second As Process = Nothing, third As Process = Nothing
        Try
            ' The refused start shows a window titled only ZALLALOR and ends after Enter, while
            ' the first window stays.
            Assert.Equal("ZALLALOR", StartAndPressEnter(second))
            Assert.True(second.WaitForExit(20000), "The second start did not end.")
            Ui.Run(Sub() Assert.True(Forms.TopMenu.Visible))
            ' Once the first has ended, a start works again: past the trial notice it keeps running.
            Ui.Run(Sub() Forms.TopMenu.Close())
            ' With the first closed, a new start reaches the trial notice, and after Enter it
            ' keeps running.
            Assert.Equal("ZALLALOR 試用期間のご案内", StartAndPressEnter(third))
            Assert.False(third.WaitForExit(3000), "The start after the first had ended did not run.")
        Finally
            ' Leftover processes are killed, so no program outlives the test.
            For Each program In {second, third}
                If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndLinksGoToTheDesktopOpener()
        Dim opened = Opener()
        FirstStart()
        Ui.Run(Sub()
                   Forms.TopMenu.mnuHelpFile.PerformClick()
                   Forms.TopMenu.mnuHome.PerformClick()
                   Forms.TopMenu.mnuSerial.PerformClick()
               End Sub)
        ' The three openers run side by side, so they may write in any order.
        Dim lines = Written(opened, 3).OrderBy(Function(l) l.Length).ToArray()
        ' Sorting by length puts the two web addresses first and the help file's path, the
        ' longest, last.
        Assert.Equal({"http://www.sample-soft.example/", "http://www.sample-soft.example/software/zallalor/zallalor.html"}, lines.Take(2))
        Assert.EndsWith("/ZALLALOR.chm", lines(2))
    End Sub

    <Fact>
    Public Sub SiblingProgramsStartFromRegistryPathsOrSayTheyAreMissing()
        FirstStart()
        Dim said = Ui.Answer(Sub()
                                 Ui.Click(Forms.TopMenu.Button_BPP)
                                 Ui.Click(Forms.TopMenu.Button_BMP)
                                 Ui.Click(Forms.TopMenu.Button_BRFM)
                             End Sub, Ui.Reply(DialogResult.OK), Ui.Reply(DialogResult.OK), Ui.Reply(DialogResult.OK))
        ' Each message names the missing program between its tenth character and the first が.
        Assert.Equal({"BitplusPRO", "BitMailPRO", "BitRFM"}, said.Select(Function(s) s.Substring(10, s.IndexOf("が") - 10)))
        Dim dir As String = Path.Combine(Path.GetTempPath(), "zallalor-siblings")
        Directory.CreateDirectory(dir)
        Dim started As String = Path.Combine(dir, "started")
        File.Delete(started)
        Script(Path.Combine(dir, "BitplusPro.exe"), "echo BPP >> " & started)
        Script(Path.Combine(dir, "BitMailPRO6.exe"), "echo BMP >> " & started)
        Script(Path.Combine(dir, "BitRFM.exe"), "echo BRFM >> " & started)
        ' The registry values take three forms: a directory, a path whose file name differs from
        ' the script's, and the script's exact path.
        Registry.CurrentUser.CreateSubKey("Software\Pelvolor\BitplusPRO9\FilePath").SetValue("Program", dir)
        Registry.CurrentUser.CreateSubKey("Software\Pelvolor\BitMailPRO7\FilePath").SetValue("Program", Path.Combine(dir, "BitMailPRO.exe"))
        Registry.CurrentUser.CreateSubKey("Software\Pelvolor\BitRFM2\FilePath").SetValue("Program", Path.Combine(dir, "BitRFM.exe"))
        Assert.Empty(Ui.Answer(Sub()
                                   Ui.Click(Forms.TopMenu.Button_BPP)
                                   Ui.Click(Forms.TopMenu.Button_BMP)
                                   Ui.Click(Forms.TopMenu.Button_BRFM)
                               End Sub))
        ' The three start side by side, so the tags are sorted before they are compared.
        Assert.Equal({"BMP", "BPP", "BRFM"}, Written(started, 3).OrderBy(Function(l) l).ToArray())
    End Sub
End Class
