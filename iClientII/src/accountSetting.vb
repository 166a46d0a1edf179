' Loads and saves a settings dialog for the notification sound, the login retry options and the
' account credentials. On load it fills the controls from three sources: mainForm's shared sound
' settings, an XML file in the system folder under the startup path, and the application's user
' settings. On save it writes all three back, storing the sound settings as JSON and asking
' mainForm to reload them. Radio buttons 1 to 4 map to system sounds and button 5 to a user-chosen
' WAV file, whose browse button is enabled only while button 5 is checked.
Imports System
Imports System.Xml
Imports System.Configuration
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports Newtonsoft.Json

Public Class accountSetting
    Private setting As Settings = Settings.Default

    Public Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Private Const GCL_STYLE = (-26)
    Private Const CS_DROPSHADOW = &H20000

    Private Sub accountSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form opens at the mouse pointer position.
        Me.Location = Cursor.Position
        ' OR-ing the flag into the class style gives this borderless form a drop shadow.
        Call SetClassLong(Me.Handle, GCL_STYLE, GetClassLong(Me.Handle, GCL_STYLE) Or CS_DROPSHADOW)

        Try
            ' Disabled first so that only SoundSet 4 turns the browse button on; a value outside 0
            ' to 4 matches no case and leaves the radio buttons as they were.
            btnFileView.Enabled = False

            chkOpenSound.Checked = (mainForm.soundSetInfo.SoundEnable = True)
            Select Case mainForm.soundSetInfo.SoundSet
                Case Is = 0
                    rbSound1.Checked = True
                Case Is = 1
                    rbSound2.Checked = True
                Case Is = 2
                    rbSound3.Checked = True
                Case Is = 3
                    rbSound4.Checked = True
                Case Is = 4
                    rbSound5.Checked = True
                    btnFileView.Enabled = True
                    txtSoundFilePath.Text = mainForm.soundSetInfo.SoundFilePath
            End Select

            Dim encode As New encode
            ' The reader expects the elements in exactly the order b_save_Click writes them. A
            ' missing file, a missing or reordered element, or a non-boolean enable value throws,
            ' and the catch then also skips the retry settings below, so those controls keep their
            ' designer values.
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath + "\system\accountSetting.xml")
                reader.Read()
                reader.ReadStartElement("accountSetting")
                chkEnable.Checked = Boolean.Parse(reader.ReadElementString("enable"))
                t_uid.Text = reader.ReadElementString("uid")
                ' Both password fields pass through encode.Decrypt, mirroring the Encrypt calls
                ' made on save.
                t_uidPassword.Text = encode.Decrypt(reader.ReadElementString("uidPassword"))
                t_concordFirm.Text = reader.ReadElementString("concordFirm")
                t_concordAccount.Text = reader.ReadElementString("concordAccount")
                t_ekeyLoc.Text = reader.ReadElementString("ekeyLoc")
                t_ekeyPwd.Text = encode.Decrypt(reader.ReadElementString("ekeyPwd"))
                reader.ReadEndElement()
            End Using

            chkAutoLogin.Checked = setting.AutoLogin
            nudRetrySec.Value = setting.LoginRetrySec
            chkApiAutoLogin.Checked = setting.ApiAutoLogin
            chkApiRetryLogin.Checked = setting.ApiAutoRetryLogin
            nudApiRetrySec.Value = setting.ApiLoginRetrySec
        Catch ex As Exception
            ' TimeOfDay.ToString gives a value such as "10:15:30.1234567", and its first 12
            ' characters keep "10:15:30.123".
            mainForm.systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " [ERR] 無法讀取帳號相關資訊，請先進行設定" + vbCrLf)
        End Try
    End Sub

    '選取路徑
    Private Sub b_selectEkey_Click(sender As System.Object, e As System.EventArgs) Handles b_selectEkey.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            t_ekeyLoc.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    '儲存設定
    Private Sub b_save_Click(sender As System.Object, e As System.EventArgs) Handles b_save.Click
        Try
            ' Only the checked button writes its index. The custom file path is stored only for
            ' button 5, so choosing another button keeps any earlier path in soundSetInfo.
            If rbSound1.Checked = True Then mainForm.soundSetInfo.SoundSet = 0
            If rbSound2.Checked = True Then mainForm.soundSetInfo.SoundSet = 1
            If rbSound3.Checked = True Then mainForm.soundSetInfo.SoundSet = 2
            If rbSound4.Checked = True Then mainForm.soundSetInfo.SoundSet = 3
            If rbSound5.Checked = True Then
                mainForm.soundSetInfo.SoundSet = 4
                mainForm.soundSetInfo.SoundFilePath = txtSoundFilePath.Text
            End If
            mainForm.soundSetInfo.SoundEnable = chkOpenSound.Checked
            Dim serialized As String = String.Empty
            serialized = JsonConvert.SerializeObject(mainForm.soundSetInfo)
            ' Passing False overwrites the JSON file instead of appending to it.
            Dim readFile As New System.IO.StreamWriter(mainForm.soundSetFilePath, False, System.Text.Encoding.UTF8)
            readFile.WriteLine(serialized)
            readFile.Close()

            ' Reloaded right after writing so mainForm works from the file just saved.
            mainForm.ReadSoundSet()

            ' These are saved before the account XML is written, and nothing is rolled back, so a
            ' failure writing that file still leaves the sound and retry settings stored.
            setting.AutoLogin = chkAutoLogin.Checked
            setting.LoginRetrySec = nudRetrySec.Value
            setting.ApiAutoLogin = chkApiAutoLogin.Checked
            setting.ApiAutoRetryLogin = chkApiRetryLogin.Checked
            setting.ApiLoginRetrySec = nudApiRetrySec.Value
            setting.Save()

            '先進行簡單加密
            Dim encode As New encode

            Dim settings As XmlWriterSettings = New XmlWriterSettings()
            settings.Indent = True
            settings.IndentChars = ("    ")
            ' The element order here must match the read order in accountSetting_Load. IDs are
            ' upper-cased and trimmed, while the passwords are encrypted exactly as typed, without
            ' trimming.
            Using writer As XmlWriter = XmlWriter.Create(Application.StartupPath + "\system\accountSetting.xml", settings)
                writer.WriteStartElement("accountSetting")
                writer.WriteElementString("enable", chkEnable.Checked.ToString())
                writer.WriteElementString("uid", t_uid.Text.ToUpper().Trim())
                writer.WriteElementString("uidPassword", encode.Encrypt(t_uidPassword.Text))
                writer.WriteElementString("concordFirm", t_concordFirm.Text.ToUpper().Trim())
                writer.WriteElementString("concordAccount", t_concordAccount.Text.ToUpper().Trim())
                writer.WriteElementString("ekeyLoc", t_ekeyLoc.Text.Trim())
                writer.WriteElementString("ekeyPwd", encode.Encrypt(t_ekeyPwd.Text))
                writer.WriteEndElement()
                writer.Flush()
            End Using
            MessageBox.Show("儲存成功")
        Catch ex As Exception
            ' Only the first line of the exception text is logged, which holds its type and
            ' message.
            Dim buf As String() = ex.ToString().Split(vbCrLf)
            mainForm.systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " [ERR] " + buf(0) + vbCrLf)
        End Try
    End Sub

    '關閉 
    Private Sub b_close_Click(sender As System.Object, e As System.EventArgs) Handles b_close.Click
        Me.Close()
    End Sub

    Private Sub btnFileView_Click(sender As System.Object, e As System.EventArgs) Handles btnFileView.Click
        ' Cancelling leaves the previous path in place.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtSoundFilePath.Text = OpenFileDialog1.FileName
        Dim fi As New System.IO.FileInfo(txtSoundFilePath.Text)
        If fi.Exists Then
            ' The comparison is case-sensitive, so only a lowercase ".wav" extension is accepted,
            ' and a valid pick is previewed at once. If the chosen file does not exist, the path
            ' is kept with no message.
            If fi.Extension <> ".wav" Then
                MsgBox("必須為 WAV 檔", , "提示")
                txtSoundFilePath.Text = String.Empty
            Else
                My.Computer.Audio.Play(txtSoundFilePath.Text, AudioPlayMode.Background)
            End If
        End If
    End Sub

    Private Sub btnPlay_Click(sender As System.Object, e As System.EventArgs) Handles btnPlay.Click
        ' Each checked button plays its matching system sound.
        If rbSound1.Checked = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
        If rbSound2.Checked = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
        If rbSound3.Checked = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
        If rbSound4.Checked = True Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
        If rbSound5.Checked = True Then
            Try
                ' Keeps the browse button in step with button 5, as rbSound5_CheckedChanged also
                ' does.
                btnFileView.Enabled = rbSound5.Checked
                ' An empty path plays nothing. Errors from FileInfo or Play appear in a message
                ' box instead of the system message log.
                If txtSoundFilePath.Text.Trim <> String.Empty Then
                    Dim fi As New System.IO.FileInfo(txtSoundFilePath.Text)
                    If fi.Exists Then
                        If fi.Extension <> ".wav" Then
                            MsgBox("檔案格式錯誤!", , "提示")
                        Else
                            My.Computer.Audio.Play(txtSoundFilePath.Text, AudioPlayMode.Background)
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub rbSound5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbSound5.CheckedChanged
        ' The browse button follows button 5 whenever the selection changes.
        btnFileView.Enabled = rbSound5.Checked
    End Sub
End Class
