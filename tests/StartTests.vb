Public Class StartTests
    <Fact>
    Public Sub J1_StartWritesDataAndEnablesQuery()
        Ui.Start()
        Ui.WaitFor(Function() Ui.Window.kaishian.Enabled)
        Assert.Contains("[会员]", IO.File.ReadAllText(IO.Path.Combine(Ui.WorkDir, "data.txt")))
    End Sub
End Class
