' Loads signal-order options from signalSetting.xml and followed-product options from
' orderSetting.xml into the dialog's controls. Both files are in the system folder under the
' startup path. Two tip-message values also come from application Settings. Load reads each file's
' elements in a fixed sequence, and save writes the same elements in the same sequence, so the two
' lists must stay in step because ReadElementString expects them in order. The market radio
' buttons rebuild the order-type list and restore its text from _cbType, which load fills. After a
' successful save, the main form re-reads the signal settings and the dialog closes.
Imports System.Xml

Public Class signalSetting
    ''' <summary>
    ''' Drop-shadow window-class style bit and the GetClassLong index of the class style, combined
    ''' in Load.
    ''' </summary>
    Private Const CS_DROPSHADOW As Int32 = &H20000
    Private Const GCL_STYLE As Int32 = (-26)
    ''' <summary>
    ''' Order type read from the file, kept so the radio handlers can restore the combo text after
    ''' clearing and refilling its items.
    ''' </summary>
    Private _cbType As String
    ''' <summary>
    ''' Shared default Settings instance holding TipMsgSec, ShowTipMsg and RecordBuyIn.
    ''' </summary>
    Private setting As Settings = Settings.Default
    Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

    Private Sub signalSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(Cursor.Position.X, Cursor.Position.Y)
        ' Reads the current class style and ORs in the shadow bit, so existing style bits are
        ' kept.
        Dim classStyle As Int32 = GetClassLong(Handle, GCL_STYLE)
        SetClassLong(Me.Handle, GCL_STYLE, classStyle Or CS_DROPSHADOW)
        ' Defaults used when the file can't be read: auto-send 0 (unchecked) and limit market.
        Dim cb_autoSend As Integer
        Dim rb_market As String = "LMT"
        Try
            ' Any failure is swallowed (missing file, wrong element order, bad conversion). Values
            ' read before it stay, and the rest keep their defaults.
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\signalSetting.xml")
                reader.Read()
                reader.ReadStartElement("signalSetting")
                ' The text converts implicitly to Decimal, and a value outside the control's range
                ' throws, which skips every later element.
                NumericUpDown1.Value = reader.ReadElementString("signalPower")
                _cbType = reader.ReadElementString("signalODType")
                cb_autoSend = reader.ReadElementString("signalAutoSend")
                rb_market = reader.ReadElementString("signalMarket")
                NumericUpDown2.Value = reader.ReadElementString("signalSlip")
                ' Save writes "True" or "False" here, and that text converts back to Boolean.
                chkMaxBuyIn.Checked = reader.ReadElementString("enableMaxBuyIn")
                nudMaxBuyIn.Value = reader.ReadElementString("maxBuyIn")
                reader.ReadEndElement()
            End Using
        Catch exp As Exception
        End Try
        If cb_autoSend = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Any stored value other than "LMT" selects market. Checking a radio button runs its
        ' CheckedChanged handler, which refills ComboBox1.
        If rb_market = "LMT" Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        '讀取跟單商品
        Dim i_FIMTX As Integer
        Dim i_FITX As Integer
        Dim i_Other As Integer
        Dim i_Option As Integer
        Dim i_turnOption As Integer
        Dim s_turnStrike As String
        Dim cp_turnStrike As String
        ' If this file fails, every product value is reset and an error is logged, overwriting
        ' anything already read. For example, s_turnStrike becomes "0" and the call/put value
        ' becomes "1".
        Try
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\orderSetting.xml")
                reader.Read()
                reader.ReadStartElement("orderSetting")
                i_FITX = reader.ReadElementString("FITX")
                i_FIMTX = reader.ReadElementString("FIMTX")
                i_Option = reader.ReadElementString("Option")
                i_Other = reader.ReadElementString("Other")
                i_turnOption = reader.ReadElementString("turnOption")
                s_turnStrike = reader.ReadElementString("turnStrike")
                cp_turnStrike = reader.ReadElementString("turnCallPut")

                reader.ReadEndElement()
            End Using
        Catch ex As Exception
            i_FITX = 0
            i_FIMTX = 0
            i_Option = 0
            i_Other = 0
            i_turnOption = 0
            s_turnStrike = 0
            cp_turnStrike = "1"
            ' The timestamp keeps the first 12 characters of the time of day, hours through
            ' milliseconds.
            mainForm.systemMessage.AppendText(Date.Now.TimeOfDay.ToString().Substring(0, 12) & " [ERR] " & "無法讀取跟單商品設定，請先進行設定" & vbCrLf)
        End Try
        ' These checks only ever set boxes to checked, never clear them. Checking c_FITX or
        ' c_FIMTX runs its handler, which enables GroupBox1.
        If i_FITX = 1 Then
            c_FITX.Checked = True
        End If
        If i_FIMTX = 1 Then
            c_FIMTX.Checked = True
        End If
        If i_Other = 1 Then
            c_Other.Checked = True
        End If
        If i_Option = 1 Then
            c_Option.Checked = True
        End If
        If i_turnOption = 1 Then
            c_turnOption.Checked = True
        End If
        t_turnStrike.Text = s_turnStrike
        ' Save writes 1 for call and 2 for put; anything other than "1", including "0", selects
        ' RadioButton4.
        If cp_turnStrike = "1" Then
            RadioButton3.Checked = True
        Else
            RadioButton4.Checked = True
        End If

        Try
            nudTipMsgSec.Value = setting.TipMsgSec
            chkShowTipMsg.Checked = setting.ShowTipMsg
        Catch ex As Exception
            mainForm.systemMessage.AppendText(Date.Now.TimeOfDay.ToString().Substring(0, 12) & " [ERR] " & "無法讀取訊息小視窗設定，請先進行設定" & vbCrLf)
        End Try

        ' For market orders, the file's order type is assigned to the combo box again after all
        ' other controls are set.
        Try
            If RadioButton2.Checked = True Then
                ComboBox1.Text = _cbType
            End If
        Catch exp As Exception
        End Try
    End Sub

    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click
        Me.Close()
    End Sub

    Private Sub b_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_save.Click
        Dim cb_autoSend As Integer

        ' Stays "LMT" if neither market button is checked.
        Dim rb_market As String = "LMT"
        If CheckBox1.Checked = True Then
            cb_autoSend = 1
        Else
            cb_autoSend = 0
        End If

        If RadioButton1.Checked Then
            rb_market = "LMT"
        ElseIf RadioButton2.Checked Then
            rb_market = "MKT"
        End If

        ' Stays 0 if neither button is checked. It is then written as "0", which load shows as
        ' RadioButton4.
        Dim cp_turnStrike As Integer
        If RadioButton3.Checked Then
            cp_turnStrike = 1
        ElseIf RadioButton4.Checked Then
            cp_turnStrike = 2
        End If

        Try
            setting.ShowTipMsg = chkShowTipMsg.Checked
            setting.TipMsgSec = nudTipMsgSec.Value
            ' With max buy-in off, RecordBuyIn is reset to 0 and Settings are saved. With it on,
            ' Save isn't called here, so the tip values are only assigned in memory.
            If chkMaxBuyIn.Checked = False Then
                setting.RecordBuyIn = 0
                setting.Save()
            End If
            ' One settings object, with four-space indentation, is shared by both writers.
            Dim writerSettings As New XmlWriterSettings() With _
              {
                .Indent = True,
                .IndentChars = ("    ")
              }
            ' Element order must match the read sequence in signalSetting_Load.
            Using writer As XmlWriter = XmlWriter.Create(Application.StartupPath & "\system\signalSetting.xml", writerSettings)
                writer.WriteStartElement("signalSetting")
                writer.WriteElementString("signalPower", NumericUpDown1.Value)
                writer.WriteElementString("signalODType", ComboBox1.Text)
                writer.WriteElementString("signalAutoSend", cb_autoSend)
                writer.WriteElementString("signalMarket", rb_market)
                writer.WriteElementString("signalSlip", NumericUpDown2.Value)
                writer.WriteElementString("enableMaxBuyIn", chkMaxBuyIn.Checked)
                writer.WriteElementString("maxBuyIn", nudMaxBuyIn.Value)
                writer.WriteEndElement()
                writer.Flush()
            End Using
            Using writer2 As XmlWriter = XmlWriter.Create(Application.StartupPath & "\system\orderSetting.xml", writerSettings)
                writer2.WriteStartElement("orderSetting")
                ' IIf yields 1 or 0, written as "1" or "0", which load compares with 1.
                writer2.WriteElementString("FITX", IIf(c_FITX.Checked, 1, 0))
                writer2.WriteElementString("FIMTX", IIf(c_FIMTX.Checked, 1, 0))
                writer2.WriteElementString("Option", IIf(c_Option.Checked, 1, 0))
                writer2.WriteElementString("Other", IIf(c_Other.Checked, 1, 0))
                writer2.WriteElementString("turnOption", IIf(c_turnOption.Checked, 1, 0))
                writer2.WriteElementString("turnStrike", t_turnStrike.Text.Trim)
                writer2.WriteElementString("turnCallPut", cp_turnStrike)
                writer2.WriteEndElement()
                writer2.Flush()
            End Using
            MessageBox.Show("儲存成功")
            ' Runs only after both files are written, so the main form reads the new values.
            mainForm.readSignalSetting()
            Me.Close()
        Catch exp As Exception
            ' Splitting on the first character of vbNewLine keeps only the exception text before
            ' the first line break.
            Dim sTemp() As String = exp.ToString().Split(vbNewLine)
            mainForm.systemMessage.AppendText(Date.Now.TimeOfDay.ToString().Substring(0, 12) & " [ERR] " & sTemp(0) & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Limit orders offer ROD, IOC and FOK and enable the slip controls. This also fires on
    ''' uncheck, when only the list is rebuilt, and the disabling is left to RadioButton2's handler.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("ROD")
            ComboBox1.Items.Add("IOC")
            ComboBox1.Items.Add("FOK")
            ComboBox1.Text = _cbType
            If RadioButton1.Checked = True Then
                Label4.Enabled = True
                Label5.Enabled = True
                NumericUpDown2.Enabled = True
            End If
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Market orders offer only IOC and FOK and disable the slip controls.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("IOC")
            ComboBox1.Items.Add("FOK")
            ComboBox1.Text = _cbType
            If RadioButton2.Checked = True Then
                Label4.Enabled = False
                Label5.Enabled = False
                NumericUpDown2.Enabled = False
            End If
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' GroupBox1 is enabled while either futures box is checked. The FIMTX handler applies the same
    ''' rule, so a change to either box re-evaluates it.
    ''' </summary>
    Private Sub c_FITX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_FITX.CheckedChanged
        If c_FITX.Checked Or c_FIMTX.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

    Private Sub c_FIMTX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_FIMTX.CheckedChanged
        If c_FITX.Checked Or c_FIMTX.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

End Class
