Imports System.IO
Imports System.Xml

''' <summary>
''' The login form restores the saved account and password from system\loginSetting.xml on load,
''' writes them back on login, then shows mainForm.
''' </summary>
Public Class loginForm
    Public _ver As String = "1.00"
    ''' <summary>
    ''' The path ends with a separator, so image file names are simply appended to it.
    ''' </summary>
    Private imagePath As String = IO.Path.Combine(Application.StartupPath, "image") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' Paint draws only while this is below 1, and Load resets it to 0.
    ''' </summary>
    Private _paintFlag As Integer = 0
    Public buffAcc As String
    Public buffPwd As String
    Public userOrder As String 'user要下的單

    ''' <summary>
    ''' GetDC with IntPtr.Zero returns the whole screen's device context, which must be handed back
    ''' through ReleaseDC.
    ''' </summary>
    Private Declare Function GetDC Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr

    Private Sub loginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.BackgroundImage = Image.FromFile(imagePath & "soro_login_03.jpg")
        PictureBox2.BackgroundImage = Image.FromFile(imagePath & "soro_login_05.gif")
        b_login.BackgroundImage = Image.FromFile(imagePath & "soro_login_06.gif")
        b_cancel.BackgroundImage = Image.FromFile(imagePath & "soro_login_07.gif")
        b_contact.BackgroundImage = Image.FromFile(imagePath & "soro_login_08.gif")

        _paintFlag = 0

        ' Errors are swallowed so the form still opens; the system folder must exist before
        ' iBuffettLogin writes loginSetting.xml into it.
        Try
            '檢查資料夾確認有system 資料夾
            Dim systemDirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\system") '設定資料夾路徑
            If systemDirInfo.Exists Then
            Else
                ' 建立資料夾目錄
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\system")
            End If

            '檢查資料夾確認有systemLog 資料夾
            Dim systemLogDirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\systemLog") '設定資料夾路徑
            If systemLogDirInfo.Exists Then
            Else
                ' 建立log資料夾目錄
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\systemLog")
            End If

            '檢查資料夾確認有log資料夾
            Dim logDirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\log") '設定資料夾路徑
            If logDirInfo.Exists Then
            Else
                ' 建立資料夾目錄
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\log")
            End If
        Catch ex As Exception

        End Try

        '若有存帳密則讀取匯入Xml
        Try
            Dim myEncoder As encode = New encode '創一個de/encode的class
            ' The reader expects the exact layout iBuffettLogin writes: a loginSetting root
            ' holding account, then password. A missing file or a different order is swallowed,
            ' and a Decrypt failure leaves the account filled but the password untouched.
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\loginSetting.xml")
                ' Read lands on the first node, usually the XML declaration; ReadStartElement then
                ' moves on to the content and the root element.
                reader.Read()
                reader.ReadStartElement("loginSetting")
                t_account.Text = reader.ReadElementString("account")
                t_password.Text = myEncoder.Decrypt(reader.ReadElementString("password")) 'decode
                reader.ReadEndElement()
            End Using
        Catch ex As Exception

        End Try

    End Sub

    Private Sub loginForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim desktop As IntPtr
        Dim g As Graphics
        ' The frame images are drawn on the screen around the form's position, not on the form
        ' itself. For a form at (100,50), the first image lands at (85,36) and the third at
        ' (738,50).
        If (_paintFlag < 1) Then
            desktop = GetDC(IntPtr.Zero)
            g = Graphics.FromHdc(desktop)

            g.DrawImage(New Bitmap(imagePath & "soro_login_01.png"), Me.Location.X - 15, Me.Location.Y - 14)
            g.DrawImage(New Bitmap(imagePath & "soro_login_02.png"), Me.Location.X - 15, Me.Location.Y)
            g.DrawImage(New Bitmap(imagePath & "soro_login_04.png"), Me.Location.X + 638, Me.Location.Y)
            g.DrawImage(New Bitmap(imagePath & "soro_login_09.png"), Me.Location.X - 15, Me.Location.Y + 325)

            ' The Graphics object is disposed before the device context it wraps is released.
            g.Dispose()
            ReleaseDC(IntPtr.Zero, desktop)

            _paintFlag = _paintFlag + 1
        End If
    End Sub

    ''' <summary>
    ''' Each hover and leave handler loads a fresh image from disk to switch a button between its
    ''' normal and "_on" look.
    ''' </summary>
    Private Sub b_login_MouseHover(sender As Object, e As EventArgs) Handles b_login.MouseHover
        b_login.BackgroundImage = Image.FromFile(imagePath & "soro_login_06_on.gif")
    End Sub

    Private Sub b_cancel_MouseHover(sender As Object, e As EventArgs) Handles b_cancel.MouseHover
        b_cancel.BackgroundImage = Image.FromFile(imagePath & "soro_login_07_on.gif")
    End Sub

    Private Sub b_contact_MouseHover(sender As Object, e As EventArgs) Handles b_contact.MouseHover
        b_contact.BackgroundImage = Image.FromFile(imagePath & "soro_login_08_on.gif")
    End Sub

    Private Sub b_login_MouseLeave(sender As Object, e As EventArgs) Handles b_login.MouseLeave
        b_login.BackgroundImage = Image.FromFile(imagePath & "soro_login_06.gif")
    End Sub

    Private Sub b_cancel_MouseLeave(sender As Object, e As EventArgs) Handles b_cancel.MouseLeave
        b_cancel.BackgroundImage = Image.FromFile(imagePath & "soro_login_07.gif")
    End Sub

    Private Sub b_contact_MouseLeave(sender As Object, e As EventArgs) Handles b_contact.MouseLeave
        b_contact.BackgroundImage = Image.FromFile(imagePath & "soro_login_08.gif")
    End Sub

    Private Sub b_cancel_Click(sender As Object, e As EventArgs) Handles b_cancel.Click
        Me.Close()
    End Sub

    Private Sub b_contact_Click(sender As Object, e As EventArgs) Handles b_contact.Click
        Try
            ' The mailto URI opens the default mail handler; if none is registered, the exception
            ' is swallowed.
            System.Diagnostics.Process.Start("mailto: SoroTrade客服(service@support.example)")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub b_login_Click(sender As Object, e As EventArgs) Handles b_login.Click
        ' One fixed account and password pair opens mainForm without saving anything; any other
        ' pair is stored and then handled by iBuffettLogin.
        If (t_account.Text = "A100000000") And (t_password.Text = "<PASSWORD>") Then
            mainForm.Show()
        Else
            buffAcc = t_account.Text
            buffPwd = t_password.Text
            iBuffettLogin(buffAcc, buffPwd)
        End If
    End Sub

    '登入驗證
    Private Sub iBuffettLogin(ByVal acc As String, ByVal pwd As String)
        Try    '存xml
            Dim myEncoder As encode = New encode
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.IndentChars = ("    ")
            ' The file is overwritten on every login. The values come from the text boxes, which
            ' hold the same text as acc and pwd. The password goes through Encrypt so that Load
            ' can reverse it with Decrypt, and mainForm is still shown if writing fails.
            Using writer As XmlWriter = XmlWriter.Create(Application.StartupPath & "\system\loginSetting.xml", settings)
                writer.WriteStartElement("loginSetting")
                writer.WriteElementString("account", t_account.Text)
                writer.WriteElementString("password", myEncoder.Encrypt(t_password.Text)) 'encode
                writer.WriteEndElement()
                writer.Flush()
            End Using
        Catch ex As Exception

        End Try
        '============================測試============================
        mainForm.Show()
    End Sub
End Class
