Imports MelviTia.My

''' <summary>
''' MelviTia against an update server (python3 -m http.server on 127.0.0.1:8765, as the README starts one) serving a
''' folder; its local UpdateInfo.xml sits beside the running executable, where Application.StartupPath points.
''' </summary>
Public Class MelviTiaTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own empty folder for the
    ''' HTTP server to serve.
    ''' </summary>
    Private ReadOnly served As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "update" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly server As Process

    Public Sub New()
        Directory.CreateDirectory(StartupFile("App"))
        ' The local list always starts at version 1.00, so any test that serves 1.01 counts as
        ' newer.
        File.WriteAllText(StartupFile("UpdateInfo.xml"), UpdateXml("\iClientII.exe|1.00"))
        ' python3 must be on the PATH. http.server serves its working directory, which is the
        ' served folder.
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8765 --bind 127.0.0.1") With {.WorkingDirectory = served, .UseShellExecute = False})
        ' This polls until port 8765 accepts a connection, so Form1 never checks for updates
        ' before the server is up.
        WaitFor(AddressOf Listening)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing only while the process is running avoids a throw after
        ' AnUnreachableServerShowsTheError has already killed it.
        If Not server.HasExited Then server.Kill()
    End Sub

    Private Shared Function Listening() As Boolean
        Try
            Using c As New Net.Sockets.TcpClient("127.0.0.1", 8765)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each entry is "file|version", split on the bar. The download address and startup path are
    ''' the same in every list.
    ''' </summary>
    Private Shared Function UpdateXml(ByVal ParamArray entries As String()) As String
        Return "<UpdateInfo><DownloadString>http://127.0.0.1:8765</DownloadString><StartupPath>/App/iClientII.exe</StartupPath><LstSoftwareVerstion>" &
            String.Concat(entries.Select(Function(e) "<SoftwareVersion><FileName>" & e.Split("|"c)(0) & "</FileName><Version>" & e.Split("|"c)(1) & "</Version></SoftwareVersion>")) &
            "</LstSoftwareVerstion></UpdateInfo>"
    End Function

    Private Function Lines() As String
        Return Read(Function() String.Join(vbLf, MyProject.Forms.Form1.lstUpdateInfo.Items.Cast(Of String)))
    End Function

    Private Shared Sub ShowFreshForm1()
        ' Assigning Nothing to a My.Forms default instance disposes it. The next access then
        ' builds a new Form1, which runs its version check again.
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form1.Show()
    End Sub

    <Fact>
    Public Sub M2_ANewerFileOnTheServerEnablesTheUpdate()
        File.WriteAllText(Path.Combine(served, "UpdateInfo.xml"), UpdateXml("\iClientII.exe|1.01"))
        Run(Sub() ShowFreshForm1())
        WaitFor(Function() MyProject.Forms.Form1.btnStart.Enabled)
        Assert.Contains("有新版本請執行更新動作!!", Lines())
    End Sub

    <Fact>
    Public Sub M3_TheUpdateDownloadsIntoAppAndKeepsTheNewList()
        File.WriteAllText(Path.Combine(served, "UpdateInfo.xml"), UpdateXml("\iClientII.exe|1.01", "data|#"))
        File.WriteAllText(Path.Combine(served, "iClientII.exe"), "new client")
        Run(Sub() ShowFreshForm1())
        WaitFor(Function() MyProject.Forms.Form1.btnStart.Enabled)
        Run(Sub() MyProject.Forms.Form1.btnStart.PerformClick())
        Assert.Equal("new client", File.ReadAllText(StartupFile("App", "iClientII.exe")))
        Assert.True(Directory.Exists(StartupFile("App", "data")))
        Assert.Contains("1.01", File.ReadAllText(StartupFile("UpdateInfo.xml")))
        Assert.Contains("更新檔已安裝完成! 系統現在開始啟動!", Lines())
    End Sub

    <Fact>
    Public Sub AFailedDownloadKeepsTheOldList()
        ' The server lists 1.01 but serves no iClientII.exe, so the download fails and the local
        ' list must stay at 1.00.
        File.WriteAllText(Path.Combine(served, "UpdateInfo.xml"), UpdateXml("\iClientII.exe|1.01"))
        Run(Sub() ShowFreshForm1())
        WaitFor(Function() MyProject.Forms.Form1.btnStart.Enabled)
        Run(Sub() MyProject.Forms.Form1.btnStart.PerformClick())
        Assert.DoesNotContain("1.01", File.ReadAllText(StartupFile("UpdateInfo.xml")))
        Assert.StartsWith("更新檔下載失敗!", Lines().Split(CChar(vbLf)).Last())
    End Sub

    <Fact>
    Public Sub AnUnreachableServerShowsTheError()
        ' WaitForExit makes sure the port is closed before Form1 checks for updates.
        server.Kill()
        server.WaitForExit()
        Run(Sub() ShowFreshForm1())
        Assert.StartsWith("版本更新檢核發生錯誤", Lines().Split(CChar(vbLf)).Last())
    End Sub

    <Fact>
    Public Sub AnEntryOutsideAppIsRefused()
        ' The \..\ in the name would resolve to a file beside the executable, outside App. The
        ' updater must refuse it, and nothing may be written there.
        File.WriteAllText(Path.Combine(served, "UpdateInfo.xml"), UpdateXml("\..\outside.txt|1.00"))
        File.WriteAllText(Path.Combine(served, "outside.txt"), "outside")
        Dim updater As New MelviTia.AutoUpdater
        Run(Sub()
                updater.CheckProcessVersion()
                updater.CheckForUpdates()
            End Sub)
        Assert.StartsWith("更新檔下載失敗!", Lines().Split(CChar(vbLf)).Last())
        Assert.False(File.Exists(StartupFile("outside.txt")))
    End Sub
End Class
