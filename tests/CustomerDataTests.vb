Public Class CustomerDataTests
    Inherits ProgramTest

    <Fact>
    Public Sub Scratch()
        Sql("INSERT INTO CustomerData (CustomerName, RegDate, UpdateDate) VALUES ('A', '2026-03-01 00:00:00', '2026-04-01 10:00:00'), ('B', '2026-03-02 00:00:00', NULL), ('C', NULL, NULL)")
        Sql("INSERT INTO ComeRecord (ID, ComeDateTime, Place, NumberPerson, TotalPayment) VALUES (2, '2026-05-01 19:00:00', 'X', 2, 1200), (2, '2026-05-03 19:00:00', 'Y', 3, 800)")
        Ui.Run(Sub() AddHandler Forms.TopMenu.Activated, Sub() Console.WriteLine("ACTIVATED"))
        FirstStart()
        Ui.Run(Sub() Console.WriteLine(Globalization.CultureInfo.CurrentCulture.Name & " rows=" & Forms.TopMenu.DataGridView.Rows.Count & " " & Forms.TopMenu.DataGridView.Rows(0).Cells(11).FormattedValue))
        Dim said = Ui.Answer(Sub()
                                 Forms.TopMenu.DataGridView.CurrentCell = Forms.TopMenu.DataGridView.Rows(1).Cells(0)
                                 Ui.Raise(Forms.TopMenu.DataGridView, "OnRowHeaderMouseClick", New DataGridViewCellMouseEventArgs(-1, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                             End Sub,
                             Ui.Use(Of CustomerData)(Sub(f)
                                                         Console.WriteLine("ID=" & f.ID.Text & " name=" & f.CustomerName.Text & " nav=" & f.lblNavLocation.Text & " reg=" & f.RegDate.Text & " upd=" & f.UpdateDate.Text & " total=" & f.txtTotalPrice.Text & " visits=" & f.DataGridView1.Rows.Count)
                                                         f.CustomerName.Text = "B2"
                                                         f.Close()
                                                     End Sub))
        Console.WriteLine(String.Join(vbLf, said))
        Ui.Run(Sub()
                   Ui.Pump()
                   Console.WriteLine("flag=" & TopMenuOpenFlag & " name1=" & Forms.TopMenu.DataGridView.Rows(1).Cells(3).Value.ToString())
               End Sub)
        For Each r In Sql("SELECT * FROM CustomerData")
            Console.WriteLine(String.Join("|", r))
        Next
    End Sub
End Class
