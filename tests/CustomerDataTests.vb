Imports System.ComponentModel

''' <summary>What the customer ledger does, opened from the main window as a user opens it.</summary>
Public Class CustomerDataTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each test starts from these master rows, which the ledger's combo boxes load: two staff
    ''' names and two ranks in display order, and one entry each for e-mail reception, contact
    ''' method and contact place.
    ''' </summary>
    Public Sub New()
        Sql("INSERT INTO MTStaff (DisplayName, DisplayOrder) VALUES ('佐藤', 1), ('鈴木', 2)")
        Sql("INSERT INTO MTRank (DisplayName, DisplayOrder) VALUES ('A', 1), ('B', 2)")
        Sql("INSERT INTO MTEmailReception (DisplayName, DisplayOrder) VALUES ('受信する', 1)")
        Sql("INSERT INTO MTContactMethod (DisplayName, DisplayOrder) VALUES ('電話', 1)")
        Sql("INSERT INTO MTContactPlace (DisplayName, DisplayOrder) VALUES ('自宅', 1)")
    End Sub

    ''' <summary>
    ''' Customer 1 has full data, two visits and one order per visit. Customer 2 has partial data
    ''' and no visits. Customer 3 has only a name.
    ''' </summary>
    Private Sub SeedCustomers()
        Sql("INSERT INTO CustomerData (ID, CustomerName, Furigana, Sex, Rank, SalesStaff, SendCheck, RegDate, OtherMemo) VALUES " &
            "(1, '山田太郎', 'ヤマダタロウ', '男性', 'A', '鈴木', 1, '2026-03-01 00:00:00', 'メモ'), (2, '佐藤花子', NULL, '女性', 'B', '佐藤', 0, '2026-03-05 00:00:00', NULL), (3, '鈴木一郎', NULL, NULL, NULL, NULL, 0, NULL, NULL)")
        ' Visit 2 on 5/3 is newer than visit 1 on 5/1, which is why the visit grid lists 支店 before
        ' 本店 and selects it first.
        Sql("INSERT INTO ComeRecord (RecID, ID, ComeDateTime, Place, NumberPerson, TotalPayment) VALUES (1, 1, '2026-05-01 19:00:00', '本店', 2, 1200), (2, 1, '2026-05-03 19:00:00', '支店', 3, 800)")
        ' Order 1 (OrderClass 0) belongs to visit 1 and order 2 (OrderClass 1) to visit 2. Only
        ' the selected visit's orders show, so ビール appears alone at first.
        Sql("INSERT INTO OrderRecord (OrderID, ID, RecID, OrderClass, OrderDetail, Price, Amount) VALUES (1, 1, 1, 0, '刺身', 1000, 1), (2, 1, 2, 1, 'ビール', 500, 2)")
    End Sub

    ''' <summary>Opens the ledger from the main window's button, does the steps in it and closes it.</summary>
    Private Function Ledger(ByVal steps As Action(Of CustomerData), ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        ' The main window's button is clicked inside Ui.Answer. The first answer handles the
        ' CustomerData form, and the caller's answers follow in order for each dialog the steps
        ' raise. Tests read the messages shown from the returned list, as said(1).
        Return Ui.Answer(Sub() Ui.Click(Forms.TopMenu.Button_CustomerDataOpen),
                         {Ui.Use(Of CustomerData)(Sub(f)
                                                      steps(f)
                                                      ' A step may already have closed the form, as the
                                                      ' delete test does when the last customer goes, so
                                                      ' Close runs only while it is still visible.
                                                      If f.Visible Then f.Close()
                                                  End Sub)}.Concat(answers).ToArray())
    End Function

    ''' <summary>Types into a grid cell as a person does: the cell clicked, the text typed and Enter (or another key) pressed.</summary>
    Private Shared Sub TypeInto(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String, Optional ByVal key As Keys = Keys.Enter)
        ' The grid is focused first so it edits as the active control. BeginEdit(True) selects all
        ' text, so the typed text replaces what the cell held.
        grid.Focus()
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' The key commits or cancels the edit through PressKey: Enter moves to the next row, and
        ' Tab stays on the row.
        PressKey(grid, key)
    End Sub

    ''' <summary>A key pressed in a grid, through the grid's own key processing.</summary>
    Private Shared Sub PressKey(ByVal grid As DataGridView, ByVal key As Keys)
        ' ProcessDialogKey is protected, so it is reached by reflection. It runs the grid's own
        ' Enter, Tab and Escape handling, as a real keypress would.
        grid.GetType().GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {key})
        ' Pumping lets work queued by the key finish before the test checks the grid or the
        ' tables.
        Ui.Pump()
    End Sub

    ''' <summary>Types into a box and leaves it, as a person does before pressing a button.</summary>
    Private Shared Sub Enter(ByVal box As Control, ByVal text As String)
        box.Text = text
        ' Raising Validating and Validated by hand acts as focus leaving the box, so the handlers
        ' see the new text before the next button is pressed.
        Ui.Raise(box, "OnValidating", New CancelEventArgs())
        Ui.Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    Private Shared Sub PressDelete(ByVal grid As DataGridView, ByVal ParamArray rows() As Integer)
        ' Only the listed rows are selected before the Delete key-up reaches the grid's handler.
        ' In these tests each press asks one confirmation, which the caller answers Yes.
        grid.ClearSelection()
        For Each row As Integer In rows
            grid.Rows(row).Selected = True
        Next
        Ui.Raise(grid, "OnKeyUp", New KeyEventArgs(Keys.Delete))
    End Sub

    Private Shared Function Column(ByVal grid As DataGridView, ByVal index As Integer) As String()
        ' Rows with no bound item, and the new-row placeholder, are left out. The text is the
        ' cell's formatted value, so an empty grid gives an empty array.
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.DataBoundItem IsNot Nothing AndAlso Not r.IsNewRow).Select(Function(r) CStr(r.Cells(index).FormattedValue)).ToArray()
    End Function

    <Fact>
    Public Sub EmptyDatabaseGetsABlankCustomer()
        ' With an empty CustomerData table, opening the ledger makes one blank customer, shown as
        ' 1 of 1, and that customer is stored.
        FirstStart()
        Ledger(Sub(f) Assert.Equal("1 / 1", f.lblNavLocation.Text))
        Assert.Single(Sql("SELECT ID FROM CustomerData"))
    End Sub

    <Fact>
    Public Sub LoadShowsCustomerListsVisitsOrdersAndTotal()
        SeedCustomers()
        ' A visit whose payment is empty counts as 0.
        Sql("INSERT INTO ComeRecord (RecID, ID, ComeDateTime, Place, NumberPerson, TotalPayment) VALUES (3, 1, '2026-04-01 19:00:00', '出前', 1, NULL)")
        FirstStart()
        Ledger(Sub(f)
                   ' The first customer by ID opens first, as 1 of 3, with every seeded field
                   ' shown in its box.
                   Assert.Equal({"1", "1 / 3", "山田太郎", "ヤマダタロウ", "男性", "A", "鈴木", "メモ"}, {f.ID.Text, f.lblNavLocation.Text, f.CustomerName.Text, f.Furigana.Text, f.Sex.Text, f.Rank.Text, f.SalesStaff.Text, f.OtherMemo.Text})
                   Assert.True(f.SendCheck.Checked)
                   ' The stored text '2026-03-01 00:00:00' comes back as a date, and only its date
                   ' part is compared.
                   Assert.Equal(#3/1/2026#, f.RegDate.Value.Date)
                   Assert.Equal({"佐藤", "鈴木"}, f.SalesStaff.Items.Cast(Of String)())
                   Assert.Equal({"A", "B"}, f.Rank.Items.Cast(Of String)())
                   Assert.Equal({"受信する", "電話", "自宅"}, {f.EmailReception.Items(0), f.ContactMethod.Items(0), f.ContactPlace.Items(0)})
                   ' Visits are listed newest first: 5/3 支店, 5/1 本店, then 4/1 出前.
                   Assert.Equal({"支店", "本店", "出前"}, Column(f.DataGridView1, 1))
                   Assert.Equal({"ビール"}, Column(f.DataGridView2, 1))
                   Assert.Equal(True, f.DataGridView2.Rows(0).Cells(0).Value)
                   ' The total sums TotalPayment over all visits: 1200 + 800 + NULL taken as 0 =
                   ' 2000, formatted as currency in the current culture.
                   Assert.Equal(2000L.ToString("C"), f.txtTotalPrice.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryMoveSavesTheShownCustomer()
        SeedCustomers()
        FirstStart()
        ' The stored names are read in ID order, so each check shows what the navigation steps so
        ' far have saved.
        Dim names = Function() Sql("SELECT CustomerName FROM CustomerData ORDER BY ID").Select(Function(r) CStr(r(0))).ToArray()
        Ledger(Sub(f)
                   Enter(f.CustomerName, "一")
                   ' Moving saves the shown customer first: 一 is stored for customer 1 before
                   ' customer 2 is shown.
                   Ui.Click(f.btnNavNext)
                   Assert.Equal({"2 / 3", "佐藤花子"}, {f.lblNavLocation.Text, f.CustomerName.Text})
                   ' Customer 2 has no visits, so the visit grid reloads empty.
                   Assert.Empty(Column(f.DataGridView1, 1))
                   Enter(f.CustomerName, "二")
                   Ui.Click(f.btnNavLast)
                   Assert.Equal("3 / 3", f.lblNavLocation.Text)
                   Enter(f.CustomerName, "三")
                   ' Moving from 3 back to 2 saves 三, so all three edits are stored by now.
                   Ui.Click(f.btnNavPrev)
                   Assert.Equal("2 / 3", f.lblNavLocation.Text)
                   Assert.Equal({"一", "二", "三"}, names())
                   Ui.Click(f.btnNavFirst)
                   Assert.Equal({"1 / 3", "一"}, {f.lblNavLocation.Text, f.CustomerName.Text})
                   ' Customer 1's two visits reload on return.
                   Assert.Equal({"支店", "本店"}, Column(f.DataGridView1, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditsAreShownAgainAfterReopeningAndRestarting()
        SeedCustomers()
        FirstStart()
        Ledger(Sub(f)
                   ' These fields are set directly, with no validation events. Closing the ledger
                   ' still stores them, as the two later openings show.
                   f.Furigana.Text = "ヤマダ"
                   f.Rank.Text = "B"
                   f.SendTest.Checked = True
                   f.RegDate.Value = #12/24/2025#
                   f.BirthMonth.Text = "07"
                   f.OtherMemo.Text = "一行目" & vbLf & "二行目"
               End Sub)
        Dim check As Action(Of CustomerData) = Sub(f)
                                                   Assert.Equal({"ヤマダ", "B", "07", "一行目" & vbLf & "二行目"}, {f.Furigana.Text, f.Rank.Text, f.BirthMonth.Text, f.OtherMemo.Text})
                                                   Assert.True(f.SendTest.Checked)
                                                   Assert.Equal(#12/24/2025#, f.RegDate.Value.Date)
                                               End Sub
        Ledger(check)
        ' After Restart the same check must pass, so the values are read back from the stored
        ' rows.
        Restart(TrialNotice)
        Ledger(check)
    End Sub

    ''' <summary>Customer 1 as the ledger shows it: its visits, newest first, and their total.</summary>
    Private Shared Sub AssertFirstCustomer(ByVal f As CustomerData, ByVal count As Integer)
        ' count is the number shown after the slash, so the same check serves after an add (4 of
        ' 4) and after deletes (2 of 2).
        Assert.Equal({"1 / " & count, "山田太郎"}, {f.lblNavLocation.Text, f.CustomerName.Text})
        Assert.Equal({"支店", "本店"}, Column(f.DataGridView1, 1))
        Assert.Equal(2000L.ToString("C"), f.txtTotalPrice.Text)
    End Sub

    <Fact>
    Public Sub AddsACustomer()
        SeedCustomers()
        FirstStart()
        ' Added from customer 3, who has no visits, after customer 1, who has; the edit made before is kept.
        Ledger(Sub(f)
                   ' The name typed into customer 3 is saved by the add, and the new blank
                   ' customer gets the next ID, 4, with no visits.
                   Ui.Click(f.btnNavLast)
                   Enter(f.CustomerName, "鈴木次郎")
                   Ui.Click(f.btnAdd)
                   Assert.Equal({"4", "4 / 4", ""}, {f.ID.Text, f.lblNavLocation.Text, f.CustomerName.Text})
                   Assert.Empty(Column(f.DataGridView1, 1))
                   ' Going back to customer 1 shows that its visits and its 2000 total are
                   ' untouched by the add.
                   Ui.Click(f.btnNavFirst)
                   AssertFirstCustomer(f, 4)
               End Sub)
        Assert.Equal(4, Sql("SELECT ID FROM CustomerData").Count)
        Assert.Equal("鈴木次郎", Sql("SELECT CustomerName FROM CustomerData WHERE ID=3").Single()(0))
    End Sub

    <Fact>
    Public Sub DeletesAfterConfirmingAndClosesWhenNoneIsLeftThenMakesABlankOne()
        SeedCustomers()
        FirstStart()
        ' ids reads the stored customer IDs in order, so each reply's effect can be checked.
        Dim ids = Function() Sql("SELECT ID FROM CustomerData ORDER BY ID").Select(Function(r) CInt(r(0))).ToArray()
        Dim closed As Boolean
        Ledger(Sub(f)
                   Ui.Click(f.btnNavLast)
                   ' The first reply is Cancel, so btnDelete removes nothing and all three IDs
                   ' remain.
                   Ui.Click(f.btnDelete)
                   Assert.Equal({1, 2, 3}, ids())
                   ' The menu item also deletes. With OK, customer 3 goes and the ledger shows
                   ' customer 2, now the last of two.
                   f.mnuDelete.PerformClick()
                   Assert.Equal({1, 2}, ids())
                   Assert.Equal({"2", "2 / 2"}, {f.ID.Text, f.lblNavLocation.Text})
                   Ui.Click(f.btnNavFirst)
                   AssertFirstCustomer(f, 2)
                   ' Customer 1 is deleted with OK, leaving only ID 2.
                   Ui.Click(f.btnDelete)
                   Assert.Equal({2}, ids())
                   ' Deleting the only customer left empties the table, and the ledger closes
                   ' itself. closed records that.
                   f.mnuDelete.PerformClick()
                   Assert.Empty(ids())
                   closed = Not f.Visible
               End Sub, Ui.Reply(DialogResult.Cancel), Ui.Reply(DialogResult.OK), Ui.Reply(DialogResult.OK), Ui.Reply(DialogResult.OK))
        Assert.True(closed)
        ' Reopening with no customers makes a blank one with ID 4, not 1, so the IDs of deleted
        ' rows are not given again. The name set here is saved on close.
        Ledger(Sub(f)
                   Assert.Equal({"4", "1 / 1", ""}, {f.ID.Text, f.lblNavLocation.Text, f.CustomerName.Text})
                   f.CustomerName.Text = "新規"
               End Sub)
        Assert.Equal({"4", "新規"}, Sql("SELECT ID, CustomerName FROM CustomerData").Single().Select(Function(v) v.ToString()))
    End Sub

    <Fact>
    Public Sub VisitsAreAddedEditedAndDeleted()
        SeedCustomers()
        FirstStart()
        ' Each visit of customer 1 is read as place, persons and payment in RecID order.
        Dim visits = Function() Sql("SELECT Place, NumberPerson, TotalPayment FROM ComeRecord WHERE ID=1 ORDER BY RecID").Select(Function(r) String.Join(",", r)).ToArray()
        Ledger(Sub(f)
                   Dim g = f.DataGridView1
                   ' A place typed into the new row fills the defaults: 2 persons, payment 0, and
                   ' the current time as the visit time.
                   TypeInto(g, g.NewRowIndex, 1, "出前")
                   Assert.Equal({"2", "0"}, {CStr(g.CurrentRow.Cells(2).Value), CStr(g.CurrentRow.Cells(3).Value)})
                   Assert.True(Now - CDate(g.CurrentRow.Cells(0).Value) < TimeSpan.FromMinutes(1))
                   ' Making another row current commits the new visit. It is stored after the
                   ' seeded two and listed first, being the newest.
                   g.CurrentCell = g.Rows(0).Cells(1)
                   Assert.Equal({"本店,2,1200", "支店,3,800", "出前,2,0"}, visits())
                   Assert.Equal({"出前", "支店", "本店"}, Column(g, 1))
                   ' The update date now shows today, the date of the new visit.
                   Assert.Equal(Today, f.UpdateDate.Value.Date)
                   ' Row 2 is 本店, the oldest visit. Its payment of 1200 becomes 1500, so the total
                   ' is 1500 + 800 + 0 = 2300.
                   TypeInto(g, 2, 3, "1500")
                   g.CurrentCell = g.Rows(0).Cells(1)
                   Assert.Equal("本店,2,1500", visits()(0))
                   Assert.Equal(2300L.ToString("C"), f.txtTotalPrice.Text)
                   ' Deleting the top row, the new 出前 visit with payment 0, leaves the total at
                   ' 2300. The update date goes back to 5/3, the newest visit left.
                   PressDelete(g, 0)
                   Assert.Equal({"本店,2,1500", "支店,3,800"}, visits())
                   Assert.Equal(2300L.ToString("C"), f.txtTotalPrice.Text)
                   Assert.Equal(#5/3/2026#, f.UpdateDate.Value.Date)
                   ' Deleting 支店 removes 800, leaving 1500.
                   PressDelete(g, 0)
                   Assert.Equal(1500L.ToString("C"), f.txtTotalPrice.Text)
               End Sub, Ui.Reply(DialogResult.Yes), Ui.Reply(DialogResult.Yes))
    End Sub

    <Fact>
    Public Sub AVisitEditedInTheGridSortedByAHeaderIsSaved()
        SeedCustomers()
        FirstStart()
        Ledger(Sub(f)
                   Dim g = f.DataGridView1
                   ' A click on the header of 人数 sorts the visits by it: 本店 (2 persons) comes first.
                   ClickCell(g, -1, 2)
                   Assert.Equal({"本店", "支店"}, Column(g, 1))
                   ' The edit lands on the row shown first after sorting, 本店 (RecID 1), and is
                   ' saved when another row becomes current. The update date stays at 5/3.
                   TypeInto(g, 0, 1, "庭")
                   g.CurrentCell = g.Rows(1).Cells(1)
                   Assert.Equal(#5/3/2026#, f.UpdateDate.Value.Date)
               End Sub)
        Assert.Equal({"庭", "支店"}, Sql("SELECT Place FROM ComeRecord ORDER BY RecID").Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub RowsLeftByLeavingTheGridAreSaved()
        SeedCustomers()
        FirstStart()
        Ledger(Sub(f)
                   ' Tab commits the cell without leaving the row. Pressing another control on the
                   ' form then saves it, here to RecID 2, the newest visit at the top.
                   TypeInto(f.DataGridView1, 0, 1, "庭", Keys.Tab)
                   Ui.Press(f.Introducer)
                   Assert.Equal("庭", Sql("SELECT Place FROM ComeRecord WHERE RecID=2").Single()(0))
                   ' Customer 2 has no visits.
                   Ui.Press(f.btnNavNext)
                   ' A new row left the same way is stored for customer 2 with the defaults of 2
                   ' persons and 0 payment.
                   TypeInto(f.DataGridView1, f.DataGridView1.NewRowIndex, 1, "テラス", Keys.Tab)
                   Ui.Press(f.Introducer)
                   Assert.Equal({"2,テラス,2,0"}, Sql("SELECT ID, Place, NumberPerson, TotalPayment FROM ComeRecord WHERE RecID > 2").Select(Function(r) String.Join(",", r)))
                   ' An order typed for that new visit is saved when the ledger moves away, and
                   ' both grids show it again on return.
                   TypeInto(f.DataGridView2, f.DataGridView2.NewRowIndex, 1, "納豆", Keys.Tab)
                   Ui.Press(f.btnNavPrev)
                   Ui.Press(f.btnNavNext)
                   Assert.Equal({"テラス"}, Column(f.DataGridView1, 1))
                   Assert.Equal({"納豆"}, Column(f.DataGridView2, 1))
                   ' Closing saves the last order too. Both new orders belong to visit 3, and only
                   ' one new visit exists.
                   TypeInto(f.DataGridView2, f.DataGridView2.NewRowIndex, 1, "冷奴", Keys.Tab)
                   Ui.Press(f.btnClose)
               End Sub)
        Assert.Equal({"3,納豆", "3,冷奴"}, Sql("SELECT RecID, OrderDetail FROM OrderRecord WHERE OrderID > 2 ORDER BY OrderID").Select(Function(r) String.Join(",", r)))
        Assert.Single(Sql("SELECT RecID FROM ComeRecord WHERE RecID > 2"))
    End Sub

    <Fact>
    Public Sub AWrongValueInANewRowIsRefusedAndEscapeTakesTheRowBack()
        SeedCustomers()
        FirstStart()
        Dim said = Ledger(Sub(f)
                              Dim g = f.DataGridView1
                              ' Letters in the persons column are refused with a message, answered
                              ' OK. The editor keeps abc, and the rows are the two visits, the new
                              ' row being edited and the placeholder.
                              TypeInto(g, g.NewRowIndex, 2, "abc")
                              Assert.Equal({"abc", "4"}, {g.EditingControl.Text, CStr(g.Rows.Count)})
                              ' The first Escape cancels the cell edit, and the second drops the
                              ' new row, leaving the two visits and the placeholder.
                              PressKey(g, Keys.Escape)
                              PressKey(g, Keys.Escape)
                              Assert.Equal(3, g.Rows.Count)
                              ' A fresh row committed with Enter is stored with the default of 2
                              ' persons.
                              TypeInto(g, g.NewRowIndex, 1, "南")
                              Assert.Equal({"南", "支店", "本店"}, Column(g, 1))
                          End Sub, Ui.Reply(DialogResult.OK))
        ' said(1) is the refusal message, prefixed with the program name.
        Assert.StartsWith("ZALLALOR: 入力値が不正です。", said(1))
        Assert.Equal({"1,南,2"}, Sql("SELECT ID, Place, NumberPerson FROM ComeRecord WHERE RecID > 2").Select(Function(r) String.Join(",", r)))
    End Sub

    ''' <summary>Clicks a grid cell with the mouse, twice for a double-click.</summary>
    Private Shared Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, Optional ByVal clicks As Integer = 1)
        ' Row -1 gives the column header's rectangle, as the sort test uses. The press lands 5
        ' pixels inside the rectangle's corner.
        Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(column, row, False)
        Ui.Press(grid, cell.X + 5, cell.Y + 5, clicks)
    End Sub

    <Fact>
    Public Sub AnEditEndedWithoutTypingStoresNothingAndLeavesNoRow()
        SeedCustomers()
        FirstStart()
        Ledger(Sub(f)
                   Dim g = f.DataGridView1
                   ' The first click makes the new row current, and the second click on the same
                   ' cell starts editing.
                   ClickCell(g, g.NewRowIndex, 1)
                   ClickCell(g, g.CurrentCellAddress.Y, 1)
                   Assert.True(g.IsCurrentCellInEditMode)
                   ' Leaving the grid without typing adds no visit, so the two visits and the
                   ' placeholder remain.
                   Ui.Press(f.Introducer)
                   Assert.Equal({"支店", "本店", "3"}, Column(g, 1).Concat({CStr(g.Rows.Count)}))
                   ' Selecting the top visit, 支店, shows its single order, ビール.
                   ClickCell(g, 0, 1)
                   ' A double-click on the order grid's new row raises a dialog, which is answered
                   ' Cancel, so no order is added.
                   ClickCell(f.DataGridView2, f.DataGridView2.NewRowIndex, 1, 2)
                   Ui.Press(f.Introducer)
                   Assert.Equal({"ビール", "2"}, Column(f.DataGridView2, 1).Concat({CStr(f.DataGridView2.Rows.Count)}))
               End Sub, Ui.Reply(DialogResult.Cancel))
        ' COUNT(*) comes back as a Long, so the expected counts are written as 2L.
        Assert.Equal({2L, 2L}, {Sql("SELECT COUNT(*) FROM ComeRecord").Single()(0), Sql("SELECT COUNT(*) FROM OrderRecord").Single()(0)})
    End Sub

    <Fact>
    Public Sub OrdersOfTheSelectedVisitAreAddedEditedAndDeleted()
        SeedCustomers()
        ' The newest visit has no orders yet.
        Sql("INSERT INTO ComeRecord (RecID, ID, ComeDateTime, Place, NumberPerson, TotalPayment) VALUES (3, 1, '2026-06-01 19:00:00', 'テラス', 2, 0)")
        FirstStart()
        Dim orders = Function() Sql("SELECT RecID, OrderClass, OrderDetail, Price, Amount FROM OrderRecord ORDER BY OrderID").Select(Function(r) String.Join(",", r)).ToArray()
        Ledger(Sub(f)
                   Dim g = f.DataGridView2
                   ' Visit 3 on 6/1 is newest and selected first, so its order grid starts empty.
                   Assert.Empty(Column(g, 1))
                   ' The new order takes the defaults of price 0, amount 1 and OrderClass False.
                   TypeInto(g, g.NewRowIndex, 1, "枝豆")
                   Assert.Equal({"枝豆"}, Column(g, 1))
                   ' Another visit is chosen while the order grid is on its new row.
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(1)
                   ' Choosing visit 2 saved 枝豆 under RecID 3 before the order grid reloaded.
                   Assert.Equal({"1,False,刺身,1000,1", "2,True,ビール,500,2", "3,False,枝豆,0,1"}, orders())
                   Assert.Equal({"ビール"}, Column(g, 1))
                   TypeInto(g, g.NewRowIndex, 1, "冷奴")
                   ' ビール's price goes from 500 to 600, and the amount of 2 is kept.
                   TypeInto(g, 0, 2, "600")
                   Assert.Equal({"2,True,ビール,600,2", "2,False,冷奴,0,1"}, orders().Where(Function(o) o.StartsWith("2,")))
                   Assert.Equal({"ビール", "冷奴"}, Column(g, 1))
                   ' Deleting row 1, 冷奴, is confirmed by the single Yes reply.
                   PressDelete(g, 1)
                   Assert.Equal({"ビール"}, Column(g, 1))
                   ' Rows(2) is visit 1, the oldest, whose only order is 刺身.
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(2).Cells(1)
                   Assert.Equal({"刺身"}, Column(g, 1))
               End Sub, Ui.Reply(DialogResult.Yes))
        ' Three orders remain: the two seeded ones plus 枝豆, since 冷奴 was deleted.
        Assert.Equal(3, orders().Length)
    End Sub

    <Fact>
    Public Sub MenuPickerChoicesBecomeOrdersOfTheVisit()
        SeedCustomers()
        Sql("INSERT INTO MTFoodMenu (FoodName, FoodPrice) VALUES ('刺身盛合せ', 1800), ('天ぷら', 900), ('寿司', 2000)")
        Sql("INSERT INTO MTDrinkMenu (DrinkName, DrinkPrice) VALUES ('ビール', 500), ('日本酒', 700)")
        FirstStart()
        Ledger(Sub(f)
                   Dim g = f.DataGridView2
                   ' A double-click on the new row: the first click enters it, the second starts editing.
                   g.CurrentCell = g.Rows(g.NewRowIndex).Cells(1)
                   g.BeginEdit(True)
                   ' The double-click opens the MenuList dialog, and its picks are added as orders
                   ' of the current visit, after the existing ビール.
                   Ui.Raise(g, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, g.CurrentCellAddress.Y))
                   Assert.Equal({"ビール", "刺身盛合せ", "寿司", "日本酒"}, Column(g, 1))
                   g.CurrentCell = g.Rows(0).Cells(1)
                   Assert.Equal({"ビール", "刺身盛合せ", "寿司", "日本酒"}, Column(g, 1))
               End Sub, Ui.Use(Of MenuList)(Sub(m)
                                                ' Two food rows and one drink row are selected
                                                ' before OK.
                                                m.dgvFoodMenu.Rows(0).Selected = True
                                                m.dgvFoodMenu.Rows(2).Selected = True
                                                m.dgvDrinkMenu.Rows(1).Selected = True
                                                Ui.Click(m.OK_Button)
                                            End Sub))
        ' Food picks are stored with OrderClass False and drink picks with True, each with the
        ' menu price and amount 1, under visit 2.
        Assert.Equal({"2,False,刺身盛合せ,1800,1", "2,False,寿司,2000,1", "2,True,日本酒,700,1"},
                     Sql("SELECT RecID, OrderClass, OrderDetail, Price, Amount FROM OrderRecord WHERE OrderID > 2 ORDER BY OrderID").Select(Function(r) String.Join(",", r)))
    End Sub

    ''' <summary>An answer for the list dialog that picks the rows with these items.</summary>
    Private Shared Function Pick(ByVal ParamArray items() As String) As Action(Of Form)
        ' The selection is cleared first, so only cells in column 1 whose formatted text is among
        ' the items end up selected when OK is clicked.
        Return Ui.Use(Of tasteList)(Sub(t)
                                        t.dgvTasteList.ClearSelection()
                                        For Each row As DataGridViewRow In t.dgvTasteList.Rows
                                            If items.Contains(CStr(row.Cells(1).FormattedValue)) Then row.Cells(1).Selected = True
                                        Next
                                        Ui.Click(t.OK_Button)
                                    End Sub)
    End Function

    <Fact>
    Public Sub TasteButtonsAppendPickedItemsToTheirBoxes()
        SeedCustomers()
        ' An item left empty is not picked.
        Sql("INSERT INTO MTtastedrink (ItemName) VALUES ('ビール'), (NULL), ('ワイン'), ('焼酎')")
        Sql("INSERT INTO MTtastefood (ItemName) VALUES ('刺身'), ('納豆')")
        FirstStart()
        Ledger(Sub(f)
                   f.FavoriteDrink.Text = "焼酎"
                   ' Each button is made the active control before its click, as a real click
                   ' would do. The Pick answers follow the button order.
                   For Each btn In {f.btnListOpen1, f.btnListOpen2, f.btnListOpen3, f.btnListOpen4}
                       f.ActiveControl = btn
                       Ui.Click(btn)
                   Next
                   ' A pick is appended to the existing text after CrLf, so 焼酎 stays first. A box
                   ' that was empty gets the pick alone.
                   Assert.Equal({"焼酎" & vbCrLf & "ビール" & vbCrLf & "ワイン", "焼酎", "刺身", "納豆"}, {f.FavoriteDrink.Text, f.HatefulDrink.Text, f.FavoriteFood.Text, f.HatefulFood.Text})
               End Sub, Pick("ビール", "ワイン"), Pick("焼酎"), Pick("刺身"), Pick("納豆"))
        ' The appended drink text is stored unchanged when the ledger closes.
        Assert.Equal("焼酎" & vbCrLf & "ビール" & vbCrLf & "ワイン", Sql("SELECT FavoriteDrink FROM CustomerData WHERE ID=1").Single()(0))
    End Sub

    <Fact>
    Public Sub PicksAndTheUpdateDateStayWhenMovingToAnotherCustomer()
        SeedCustomers()
        ' Customer 2's update date starts at 3/5, so a change to today shows up.
        Sql("UPDATE CustomerData SET UpdateDate='2026-03-05 00:00:00' WHERE ID=2")
        Sql("INSERT INTO MTtastedrink (ItemName) VALUES ('ビール')")
        FirstStart()
        Ledger(Sub(f)
                   Ui.Press(f.btnNavNext)
                   ' A pick and a new visit for customer 2, then moving away and back: the pick
                   ' was saved, and the update date shows today.
                   Ui.Press(f.btnListOpen1)
                   TypeInto(f.DataGridView1, f.DataGridView1.NewRowIndex, 1, "テラス")
                   Ui.Press(f.btnNavPrev)
                   Ui.Press(f.btnNavNext)
                   Assert.Equal({"2 / 3", "ビール"}, {f.lblNavLocation.Text, f.FavoriteDrink.Text})
                   Assert.Equal(Today, f.UpdateDate.Value.Date)
               End Sub, Pick("ビール"))
        Dim stored = Sql("SELECT FavoriteDrink, UpdateDate FROM CustomerData WHERE ID=2").Single()
        ' Both values are compared by their stored form, with the date compared only by its short
        ' date text.
        Assert.Equal({"ビール", Today.ToString("d")}, {stored(0), CDate(stored(1)).ToString("d")})
    End Sub

    <Fact>
    Public Sub TasteListItemsAreAddedRenamedAndDeleted()
        SeedCustomers()
        Sql("INSERT INTO MTtastedrink (ItemName) VALUES ('ビール'), ('ワイン')")
        FirstStart()
        Ledger(Sub(f)
                   f.ActiveControl = f.btnListOpen1
                   Ui.Click(f.btnListOpen1)
               End Sub, Ui.Use(Of tasteList)(Sub(t)
                                                 Dim g = t.dgvTasteList
                                                 ' Two names typed into the new row are added at the
                                                 ' end of the list, after the stored two.
                                                 TypeInto(g, g.NewRowIndex, 1, "日本酒")
                                                 TypeInto(g, g.NewRowIndex, 1, "焼酎")
                                                 Assert.Equal({"ビール", "ワイン", "日本酒", "焼酎"}, Column(g, 1))
                                                 ' Row 0 is renamed, then rows 1 and 3, ワイン and 焼酎,
                                                 ' are deleted with one Yes.
                                                 TypeInto(g, 0, 1, "生ビール")
                                                 PressDelete(g, 1, 3)
                                                 Assert.Equal({"生ビール", "日本酒"}, Column(g, 1))
                                                 ' Cancel closes the list, yet the edits are already
                                                 ' stored, as the ID-ordered read shows.
                                                 Ui.Click(t.Cancel_Button)
                                             End Sub), Ui.Reply(DialogResult.Yes))
        Assert.Equal({"生ビール", "日本酒"}, Sql("SELECT ItemName FROM MTtastedrink ORDER BY ID").Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub MasterMenusEditTheirTablesAndReloadTheCombos()
        SeedCustomers()
        FirstStart()
        Dim staff = Function() Sql("SELECT DisplayName FROM MTStaff ORDER BY ID").Select(Function(r) CStr(r(0))).ToArray()
        Ledger(Sub(f)
                   ' The staff menu opens the master dialog titled 営業担当者マスタ. Afterwards both the
                   ' staff table and the combo show the edits.
                   f.mnuStaff.PerformClick()
                   Assert.Equal({"佐藤部長", "鈴木"}, staff())
                   Assert.Equal({"佐藤部長", "鈴木"}, f.SalesStaff.Items.Cast(Of String)())
                   ' Each other master menu opens its own dialog, answered by AddEntry, and the
                   ' combo it feeds reloads with the new entry.
                   For Each item In {(f.mnuRank, f.Rank), (f.mnuMailReceive, f.EmailReception), (f.mnuContactMethod, f.ContactMethod), (f.mnuContactPlace, f.ContactPlace)}
                       item.Item1.PerformClick()
                       Assert.Contains("追加", item.Item2.Items.Cast(Of String)())
                   Next
               End Sub, Ui.Use(Of Master)(Sub(m)
                                              Assert.Equal("営業担当者マスタ", m.Text)
                                              Dim g = m.dgvTasteList
                                              ' 田中 is added, row 0 is renamed, and row 2 (田中) is
                                              ' deleted with Yes, leaving 佐藤部長 and 鈴木.
                                              TypeInto(g, g.NewRowIndex, 1, "田中")
                                              TypeInto(g, 0, 1, "佐藤部長")
                                              PressDelete(g, 2)
                                              Ui.Click(m.OK_Button)
                                          End Sub), Ui.Reply(DialogResult.Yes),
                 Ui.Use(Of Master)(AddressOf AddEntry), Ui.Use(Of Master)(AddressOf AddEntry), Ui.Use(Of Master)(AddressOf AddEntry), Ui.Use(Of Master)(AddressOf AddEntry))
    End Sub

    ''' <summary>
    ''' A new row named 追加 is typed into the master grid, then OK is clicked.
    ''' </summary>
    Private Shared Sub AddEntry(ByVal m As Master)
        TypeInto(m.dgvTasteList, m.dgvTasteList.NewRowIndex, 1, "追加")
        Ui.Click(m.OK_Button)
    End Sub

    <Fact>
    Public Sub NewComboTextIsOfferedForItsMasterTable()
        SeedCustomers()
        FirstStart()
        Dim said = Ledger(Sub(f)
                              ' Text not in the list asks, on validating, whether to add it,
                              ' answered Yes. It is appended to the items and selected.
                              f.SalesStaff.Text = "新人"
                              Ui.Raise(f.SalesStaff, "OnValidating", New CancelEventArgs())
                              Assert.Equal({"佐藤", "鈴木", "新人"}, f.SalesStaff.Items.Cast(Of String)())
                              Assert.Equal(2, f.SalesStaff.SelectedIndex)
                          End Sub, Ui.Reply(DialogResult.Yes))
        Assert.StartsWith("ZALLALOR: マスタに無い項目が入力されました。", said(1))
        ' The new staff entry gets ID 3 and the next display order, 3, and is saved as customer
        ' 1's staff on close.
        Assert.Equal({"新人", "3"}, Sql("SELECT DisplayName, DisplayOrder FROM MTStaff WHERE ID=3").Single().Select(Function(v) v.ToString()))
        Assert.Equal("新人", Sql("SELECT SalesStaff FROM CustomerData WHERE ID=1").Single()(0))
    End Sub

    <Fact>
    Public Sub HelpGoesToTheOpenerAndCloseSaves()
        SeedCustomers()
        ' opened catches what is handed to the opener. The help item passes a path ending in
        ' /ZALLALOR.chm.
        Dim opened = Opener()
        FirstStart()
        Ledger(Sub(f)
                   f.mnuHelp.PerformClick()
                   f.CustomerName.Text = "閉じる前"
                   ' Close saves the name, which was set without validation, and hides the form.
                   Ui.Click(f.btnClose)
                   Assert.False(f.Visible)
               End Sub)
        Assert.EndsWith("/ZALLALOR.chm", Written(opened, 1).Single())
        Assert.Equal("閉じる前", Sql("SELECT CustomerName FROM CustomerData WHERE ID=1").Single()(0))
    End Sub
End Class
