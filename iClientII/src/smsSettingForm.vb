' Loads and saves SMS and Gmail notification settings in system\smsSetting.xml under the
' application startup folder. On load the form opens at the cursor, adds a drop shadow to its
' window class and reads the XML in a fixed element order, decrypting both passwords through
' encode. Each flag then sets its checkbox and enables or disables its group box. Saving writes
' the same elements in the same order with encrypted passwords, asks mainForm to reread the
' settings and closes. The checkbox handlers keep each group box's enabled state matched to its
' checkbox.
Imports System.Runtime.InteropServices
Imports System.Xml

Public Class smsSettingForm
    Private Const CS_DROPSHADOW As Integer = &H20000
    Private Const GCL_STYLE As Integer = -26

    Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" _
        (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" _
        (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

    Private Sub smsSettingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim smsFlag As Integer
        Dim gmailFlag As Integer
        Me.Location = New Point(Cursor.Position.X, Cursor.Position.Y)
        ' Sets the style on the window class rather than on this one window, so the shadow applies
        ' to every window created from that class.
        SetClassLong(Me.Handle, GCL_STYLE, _
            GetClassLong(Me.Handle, GCL_STYLE) Or CS_DROPSHADOW)
        Try
            Dim m_de As encode = New encode
            ' ReadElementString takes elements strictly in sequence, so this order must match the
            ' one written in saveGmail_Click. A missing file, reordered element or bad value
            ' throws into the empty Catch, which leaves the remaining fields blank.
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\smsSetting.xml")
                reader.Read()
                reader.ReadStartElement("smsSetting")
                ' The element text is converted implicitly to Integer, so "1" becomes 1 and
                ' non-numeric text throws.
                smsFlag = reader.ReadElementString("smsFlag")
                smsAccount.Text = reader.ReadElementString("smsAccount")
                smsPasswd.Text = m_de.Decrypt(reader.ReadElementString("smsPassword"))
                smsPhone.Text = reader.ReadElementString("smsPhone")

                gmailFlag = reader.ReadElementString("gmailFlag")
                gmailAccount.Text = reader.ReadElementString("gmailAccount")
                gmailPasswd.Text = m_de.Decrypt(reader.ReadElementString("gmailPassword"))
                gmailAddress.Text = reader.ReadElementString("gmailAddress")
                reader.ReadEndElement()
            End Using
        Catch ex As Exception
        End Try

        ' If reading failed before a flag was read, that flag is still 0, so its group box starts
        ' disabled.
        If smsFlag = 1 Then
            CheckBox1.Checked = True
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If

        If gmailFlag = 1 Then
            CheckBox2.Checked = True
            GroupBox2.Enabled = True
        Else
            GroupBox2.Enabled = False
        End If
    End Sub

    Private Sub saveGmail_Click(sender As Object, e As EventArgs) Handles saveGmail.Click
        Dim smsFlag As Integer
        Dim gmailFlag As Integer

        If CheckBox1.Checked = True Then
            smsFlag = 1
        Else
            smsFlag = 0
        End If

        If CheckBox2.Checked = True Then
            gmailFlag = 1
        Else
            gmailFlag = 0
        End If

        Try
            Dim m_de As encode = New encode
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.IndentChars = ("    ")

            ' Replaces the whole file; the element order below is what the load handler expects.
            Using writer As XmlWriter = XmlWriter.Create(Application.StartupPath & "\system\smsSetting.xml", settings)
                writer.WriteStartElement("smsSetting")
                ' The Integer is converted to the text "1" or "0", matching the check in the load
                ' handler.
                writer.WriteElementString("smsFlag", smsFlag)
                writer.WriteElementString("smsAccount", smsAccount.Text.Trim)
                writer.WriteElementString("smsPassword", m_de.Encrypt(smsPasswd.Text.Trim))
                writer.WriteElementString("smsPhone", smsPhone.Text.Trim)

                writer.WriteElementString("gmailFlag", gmailFlag)
                writer.WriteElementString("gmailAccount", gmailAccount.Text.Trim)
                writer.WriteElementString("gmailPassword", m_de.Encrypt(gmailPasswd.Text.Trim))
                writer.WriteElementString("gmailAddress", gmailAddress.Text.Trim)
                writer.WriteEndElement()
                writer.Flush()
            End Using
            MessageBox.Show("儲存成功")
            ' Runs after the Using block has closed the writer, so mainForm reads the finished
            ' file.
            mainForm.readSmsSetting()
            Me.Close()
        Catch ex As Exception
            ' Only the first line of the exception text is logged. The first 12 characters of the
            ' time of day give a stamp such as "14:05:09.123".
            Dim errorMsg As String() = ex.ToString.Split(ControlChars.CrLf)
            mainForm.systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] " & errorMsg(0) & ControlChars.CrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the group box locks its input fields while the service is switched off.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub


    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            GroupBox2.Enabled = True
        Else
            GroupBox2.Enabled = False
        End If
    End Sub

    Private Sub b_close_Click(sender As Object, e As EventArgs) Handles b_close.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Holds a sound option: an on/off switch, an integer choice and a file path.
''' </summary>
Public Class SoundSetStruct
    Public Property SoundEnable As Boolean
    Public Property SoundSet As Integer
    Public Property SoundFilePath As String
End Class
