Imports iClientII.My
Imports SocketClient

''' <summary>A session with the stand-in signal server on 127.0.0.1:1024, where Ui points the client's system\ip.txt.</summary>
Public MustInherit Class SessionFixture
    Implements IDisposable

    Protected ReadOnly server As New SignalServer.Server(AppDomain.CurrentDomain.BaseDirectory, 1024)

    Public Sub New()
        server.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Command("drop")
        server.Command("quit")
    End Sub

    Protected Function Open(ByVal account As String, ByVal password As String, Optional ByVal defaultInstance As Boolean = True) As iClientII.mainForm
        Return Read(Function()
                        If defaultInstance Then MyProject.Forms.mainForm = Nothing
                        MyProject.Forms.loginForm.buffAcc = account
                        MyProject.Forms.loginForm.buffPwd = password
                        Dim form = If(defaultInstance, MyProject.Forms.mainForm, New iClientII.mainForm)
                        form.Show()
                        Return form
                    End Function)
    End Function
End Class

''' <summary>J2: a tip arrives as a paged box.</summary>
Public Class SessionTipTests
    Inherits SessionFixture

    <Fact>
    Public Sub TipShowsAsABox()
        Dim main = Open("demo", "demo123")
        WaitFor(Function() main.systemMessage.Text.Contains("登入成功"))
        server.Command("tip 今日盤勢偏多")
        Assert.Contains("[ 第1 / 1頁 ]", WaitForMessageBox())
    End Sub
End Class

''' <summary>J2: a wrong password is refused.</summary>
Public Class SessionRefusedTests
    Inherits SessionFixture

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Open("demo", "wrong")
        Assert.Contains("帳號密碼錯誤", WaitForMessageBox())
    End Sub
End Class

Public Class SocketClientTests
    <Fact>
    Public Sub StartSocketReportsAnUnreachableServer()
        Dim result = New ClientSocket("127.0.0.1", 1).StartSocket()
        Assert.False(result.Bool)
        Assert.Contains("127.0.0.1:1", result.Message)
    End Sub
End Class
