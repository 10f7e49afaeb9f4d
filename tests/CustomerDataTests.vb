Public Class CustomerDataTests
    Inherits ProgramTest

    <Fact>
    Public Sub Scratch()
        FirstStart()
        Dim said = Ui.Answer(Sub() Ui.Click(Forms.TopMenu.Button_CustomerDataOpen),
                             Ui.Use(Of CustomerData)(Sub(f)
                                                         Console.WriteLine("ID=" & f.ID.Text & " nav=" & f.lblNavLocation.Text)
                                                         f.Close()
                                                     End Sub))
        Console.WriteLine(String.Join(vbLf, said))
        For Each r In Sql("SELECT * FROM CustomerData")
            Console.WriteLine(String.Join("|", r))
        Next
    End Sub
End Class
