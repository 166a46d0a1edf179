' Runs the client's server session for the main form. Load reads the credentials held by
' loginForm, optionally takes the server IP from a file, and opens a SocketClient connection with
' InsMessage and tipMessage registered as its callbacks. It then skins the controls and loads
' settings. InsMessage reads the command on each incoming message and handles reconnects, login
' replies, order refreshes, forced logout and purchase signals. It shares _order, _commodity,
' _commodityPrice, _buffAcc and _buffPwd with the rest of mainForm. TimerUICallBak and UILabelText
' move timer and label changes onto the UI thread when they are called from another thread.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Newtonsoft.Json

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When called off the UI thread, it invokes itself on the UI thread with the same arguments
    ''' and then returns. sec is in seconds, so sec = 5 gives Interval 5000 ms. A Windows Forms
    ''' timer rejects an interval below 1, so sec must be at least 1 when bool is True.
    ''' </summary>
    Public Sub TimerUICallBak(ByVal tm As System.Windows.Forms.Timer, ByVal bool As Boolean, ByVal sec As Integer)
        If Me.InvokeRequired Then
            Dim d As New TimerCallBack(AddressOf TimerUICallBak)
            Me.Invoke(d, New Object() {tm, bool, sec})
        ElseIf bool Then
            tm.Interval = sec * 1000
            tm.Enabled = bool
            tm.Start()
        Else
            tm.Enabled = False
            tm.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern as TimerUICallBak: it re-invokes itself on the UI thread, and only
    ''' that call sets the text.
    ''' </summary>
    Public Sub UILabelText(ByVal lbl As System.Windows.Forms.Label, ByVal txt As String)
        If Me.InvokeRequired Then
            Dim d As New UILabelCallBack(AddressOf UILabelText)
            Me.Invoke(d, New Object() {lbl, txt})
        Else
            lbl.Text = txt
        End If
    End Sub

    ''' <summary>
    ''' The credentials are copied before StartSocket because InsMessage sends _buffAcc and _buffPwd
    ''' when the server asks for authority. The callbacks are registered before the socket starts,
    ''' so messages that arrive straight after connecting have a handler.
    ''' </summary>
    Private Sub mainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Purpose   : Load後會出現的初始 Instruction

        loginForm.Visible = False
        _buffAcc = loginForm.buffAcc
        _buffPwd = loginForm.buffPwd

        '宣告socket 連線類別
        If IO.File.Exists(Application.StartupPath & "\system\ip.txt") Then _ip = IO.File.ReadAllText(Application.StartupPath & "\system\ip.txt").Trim()
        socket = New SocketClient.ClientSocket(_ip, _port)
        socket.registerDeleagte(AddressOf InsMessage)
        socket.registerTipDeleagte(AddressOf tipMessage)

        Dim socketResult As New SocketClient.SocketResult
        Try
            socketResult = socket.StartSocket()
            ' TimeOfDay text starts "hh:mm:ss.fffffff", so the first 12 characters give a
            ' millisecond stamp, e.g. "09:05:03.1234567" becomes "09:05:03.123". The same prefix
            ' is used for every log line in this file.
            If Not socketResult.Bool Then systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & socketResult.Message & Constants.vbNewLine)
        Catch ex As System.Net.Sockets.SocketException
            ' Only SocketException is caught here. Any other failure from StartSocket propagates
            ' out of Load.
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & ex.Message & Constants.vbNewLine)
        End Try

        '初始化此視窗(背景顏色、背景圖片...ETC)        
        '主視窗背景
        Me.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_background.gif")
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_logo.jpg")
        '設定主視窗左方的選單
        b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_10.jpg")
        b_accountSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_20.jpg")
        b_smsSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_30.jpg")
        b_advise.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_40.jpg")
        b_about.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_50.jpg")
        '設定主視窗右上角的button
        b_minimun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_01.jpg")
        b_maxmun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_02.jpg")
        b_close.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_03.jpg")

        b_phone.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_10.gif")
        b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20.gif")

        b_MultiAccount.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_multiAccount_601.jpg")

        ' Adds the drop-shadow style to the window class, not just to this window, by OR-ing it
        ' into the current class style bits.
        SetClassLong(CInt(Me.Handle), GCL_STYLE, GetClassLong(CInt(Me.Handle), GCL_STYLE) Or CS_DROPSHADOW)

        '設定系統顯示tab，預設為次帳號資料
        changeTab(1)

        '關閉api界面 
        AxLormemexOcxApi1.Visible = False

        '帳號資訊
        SetLstAccountInfo()

        '讀取盤別檔案設定
        ReadOptionTickUnit()

        '讀取聲音設定檔案
        ReadSoundSet()


    End Sub

    Public Sub tipMessage(ByVal recMessage As SocketClient.SocketMessage)
        ' Splits the first tip message into 1000-character pages. For length 2500, integer
        ' division gives 2 and the remainder 500 adds a third page. Mid then starts at 1, 1001 and
        ' 2001. An empty message gives zero pages, so no box is shown.
        Dim page As Integer = recMessage.TipMessage.FirstOrDefault.Length \ 1000
        If recMessage.TipMessage.FirstOrDefault.Length Mod 1000 > 0 Then page += 1
        For i As Integer = 0 To (page - 1)
            MsgBox("[ " & recMessage.SendDataTime & " ]    |   [ " & recMessage.LoginUserID & " ]   |   [ 第" & (i + 1).ToString & " / " & page.ToString & "頁 ]" & vbLf & vbLf & Mid(recMessage.TipMessage.FirstOrDefault, (1 + (1000 * i)), 1000))
        Next
    End Sub

    ''' <summary>
    ''' Does nothing when records is Nothing. Each record is one log line.
    ''' </summary>
    Public Sub WriteOrderRecordToUI(ByVal records As List(Of SocketClient.Order))
        If Not records Is Nothing Then


            systemMessage.AppendText(Constants.vbNewLine)
            systemMessage.AppendText(">> 讀取專家本日操作歷史訊息中....." & Constants.vbNewLine)

            Dim tempProductCode As String = String.Empty
            For Each or1 In records

                ' A ">>" spacer is written only when the product code differs from the previous
                ' record's code. Grouping therefore only works if records arrive ordered by
                ' product.
                If tempProductCode <> or1.ProductCode And tempProductCode <> String.Empty Then
                    systemMessage.AppendText(">>" & Constants.vbNewLine)

                End If

                ' Any TradeFlag other than BUY is shown as a sale. ConvertPrice also trims the
                ' quantity, so a quantity of 2.00 is shown as 2.
                systemMessage.AppendText(">>  " + or1.RecordTime.ToString("yyyy/MM/dd HH:mm:ss:fff") + " " + or1.ExpertName + " > " & IIf(or1.TradeFlag = SocketClient.TradeType.BUY, "[買入]", "[賣出]") & " 商品：" & or1.ProductCode & " " & "口數：" & ConvertPrice(or1.BuyIn.ToString) & " " & "價位：" & ConvertPrice(or1.SendPrice.ToString) & Constants.vbNewLine)
                tempProductCode = or1.ProductCode
            Next
            systemMessage.AppendText(">> 專家本日操作歷史訊息讀取結束" & Constants.vbNewLine)
            systemMessage.AppendText(Constants.vbNewLine)

        End If
    End Sub

    ''' <summary>
    ''' Returns the value with at most two decimals and no trailing zeros, e.g. "12.500" gives
    ''' "12.5", "3.00" gives "3" and "1.236" gives "1.24". Non-numeric text comes back unchanged.
    ''' </summary>
    Public Function ConvertPrice(ByVal strPrice As String) As String
        If IsNumeric(strPrice) Then
            Return Decimal.Parse(strPrice).ToString("0.##")
        Else
            Return strPrice
        End If

    End Function


    ''' <summary>
    ''' The command checks are separate Ifs rather than ElseIf, so a message is tested against every
    ''' branch. The one exception is the Exit Sub in the re-login branch.
    ''' </summary>
    Public Sub InsMessage(ByVal recMessage As SocketClient.SocketMessage)
        ' Purpose   : 高優先序判斷Instruction 

        '因為訊號寫入改為非同步多緒，會有Cross-thread 問題
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        If recMessage.Command = SocketClient.Instruction.BadConnShutDown Then


            ' The calling thread waits 15 seconds before it checks whether the connection really
            ' dropped. No other message is handled on this thread during that time.
            System.Threading.Thread.Sleep(15000)


            If Not socket.SocketConncted.Connected Then

                ' Orders are cleared and the grid is redrawn before reconnecting, so no stale
                ' orders show until the server sends them again.
                _order = New List(Of SocketClient.Order)
                updateDGV()

                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 連線中斷....系統重新連線中...." & Constants.vbNewLine)
                Dim socketResult As SocketClient.SocketResult = socket.StartSocket()
                If Not socketResult.Bool Then
                    systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & socketResult.Message.ToString & Constants.vbNewLine)
                    ' If the reconnect fails, AutoLoginTimer retries every LoginRetrySec seconds.
                    ' If it succeeds, the timer is stopped.
                    TimerUICallBak(AutoLoginTimer, True, settings.LoginRetrySec)
                Else
                    TimerUICallBak(AutoLoginTimer, False, settings.LoginRetrySec)
                End If

            End If
        End If

        If recMessage.Command = SocketClient.Instruction.AuthorityQuery2 Then

            '----------系統權限驗證
            Dim socketMsgACT As New SocketClient.SocketMessage
            socketMsgACT.Command = SocketClient.Instruction.LoginVerify
            ' The client ID is the hash of the socket's local address object. The other outgoing
            ' messages in this file use the same value.
            socketMsgACT.SocketClientID = socket.myIPaddress.GetHashCode
            socketMsgACT.LoginUserID = _buffAcc
            socketMsgACT.LoginPassword = _buffPwd
            socketMsgACT.SendDataTime = Date.Now

            socket.SocketWrite(socketMsgACT)
        End If


        '取數資料
        If recMessage.Command = SocketClient.Instruction.ReplyOrderInfo Then

            ' _order is replaced as a whole with the server's list, not merged.
            _order = recMessage.ListOrder

            WriteOrderRecordToUI(recMessage.OrderRecordCollection)

            updateDGV()

        End If

        '回復登入訊息
        If recMessage.Command = SocketClient.Instruction.LoginVerify Then

            If recMessage.VerifyReply = SocketClient.ReplyType.LoginDone Then '登入後驗證回復
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 登入成功" & Constants.vbNewLine)
                _commodity = recMessage.ListProduct

                ' ReDim discards old prices and sizes the array to one slot per product. With zero
                ' products it becomes empty.
                ReDim _commodityPrice(_commodity.Count - 1)

                _order = recMessage.ListOrder

                WriteOrderRecordToUI(recMessage.OrderRecordCollection)

                ' The order here is connectDDE, then per-account signal settings, then the daily
                ' buy-in reset, then main. Timer1 starts last and ticks every 2 seconds.
                connectDDE()
                '讀取每帳號個別設定
                readSignalSetting()
                '如果有多帳號的話，將資料庫取回的資料與本地上最大可買入數做比較
                If _enableMaxBuyIn Then
                    ' The dates are compared as short-date strings. The first successful login on
                    ' a new day sets RecordBuyIn back to 0 and saves it.
                    If settings.RecordDate <> Now.ToShortDateString Then
                        settings.RecordDate = Now.ToShortDateString
                        settings.RecordBuyIn = 0
                        settings.Save()
                    End If
                End If

                main()

                Timer1.Enabled = True
                Timer1.Interval = 2000
                Timer1.Start() 'Start the timer
            End If

            If recMessage.VerifyReply = SocketClient.ReplyType.ReLogin Then '重新連線登入

                Dim result As MsgBoxResult

                ' With AutoLogin on, the retry timer starts and the reply is treated as Yes, so a
                ' forced login is sent at once without asking.
                If settings.AutoLogin Then
                    '---------------目前帳號已重複登入，自動登入啟動中，則自動設定為開始於登入失敗倒數後強制登入
                    TimerUICallBak(AutoLoginTimer, True, settings.LoginRetrySec)
                    result = MsgBoxResult.Yes
                Else
                    '提示訊息,是否TKO其他登入者
                    result = MsgBox("此帳號目前已於其它電腦登入…是否強制登入(強制登入將踢除其它電腦連線)?", vbQuestion + vbYesNo, "請確認！")
                End If

                ' Exit Sub also skips every later check in InsMessage for this message, including
                ' the Verify test below.
                If result = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Dim socketMsg As New SocketClient.SocketMessage
                    socketMsg.Command = SocketClient.Instruction.LoginVerify
                    socketMsg.SocketClientID = socket.myIPaddress.GetHashCode
                    socketMsg.LoginUserID = _buffAcc
                    socketMsg.LoginPassword = _buffPwd
                    socketMsg.SendDataTime = Date.Now
                    ' This flag is the only difference from the authority-query login, and it asks
                    ' the server to take over the other session.
                    socketMsg.EnforceLogin = True
                    socket.SocketWrite(socketMsg)
                End If

            End If

            ' This runs for any LoginVerify reply whose Verify is False, whatever VerifyReply
            ' says. It closes the socket before closing the form.
            If recMessage.Verify = False Then
                MsgBox("帳號密碼錯誤")
                socket.CloseSocket()
                Me.Close()
            End If

        End If

        '被強制登出
        If recMessage.Command = SocketClient.Instruction.SocketOutVerify And recMessage.VerifyReply = SocketClient.ReplyType.LogoutAccept Then
            MsgBox("已被強制登出")
            mainClosing()
        End If

        '訊號失敗接收表達
        If recMessage.Command = SocketClient.Instruction.SignalIncorrect Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 訊號接收失敗！" & Constants.vbNewLine)

            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 重新取得最新資料！" & Constants.vbNewLine)
            ' Asks the server for the current orders. The reply comes back through the
            ' ReplyOrderInfo branch above.
            Dim socketMsg As New SocketClient.SocketMessage
            socketMsg.Command = SocketClient.Instruction.ReplyOrderInfo
            socketMsg.SocketClientID = socket.myIPaddress.GetHashCode
            socketMsg.LoginUserID = _buffAcc
            socketMsg.LoginPassword = _buffPwd
            socketMsg.SendDataTime = Date.Now
            socket.SocketWrite(socketMsg)

        End If

        'Signal事件
        If recMessage.Command = SocketClient.Instruction.PurchaseSignal Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 收到訊號" & Constants.vbNewLine)

            ' Each signal gets its own background thread, so addOrder can run while later messages
            ' are handled and does not keep the process alive on exit.
            Dim thrd As New Thread(AddressOf addOrder)
            thrd.IsBackground = True
            thrd.Start(recMessage)
        End If

    End Sub

    ''' <summary>
    ''' Nothing plays when _soundFlag is off. SoundSet values 0 to 3 map to system sounds. Value 4
    ''' plays a custom file only if the path is non-empty, the file exists and its extension is
    ''' exactly ".wav", so the comparison is case-sensitive. Any other value plays nothing.
    ''' </summary>
    Public Sub PlaySound()
        ' Purpose   : 播放聲音
        If _soundFlag Then
            Select Case soundSetInfo.SoundSet
                Case 0
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
                Case 1
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                Case 2
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                Case 3
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
                Case 4
                    Try
                        If soundSetInfo.SoundFilePath <> String.Empty Then
                            Dim file As New System.IO.FileInfo(soundSetInfo.SoundFilePath)
                            If file.Exists Then
                                If file.Extension = ".wav" Then
                                    My.Computer.Audio.Play(soundSetInfo.SoundFilePath, AudioPlayMode.Background)
                                End If

                            End If
                        End If

                    Catch ex As Exception
                        ' A failure while playing the custom file is shown in a message box and is
                        ' not rethrown.
                        MsgBox(ex.Message.ToString)
                    End Try

            End Select
        End If
    End Sub

End Class
