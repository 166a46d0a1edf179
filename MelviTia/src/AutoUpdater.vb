Imports System.Net
Imports ComponentAce.Compression.Libs.ZLib
Imports ComponentAce.Compression.ZipForge
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Public Class AutoUpdater

    ''' <summary>
    ''' Declared WithEvents so the DownloadFileCompleted and DownloadProgressChanged handlers below
    ''' attach to whatever instance is assigned here. CheckProcessVersion creates it and AutoUpdate
    ''' reuses it, so a check must run before an update.
    ''' </summary>
    Public WithEvents httpclient As Net.WebClient
    Public WithEvents archiver As ComponentAce.Compression.ZipForge.ZipForge

    ''' <summary>
    ''' localUpdateInfo is the list read from the UpdateInfo.xml beside the program, and updateInfo
    ''' is the one fetched from the server. AutoUpdate compares the two and then writes updateInfo
    ''' over the local file.
    ''' </summary>
    Dim localUpdateInfo As UpdateInfo
    Dim updateInfo As UpdateInfo
    ' Set while a download runs until its completion handler has run, and once any download fails.
    Dim blnDownloading As Boolean
    Dim blnDownloadFailed As Boolean

    Sub CheckProcessVersion()
        Try
            Dim blnNewVersion As Boolean = False
            Form1.lstUpdateInfo.Items.Add("檢查程式版本...")

            ' One serializer reads both the local file and the downloaded bytes, so both must have
            ' the same UpdateInfo layout.
            Dim xmlSerial As New XmlSerializer(GetType(UpdateInfo))
            Using rFs As New FileStream(Application.StartupPath & "\UpdateInfo.xml", FileMode.Open, FileAccess.Read)
                localUpdateInfo = CType(xmlSerial.Deserialize(rFs), UpdateInfo)
            End Using

            httpclient = New WebClient
            ' This download is synchronous on the UI thread. The server URL comes from the local
            ' file's DownloadString, so a missing or unreadable local file ends in the Catch
            ' before any network call.
            Dim btXML() As Byte = httpclient.DownloadData(localUpdateInfo.DownloadString & "/UpdateInfo.xml")
            Dim memStream As New IO.MemoryStream(btXML)
            updateInfo = CType(xmlSerial.Deserialize(memStream), UpdateInfo)

            ' A difference in count alone marks an update. This catches entries removed on the
            ' server, which the loop below cannot see.
            If updateInfo.LstSoftwareVerstion.Count <> localUpdateInfo.LstSoftwareVerstion.Count Then
                blnNewVersion = True
            End If
            For Each sw As SoftwareVersion In updateInfo.LstSoftwareVerstion
                ' An entry matches only when both FileName and Version are equal. For example,
                ' remote a.dll 1.1 against local a.dll 1.0 finds no match and marks an update.
                If localUpdateInfo.LstSoftwareVerstion.Where(Function(x) x.FileName = sw.FileName And x.Version = sw.Version).FirstOrDefault Is Nothing Then
                    blnNewVersion = True
                    Exit For
                End If
            Next
            If blnNewVersion Then
                Form1.lstUpdateInfo.Items.Add("有新版本請執行更新動作!!")
                Form1.btnStart.Enabled = True
            Else
                ' With nothing new, the program named by the local StartupPath is launched and the
                ' updater closes. StartupPath is joined with no separator, so it must begin with
                ' one.
                Process.Start(Application.StartupPath & localUpdateInfo.StartupPath)
                Form1.Close()
            End If
        Catch webex As WebException
            Form1.lstUpdateInfo.Items.Add("版本更新檢核發生錯誤，發生原因：" & webex.Message.ToString)
        Catch ex As Exception
            Form1.lstUpdateInfo.Items.Add("版本更新檢核發生錯誤，發生原因：" & ex.Message.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' AutoUpdate catches its own exceptions and reports them in the list, and this layer shows
    ''' anything that still escapes in a message box.
    ''' </summary>
    Sub CheckForUpdates()
        Try
            AutoUpdate()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    Sub AutoUpdate()
        Try
            ' Entries are handled in list order, one download at a time.
            For Each sw As SoftwareVersion In updateInfo.LstSoftwareVerstion
                ' A Version of "#" marks a folder entry: its folder under App is created if
                ' missing, and nothing is downloaded.
                If sw.Version = "#" Then
                    Dim dirString As String = Application.StartupPath & "\App\" & sw.FileName
                    If Not IsInsideAppFolder(dirString) Then
                        ' A path outside App throws to the outer Catch, which stops the remaining
                        ' entries and leaves the local list unwritten.
                        Throw New IOException("Invalid path: " & sw.FileName)
                    End If
                    Dim di As New DirectoryInfo(dirString)
                    If Not di.Exists Then
                        di.Create()
                    End If

                    Continue For
                End If
                If localUpdateInfo.LstSoftwareVerstion.Where(Function(x) x.FileName = sw.FileName And x.Version = sw.Version).FirstOrDefault Is Nothing Then
                    ' Unlike folder entries, FileName is appended after "\App" with no separator,
                    ' so file names start with one. For example, "\bin\a.dll" saves to
                    ' StartupPath\App\bin\a.dll and downloads from DownloadString/bin/a.dll.
                    Dim saveString As String = Application.StartupPath & "\App" & sw.FileName
                    If Not IsInsideAppFolder(saveString) Then
                        Throw New IOException("Invalid path: " & sw.FileName)
                    End If
                    Dim downloadString As String = localUpdateInfo.DownloadString & sw.FileName.Replace("\", "/")


                    Try

                        Form1.lstUpdateInfo.Items.Add("下載更新檔" & sw.FileName & "...")
                        ' The flag is set before the call, so the wait loop below holds until the
                        ' completion handler clears it.
                        blnDownloading = True
                        httpclient.DownloadFileAsync(New Uri(downloadString), saveString)

                    Catch ex As Exception
                        Form1.lstUpdateInfo.Items.Add("更新檔下載失敗! 請確認網路是否正常，也可能是更新檔無法使用。")
                        blnDownloading = False
                        blnDownloadFailed = True
                    End Try

                End If
                ' The WebClient allows one operation at a time, so this loop pumps messages until
                ' DownloadFileCompleted runs on the UI thread. For entries that started no
                ' download the flag is already False, and the loop falls straight through.
                While blnDownloading
                    Application.DoEvents()
                End While
            Next
            ' A failed file keeps the old list, so the next check offers the update again.
            If blnDownloadFailed Then Exit Sub
            ' Writing the server list locally means the next CheckProcessVersion finds every entry
            ' matched.
            Dim tw As New System.IO.StreamWriter(Application.StartupPath & "\UpdateInfo.xml", False)
            Dim xmlSerial As New XmlSerializer(GetType(UpdateInfo))
            xmlSerial.Serialize(tw, updateInfo)
            tw.Close()

            Form1.lstUpdateInfo.Items.Add("更新檔已安裝完成! 系統現在開始啟動!")
            ' The launch uses the StartupPath read before the update, not one from the new list.
            Process.Start(Application.StartupPath & localUpdateInfo.StartupPath)

            Form1.Close()
        Catch ex As Exception
            Form1.lstUpdateInfo.Items.Add("更新檔下載失敗! 請確認網路是否正常，也可能是更新檔無法使用。")
        End Try
    End Sub
    Private Function IsInsideAppFolder(ByVal target As String) As Boolean
        Dim sep As String = Path.DirectorySeparatorChar.ToString()
        ' Both paths get exactly one trailing separator, so a sibling folder such as App2 does not
        ' pass as a prefix, while the App folder itself does. For example, "\App\..\x" resolves to
        ' StartupPath\x\, which lies outside App and gives False.
        Dim basePath As String = Path.GetFullPath(Application.StartupPath & "\App").TrimEnd(Path.DirectorySeparatorChar) & sep
        Dim fullPath As String = Path.GetFullPath(target).TrimEnd(Path.DirectorySeparatorChar) & sep
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub httpclient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles httpclient.DownloadFileCompleted
        ' The flag is cleared whether or not the download failed, so AutoUpdate's wait loop always
        ' ends once this handler runs.
        blnDownloading = False
        If e.Error IsNot Nothing Then
            Form1.lstUpdateInfo.Items.Add("更新檔下載失敗! 請確認網路是否正常，也可能是更新檔無法使用。")
            blnDownloadFailed = True
        End If
    End Sub

    Private Sub httpclient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles httpclient.DownloadProgressChanged
        ' A server that sends no length reports a total of -1, which the bar cannot take.
        If e.TotalBytesToReceive >= e.BytesReceived Then
            Form1.ProgressBar1.Maximum = CType(e.TotalBytesToReceive, Int32)
            Form1.ProgressBar1.Value = CType(e.BytesReceived, Int32)
        End If
        Dim Recept As Single = 0
        Dim CurrentReceived As Single = 0
        ' Byte counts are converted to KB and MB: 2,621,440 bytes gives 2560 KB and 2.5 MB. The
        ' branches below choose KB or MB text from these values.
        Recept = CType((e.BytesReceived / 1024) / 1024, Single)
        Dim dTotal As Single = CType((e.TotalBytesToReceive / 1024) / 1024, Single)
        CurrentReceived = CType(e.BytesReceived / 1024, Single)
        Dim TotalToReceive As Single = CType(e.TotalBytesToReceive / 1024, Single)
        If Math.Round(CurrentReceived) And TotalToReceive <= 1024 Then
            Form1.Label1.Text = "Download ： " & e.ProgressPercentage & "% / " & CurrentReceived.ToString("N2") & "KB out of " & TotalToReceive.ToString("N2") & "KB"
        Else
            If CurrentReceived <= 1024 And TotalToReceive >= 1024 Then
                Form1.Label1.Text = "Download ： " & e.ProgressPercentage & "% / " & CurrentReceived.ToString("N2") & "KB out of (" & CurrentReceived.ToString("N2") & ")" & dTotal.ToString("N2") & "MB"
            Else
                If Math.Round(CurrentReceived) And TotalToReceive >= 1024 Then
                    Form1.Label1.Text = "Download ： " & e.ProgressPercentage & "% / " & Recept.ToString("N2") & "MB out of (" & CurrentReceived.ToString("N2") & ")" & dTotal.ToString("N2") & "MB"
                End If
            End If
        End If
    End Sub

    Private Sub archiver_OnOverallProgress(ByVal sender As Object, ByVal progress As Integer, ByVal timeElapsed As TimeSpan, ByVal timeLeft As TimeSpan, ByVal operation As ComponentAce.Compression.Archiver.ProcessOperation, ByVal progressPhase As ComponentAce.Compression.Archiver.ProgressPhase, ByRef cancel As Boolean) Handles archiver.OnOverallProgress
        ' This handler reports a percentage, so the bar's range is set to 0 to 100 each time.
        Form1.ProgressBar1.Maximum = 100
        Form1.ProgressBar1.Value = progress
    End Sub
End Class
