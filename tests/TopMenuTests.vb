Public Class TopMenuTests
    Inherits ProgramTest

    <Fact>
    Public Sub FirstStartShowsAgreementTrialAndList()
        Dim said = FirstStart()
        Assert.Equal(2, said.Count)
        Ui.Run(Sub()
                   Assert.Equal(13, Forms.TopMenu.DataGridView.Columns.Count)
                   Assert.Equal(1, ClassRegistry.getLicensingValue())
               End Sub)
        Dim rows = Sql("SELECT LoginUserName, ComputerName, TrialLimitDate FROM MSysACEpl")
        Assert.Equal(1, rows.Count)
        Assert.Equal(Environment.UserName, rows(0)(0))
        Dim msgs = Ui.Answer(Sub() Ui.Click(Forms.TopMenu.SearchButton), Ui.Reply(DialogResult.OK))
        Assert.Equal("検索: 検索項目を選択してください。", msgs(0))
    End Sub
End Class
