''' <summary>
''' A followed signal goes out by SMS and e-mail to the stand-ins (stubs/SmsGateway through http_proxy, and
''' stubs/MailServer on the mail host that stubs/MailServer/trust.sh pointed at this machine).
''' </summary>
Public Class NotifyTests
    Inherits SessionFixture

    ''' <summary>
    ''' A fresh temp folder per test instance, named with a Guid, so received.txt files never carry
    ''' over between runs.
    ''' </summary>
    Private ReadOnly inbox As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "notify" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly standIns As New List(Of Process)

    Public Sub New()
        ' Climbs five folders up from the test output folder to the repository's stubs folder.
        Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs"))
        For Each standIn In {"SmsGateway/sms_gateway.py", "MailServer/mail_server.py"}
            ' Each script gets its own folder, named by the part before the slash (e.g.
            ' "SmsGateway"), and Received reads from that same folder.
            Dim folder = Directory.CreateDirectory(Path.Combine(inbox, standIn.Split("/"c)(0))).FullName
            standIns.Add(Process.Start(New ProcessStartInfo("/usr/bin/python3", """" & Path.Combine(stubs, standIn) & """ """ & folder & """") With {.UseShellExecute = False}))
        Next
        ' Set for the whole test process before any form opens.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:8025")
        Directory.CreateDirectory(StartupFile("system"))
        File.WriteAllText(StartupFile("system", "setting.txt"), "1,0")
        SaveSmsSetting("sms1234")
    End Sub

    Public Overrides Sub Dispose()
        ' Kills both Python processes before the settings file goes and the base class drops the
        ' server.
        standIns.ForEach(Sub(p) p.Kill())
        File.Delete(StartupFile("system", "smsSetting.xml"))
        MyBase.Dispose()
    End Sub

    Private Shared Sub SaveSmsSetting(ByVal smsPassword As String)
        Dim encode As New iClientII.encode
        ' Passwords pass through Encrypt, so the file has the shape the SMS dialog itself saves.
        File.WriteAllText(StartupFile("system", "smsSetting.xml"), "<smsSetting><smsFlag>1</smsFlag><smsAccount>signal</smsAccount><smsPassword>" & encode.Encrypt(smsPassword) &
            "</smsPassword><smsPhone>0912345678</smsPhone><gmailFlag>1</gmailFlag><gmailAccount>me@example.com</gmailAccount><gmailPassword>" & encode.Encrypt("mail1234") &
            "</gmailPassword><gmailAddress>to@example.com</gmailAddress></smsSetting>")
    End Sub

    Private Function Received(ByVal standIn As String) As String
        Dim path = IO.Path.Combine(inbox, standIn, "received.txt")
        ' A missing file reads as empty, so WaitFor keeps polling instead of throwing.
        Return If(IO.File.Exists(path), IO.File.ReadAllText(path), "")
    End Function

    <Fact>
    Public Sub FollowedSignalsAreSentBySmsAndMail()
        Dim main = LogIn()
        server.Command("signal 王老師 B TXF 2 23000")
        WaitFor(Function() Received("SmsGateway").Contains("0912345678|王老師 買進 台指期 202612 2口 23000") AndAlso Received("MailServer").Contains("To: to@example.com"))

        SaveSmsSetting("wrong")
        ' The new password only counts once readSmsSetting runs again on the UI thread.
        Run(Sub() main.readSmsSetting())
        server.Command("signal 王老師 B TXF 3 23010")
        WaitFor(Function() main.systemMessage.Text.Contains("[ERR] 台灣簡訊：帳號或密碼錯誤"))

        SaveSmsSetting("sms1234")
        Run(Sub()
                main.readSmsSetting()
                ' After b_phone is clicked, the sell signal is expected by mail only.
                main.b_phone.PerformClick()
            End Sub)
        server.Command("signal 王老師 S TXF 1 23020")
        WaitFor(Function() Received("MailServer").Contains("王老師 賣出 台指期 202612 1口 23020"))
        ' Checked only after the mail has arrived, so the SMS side has had the same time to
        ' receive it.
        Assert.DoesNotContain("賣出", Received("SmsGateway"))
    End Sub
End Class
