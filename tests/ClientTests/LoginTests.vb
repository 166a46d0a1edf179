''' <summary>
''' Logs in once through loginForm and checks that loginSetting.xml holds the account but not the
''' password in plain text. A second loginForm must then show both fields filled, so the password is
''' kept in some other form and restored.
''' </summary>
Public Class LoginTests
    <Fact>
    Public Sub LoginSavesTheAccountAndTheNextStartPrefillsIt()
        Run(Sub()
                Dim login As New iClientII.loginForm
                login.Show()
                login.t_account.Text = "demo"
                login.t_password.Text = "demo123"
                login.b_login.PerformClick()
                login.Close()
            End Sub)
        Dim saved = File.ReadAllText(StartupFile("system", "loginSetting.xml"))
        Assert.Contains("<account>demo</account>", saved)
        Assert.DoesNotContain("demo123", saved)
        Dim shown = Read(Function()
                             Dim again As New iClientII.loginForm
                             again.Show()
                             Dim values = again.t_account.Text & "/" & again.t_password.Text
                             again.Close()
                             Return values
                         End Function)
        Assert.Equal("demo/demo123", shown)
    End Sub
End Class
