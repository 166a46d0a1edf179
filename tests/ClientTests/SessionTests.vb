Imports iClientII.My
Imports SocketClient

''' <summary>A session with the stand-in signal server on 127.0.0.1:1024, where Ui points the client's system\ip.txt.</summary>
Public MustInherit Class SessionFixture
    Implements IDisposable

    Protected ReadOnly server As New SignalServer.Server(AppDomain.CurrentDomain.BaseDirectory, 1024)

    Public Sub New()
        server.Start()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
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

    ''' <summary>Opens the main window for demo and waits for the server's login to finish.</summary>
    Protected Function LogIn() As iClientII.mainForm
        Dim main = Open("demo", "demo123")
        WaitFor(Function() main.systemMessage.Text.Contains("登入成功"))
        Return main
    End Function
End Class

''' <summary>A tip arrives as a paged box.</summary>
Public Class SessionTipTests
    Inherits SessionFixture

    <Fact>
    Public Sub TipShowsAsABox()
        LogIn()
        server.Command("tip 今日盤勢偏多")
        Assert.Contains("[ 第1 / 1頁 ]", WaitForMessageBox())
    End Sub
End Class

''' <summary>A wrong password is refused.</summary>
Public Class SessionRefusedTests
    Inherits SessionFixture

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Open("demo", "wrong")
        Assert.Contains("帳號密碼錯誤", WaitForMessageBox())
    End Sub
End Class

''' <summary>A second login of the same account is offered the forced login, which logs the first one out.</summary>
Public Class SessionForcedLoginTests
    Inherits SessionFixture

    <Fact>
    Public Sub ForcedLoginLogsTheFirstWindowOut()
        LogIn()
        Dim second = Open("demo", "demo123", False)
        Assert.Contains("強制登入", WaitForMessageBox())
        Assert.Equal("已被強制登出", WaitForMessageBox())
        WaitFor(Function() second.systemMessage.Text.Contains("登入成功"))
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

''' <summary>
''' The expert holds a TXF buy and an MXF sell when the client logs in; the quote file (the DDE stand-in's server)
''' prices them, and the grid's price and profit/loss follow a changed quote.
''' </summary>
Public Class PriceTests
    Inherits SessionFixture

    Private ReadOnly quotes As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MMSDDE_FUSA.txt")

    Private Function Row(ByVal main As iClientII.mainForm, ByVal product As String) As String
        Return Read(Function() main.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(2).Value) = product).
                        Select(Function(r) r.Cells(8).Value & "/" & r.Cells(9).Value).FirstOrDefault())
    End Function

    <Fact>
    Public Sub PricesAndProfitFollowTheQuotes()
        File.WriteAllLines(quotes, {"FITX12.125=23010", "FIMTX12.125=22990"})
        server.Command("signal 王老師 B TXF 2 23000")
        server.Command("signal 王老師 S MXF 1 23000")
        Dim main = Open("demo", "demo123")
        WaitFor(Function() Row(main, "台指期") = "23010/4000" AndAlso Row(main, "小台指") = "22990/500")
        File.WriteAllLines(quotes, {"FITX12.125=22995", "FIMTX12.125=23004"})
        WaitFor(Function() Row(main, "台指期") = "22995/-2000" AndAlso Row(main, "小台指") = "23004/-200")
    End Sub
End Class

''' <summary>Followed signals are netted against the expert's position, logged and shown in the grid.</summary>
Public Class SignalTests
    Inherits SessionFixture

    Private Sub Follow(ByVal main As iClientII.mainForm, ByVal signal As String, ByVal logLine As String, ByVal position As String)
        server.Command("signal 王老師 " & signal)
        WaitFor(Function() main.systemMessage.Text.Contains(logLine) AndAlso
                    String.Join(";", main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(4).Value & r.Cells(5).Value)) = position)
    End Sub

    <Fact>
    Public Sub SignalsAreNettedAgainstThePosition()
        Dim main = LogIn()
        Follow(main, "B TXF 2 23000", "王老師 > 買進，商品：TXF 口數：2 價位：23000", "買2")
        Follow(main, "B TXF 5 23010", "王老師 > 加碼，買進商品：TXF口數：3 價位：23010", "買5")
        Follow(main, "B TXF 1 23020", "王老師 > 減碼，賣出商品：TXF口數：4 價位：23020", "買1")
        Follow(main, "S TXF 2 23030", "王老師 > 多單翻空，賣出，商品：TXF口數：3 價位：23030", "賣2")
        Follow(main, "C TXF 0 23040", "王老師 > 平倉，買進商品：TXF口數：2 價位：23040", "")
    End Sub
End Class
