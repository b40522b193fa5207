' The start and the jobs right behind it.
<TestFixture, Timeout(120000)>
Public Class StartTests

    <Test>
    Public Sub AdminOpensLoginManagement()
        AddUser("anna")
        LogIn("anna")
        Using main = OpenMain()
            Ui.WhenShown(Of frmLoginManagement)(Sub(f) f.cmdExit.PerformClick())
            Ui.Run(Sub() main.bbiManageLogins.PerformClick())
        End Using
    End Sub

End Class
