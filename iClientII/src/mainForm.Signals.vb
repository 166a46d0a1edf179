' Turns incoming trade signals into order requests by netting each one against the open orders
' kept in `_order`, then shows a balloon tip, logs a line in the system message box and refreshes
' the grid. `addOrder` runs on a worker thread and marshals `calcOrder` onto the UI thread, which
' holds the form's monitor while it reads and changes `_order`. `main` sets up the form on
' startup: it loads SMS and sound flags, starts the background `updatePrice` thread, may trigger
' an API login and then arms the auto-relogin timer. Prices arrive by DDE into `_commodityPrice`,
' filled once by `connectDDE` and kept current by the `Advise` handler, and small helpers fetch
' web text and append to a daily error log.
Imports System.Data.OleDb
Imports MeltaZa
Imports System.Threading
Imports System.IO
Imports System.Threading.Thread
Imports System.Text
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Net
Imports SocketClient
Imports System.Xml.Serialization
Imports NDde.Client

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a tray balloon describing a signal when the ShowTipMsg setting is on. The quantity is
    ''' passed separately from the order because callers pass the netted amount actually sent, not
    ''' `ord.BuyIn`. Any exception is swallowed so a display failure never interrupts order
    ''' handling.
    ''' </summary>
    Private Sub ShowTipMsg(ord As Order, flgtype As String, buyIn As Integer)
        Try
            If settings.ShowTipMsg = True Then
                Dim tipText As String = String.Empty

                If ord.Transaction = TransactionType.Open Then
                    tipText = "專家：" + ord.ExpertName + vbCrLf +
                    "時間：" + ord.RecordTime.ToString("yyyy/MM/dd HH:mm:ss:ffff") + vbCrLf +
                    "方向：" + flgtype + vbCrLf +
                    "商品：" + ord.ProductName + vbCrLf +
                    "月份：" + ord.Month + vbCrLf +
                    "口數：" + buyIn.ToString() + vbCrLf +
                    "價位：" + ord.SendPrice.ToString()
                Else
                    ' Every non-Open transaction also shows CallPut and strike price; Open
                    ' transactions omit them.
                    tipText = "專家：" + ord.ExpertName + vbCrLf +
                    "時間：" + ord.RecordTime.ToString("yyyy/MM/dd HH:mm:ss:ffff") + vbCrLf +
                    "方向：" + flgtype + vbCrLf +
                    "商品：" + ord.ProductName + vbCrLf +
                    "月份：" + ord.Month + vbCrLf +
                    "CallPut：" + ord.CallPut + vbCrLf +
                    "履約價：" + CStr(ord.StrikePrice) + vbCrLf +
                    "口數：" + buyIn.ToString() + vbCrLf +
                    "價位：" + ord.SendPrice.ToString()
                End If

                ' The balloon stays for `settings.TipMsgSec` (the value ShowBalloonTip takes as
                ' its timeout).
                NotifyIcon1.ShowBalloonTip(settings.TipMsgSec, "有新訊號", tipText, ToolTipIcon.Info)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Nets one signal against the stored open orders and sends the resulting order. With no match
    ''' it sends the signal as-is and stores it. With a match it either closes the stored order
    ''' (Cover) or sends only the difference needed to reach the new size and side, then overwrites
    ''' the stored order with the signal's values.
    ''' </summary>
    Private Sub calcOrder(recMessage As SocketMessage)
        PlaySound()

        ' Locks on the form so `_order` is read and changed by one caller at a time; the lock is
        ' taken before the Try, so the early exit below must release it itself.
        Threading.Monitor.Enter(Me)

        Dim ord As Order = recMessage.ListOrder.FirstOrDefault
        If ord Is Nothing Then
            Threading.Monitor.Exit(Me)
            Exit Sub
        End If
        Try
            Dim ff As Order = Nothing

            If ord.Transaction = TransactionType.Open Then
                ' Looks for an open entry on the same exchange, product, month, CallPut and strike
                ' whose BS differs from the signal's. Both branches use the same criteria, so the
                ' transaction type does not change the lookup.
                ff = _order.Where(Function(w) w.FuturesExchangeCode = ord.FuturesExchangeCode AndAlso
                                      w.ProductCode = ord.ProductCode AndAlso
                                      w.Month = ord.Month AndAlso
                                      w.CallPut = ord.CallPut AndAlso
                                      w.StrikePrice = ord.StrikePrice AndAlso
                                      w.BS <> ord.BS AndAlso
                                      w.Transaction = TransactionType.Open).FirstOrDefault
            Else
                ff = _order.Where(Function(w) w.FuturesExchangeCode = ord.FuturesExchangeCode AndAlso
                                      w.ProductCode = ord.ProductCode AndAlso
                                      w.Month = ord.Month AndAlso
                                      w.CallPut = ord.CallPut AndAlso
                                      w.StrikePrice = ord.StrikePrice AndAlso
                                      w.BS <> ord.BS AndAlso
                                      w.Transaction = TransactionType.Open).FirstOrDefault
            End If

            ' No match: the signal is a fresh position. Only Buy and Sell get a tip and log line,
            ' but the order is sent and stored for any TradeFlag.
            If ff Is Nothing Then
                '新單
                Select Case ord.TradeFlag
                    Case TradeType.Buy
                        ShowTipMsg(ord, "買進", ord.BuyIn)

                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 買進，商品：" + ord.ProductCode + " 口數：" + CStr(ord.BuyIn) + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                    Case TradeType.Sell
                        ShowTipMsg(ord, "賣出", ord.BuyIn)

                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 賣出，商品：" + ord.ProductCode + " 口數：" + CStr(ord.BuyIn) + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                End Select

                ' Any TradeFlag other than Buy maps to "S" here, so a Cover with no stored match
                ' is sent as a sell of `ord.BuyIn`.
                api_sendOrder(ord.FuturesExchangeCode, ord.ProductCode, ord.Month, ord.Currency, _
                              IIf(ord.TradeFlag = TradeType.Buy, "B", "S"), ord.BuyIn, ord.SendPrice, ord.Transaction, ord.StrikePrice, ord.CallPut)

                '存入新單
                _order.Add(ord)
            Else
                Dim buyIn As Integer = 0
                Dim S As String = String.Empty
                ' A Cover closes the matched order completely and drops it from `_order`. If the
                ' stored flag is neither Buy nor Sell, `buyIn` stays 0 and `S` stays empty when
                ' sent below.
                If ord.TradeFlag = TradeType.Cover Then
                    Select Case ff.TradeFlag
                        Case TradeType.Buy

                            ShowTipMsg(ord, "平倉", ff.BuyIn)

                            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 平倉，賣出商品：" + ord.ProductCode + "口數：" + CStr(ff.BuyIn) + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                            ' A cover closes the whole held position: it sends the held size on the side
                            ' opposite the held one, as the tip and log show.
                            buyIn = ff.BuyIn
                            S = "S"
                        Case TradeType.Sell
                            ShowTipMsg(ord, "平倉", ff.BuyIn)

                            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 平倉，買進商品：" + ord.ProductCode + "口數：" + CStr(ff.BuyIn) + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                            buyIn = ff.BuyIn
                            S = "B"
                    End Select

                    '移除已完成
                    _order.Remove(ff)
                Else
                    ' Non-cover on a held position: send only what moves the held size to the
                    ' signal's size. Example, held Buy 3: Buy 5 sends B 2, Buy 1 sends S 2, Sell 2
                    ' sends S 5 (3 to flatten plus 2 new). Equal sizes fall into the reduce branch
                    ' with a difference of 0.
                    Select Case ff.TradeFlag
                        Case TradeType.Buy
                            Select Case ord.TradeFlag
                                Case TradeType.Buy
                                    If ord.BuyIn > ff.BuyIn Then
                                        ShowTipMsg(ord, "加碼，買進", ord.BuyIn - ff.BuyIn)
                                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 加碼，買進商品：" + ord.ProductCode + "口數：" + (ord.BuyIn - ff.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                        buyIn = ord.BuyIn - ff.BuyIn
                                        S = "B"
                                    Else
                                        ShowTipMsg(ord, "減碼，賣出", ff.BuyIn - ord.BuyIn)
                                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 減碼，賣出商品：" + ord.ProductCode + "口數：" + (ff.BuyIn - ord.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                        buyIn = ff.BuyIn - ord.BuyIn
                                        S = "S"
                                    End If
                                Case TradeType.Sell

                                    ' Reversing long to short sells the held size plus the new
                                    ' short size in one order.
                                    ShowTipMsg(ord, "多單翻空，賣出", ff.BuyIn + ord.BuyIn)
                                    systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 多單翻空，賣出，商品：" + ord.ProductCode + "口數：" + (ff.BuyIn + ord.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                    buyIn = ff.BuyIn + ord.BuyIn
                                    S = "S"
                            End Select
                        Case TradeType.Sell
                            Select Case ord.TradeFlag
                                Case TradeType.Buy

                                    ' Reversing short to long buys the held size plus the new long
                                    ' size in one order.
                                    ShowTipMsg(ord, "空單翻多，買進", ord.BuyIn + ff.BuyIn)
                                    systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 空單翻多，買進，商品：" + ord.ProductCode + "口數：" + (ord.BuyIn + ff.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                    buyIn = ord.BuyIn + ff.BuyIn
                                    S = "B"
                                Case TradeType.Sell
                                    If ord.BuyIn > ff.BuyIn Then
                                        ShowTipMsg(ord, "加碼，賣出", ord.BuyIn - ff.BuyIn)
                                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 加碼，賣出商品：" + ord.ProductCode + "口數：" + (ord.BuyIn - ff.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                        buyIn = ord.BuyIn - ff.BuyIn
                                        S = "S"
                                    Else
                                        ShowTipMsg(ord, "減碼，買進", ff.BuyIn - ord.BuyIn)
                                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " " + ord.ExpertName + " > 減碼，買進商品：" + ord.ProductCode + "口數：" + (ff.BuyIn - ord.BuyIn).ToString() + " 價位：" + CStr(ord.SendPrice) + vbCrLf)
                                        buyIn = ff.BuyIn - ord.BuyIn
                                        S = "B"
                                    End If
                            End Select
                    End Select

                    ' The stored order now records the signal as the current position, so the next
                    ' signal for this contract is diffed against these values.
                    ff.BuyIn = ord.BuyIn
                    ff.Price = ord.Price
                    ff.OriginalPrice = ord.OriginalPrice
                    ff.SendPrice = ord.SendPrice
                    ff.TradeFlag = ord.TradeFlag
                    ff.RecordTime = ord.RecordTime
                    ff.SourceType = ord.SourceType
                End If


                ' Sends the netted quantity and side computed above, at the signal's price.
                api_sendOrder(ord.FuturesExchangeCode, ord.ProductCode, ord.Month, ord.Currency, _
                              S, buyIn, ord.SendPrice, ord.Transaction, ord.StrikePrice, ord.CallPut)
            End If


            ' Refreshes the grid while still under the lock, so it reflects `_order` right after
            ' the change.
            updateDGV()
        Finally
            Threading.Monitor.Exit(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Started on its own thread for each PurchaseSignal; the netting runs on the UI thread. The signal then goes out
    ''' by SMS (phone button and smsSetting both on) and by e-mail (smsSetting), on the UI thread where the senders log;
    ''' a failure to send is only logged.
    ''' </summary>
    Private Sub addOrder(ByVal recMessage As Object)
        ' Invoke blocks until `calcOrder` finishes on the UI thread, so netting is done before the
        ' notification text is built.
        Me.Invoke(New backCalcOrder(AddressOf calcOrder), recMessage)
        Dim ord As Order = CType(recMessage, SocketMessage).ListOrder.FirstOrDefault
        If ord Is Nothing Then Return
        ' `Choose` picks its label by `TradeFlag + 1`, so flag values 0, 1 and 2 give the three
        ' labels; any other value yields Nothing and an empty label.
        Dim text As String = ord.ExpertName & " " & Choose(ord.TradeFlag + 1, "買進", "賣出", "平倉") & " " & ord.ProductName & " " & ord.Month & " " & ord.BuyIn & "口 " & ord.SendPrice
        Me.Invoke(New Action(Sub()
                                 Try
                                     ' SMS goes out only when the phone button flag and the SMS
                                     ' on/off flag are both true.
                                     If _smsFlag AndAlso _smsOnOff Then sendSMS(text)
                                 Catch ex As Exception
                                     systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：" & ex.Message & vbCrLf)
                                 End Try
                                 If _gmailOnOff Then sendEmail(text, " " & text)
                             End Sub))
    End Sub

    ''' <summary>
    ''' Startup sequence run once the form is ready. Order matters: the grid is set up before its
    ''' first refresh, and the auto-login click happens before the retry timer is armed in
    ''' `ReadAutoSetting`.
    ''' </summary>
    Private Sub main()
        'all invoke
        CheckForIllegalCrossThreadCalls = False
        setDataGridView()

        updateDGV()
        readSmsSetting()

        ' The first comma-separated field of setting.txt decides the SMS flag: a numeric 1 turns
        ' it on. A missing file or non-numeric field jumps to the Catch, which also skips the
        ' sound flag setup below.
        Dim s As String = Application.StartupPath() + "\system\setting.txt"
        Try
            Dim str As String = My.Computer.FileSystem.ReadAllText(s)
            Dim words As String() = str.Split(New Char() {","c})
            If CDbl(words(0)) = 1 Then
                _smsFlag = True
                b_phone.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_f_10_on.gif")
            Else
                _smsFlag = False
                b_phone.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_f_10.gif")
            End If

            If soundSetInfo.SoundEnable = True Then
                '讀取音效設定
                _soundFlag = True
                b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_f_20_on.gif")
            Else
                _soundFlag = False
                b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_f_20.gif")
            End If

        Catch ex As Exception
            writeErr(ex.ToString)
        End Try

        ' Price updates run on a background thread so they do not block the UI, and being
        ' background it does not keep the process alive on exit.
        Dim updatePriceThread As New Threading.Thread(AddressOf updatePrice)
        updatePriceThread.IsBackground = True
        updatePriceThread.Start()


        ' Clicking the login button reuses its handler. The 2-second sleep blocks the UI thread
        ' before the retry timer is set up.
        If settings.ApiAutoLogin = True Then
            b_loginConcords.PerformClick()
            Thread.Sleep(2000)
        End If
        ReadAutoSetting()

    End Sub

    ''' <summary>
    ''' Starts or stops the timer that retries the API login every `ApiLoginRetrySec` seconds,
    ''' following the ApiAutoRetryLogin setting.
    ''' </summary>
    Private Sub ReadAutoSetting()
        If settings.ApiAutoRetryLogin = True Then
            '自動重登入報價
            TimerUICallBak(AutoApiLoginTimer, True, settings.ApiLoginRetrySec)
        Else
            '關閉自動重登入報價
            TimerUICallBak(AutoApiLoginTimer, False, settings.ApiLoginRetrySec)
        End If
    End Sub

    ''' <summary>
    ''' Shows one of three views (1 system messages, 2 and 3 the grids) and highlights its tab
    ''' button; any other number leaves the view unchanged.
    ''' </summary>
    Private Sub changeTab(tabNum As Integer)

        If tabNum = 1 Then
            SystemMessage.Visible = True
            DataGridView2.Visible = False
            DataGridView3.Visible = False
            b_tab1.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t_on.gif")
            b_tab2.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")
            b_tab3.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")

        ElseIf tabNum = 2 Then
            SystemMessage.Visible = False
            DataGridView2.Visible = True
            DataGridView3.Visible = False
            b_tab1.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")
            b_tab2.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t_on.gif")
            b_tab3.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")
        ElseIf tabNum = 3 Then
            SystemMessage.Visible = False
            DataGridView2.Visible = False
            DataGridView3.Visible = True
            b_tab1.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")
            b_tab2.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t.gif")
            b_tab3.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_t_on.gif")
        End If
    End Sub

#Region "DDE"
    ''' <summary>
    ''' Reconnects the DDE conversation, reads a starting price for every commodity and subscribes
    ''' to its updates. `_commodityPrice` is indexed in step with `_commodity`, so both lists must
    ''' keep the same order and length.
    ''' </summary>
    Private Sub connectDDE()
        If DQDDE.IsConnected = True Then
            DQDDE.Disconnect()
        End If
        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " DDE 報價連線中… " + vbCrLf)
        Try

            DQDDE.Connect()

            ' Each item has its own Try blocks, so one failed request or subscription does not
            ' stop the rest; that item's price keeps its previous value.
            For i As Integer = 0 To _commodity.Count - 1 Step +1
                Try
                    ' Requests item `DDECode + ".125"` with format 1 and a 60000 ms timeout; the
                    ' reply bytes are decoded as code page 950 before parsing to a number.
                    Dim data() As Byte = DQDDE.Request(_commodity(i).DDECode + ".125", 1, 60000)
                    Dim data_s As String = Encoding.GetEncoding(950).GetString(data, 0, data.Length)
                    _commodityPrice(i) = CDbl(data_s)
                Catch ex As Exception

                End Try

                Try
                    '更新的資料回傳
                    DQDDE.StartAdvise(_commodity(i).DDECode + ".125", 1, True, 60000)
                Catch ex As Exception

                End Try
            Next
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " DDE 報價連線完成… " + vbCrLf)

        Catch ex As Exception
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString().Substring(0, 12) + " DDE 報價連線失敗… " + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the updated item name against each commodity's `DDECode + ".125"` and stores the
    ''' parsed price at the same index. A value that does not parse is ignored and the old price
    ''' stays.
    ''' </summary>
    Private Sub DQDDE_Advise(ByVal sender As Object, ByVal e As NDde.Client.DdeAdviseEventArgs) Handles DQDDE.Advise
        For i As Integer = 0 To _commodity.Count - 1 Step +1
            Try
                If e.Item.ToString() = _commodity(i).DDECode + ".125" Then
                    _commodityPrice(i) = CDbl(e.Text)
                End If
            Catch ex As Exception

            End Try
        Next

    End Sub

#End Region

#Region "funciton"

    ''' <summary>
    ''' Fetches a URL through the system proxy with a 10-second timeout and decodes the body as
    ''' Big5. On any failure it returns the literal "connectError", so callers must check for that
    ''' string instead of catching exceptions.
    ''' </summary>
    Private Function GetWebTxt(ByVal strUrl As String) As String
        Dim strRtn As String

        Try
            System.Net.WebRequest.DefaultWebProxy = System.Net.WebRequest.GetSystemWebProxy()
            Dim reqGet As WebRequest = Net.WebRequest.Create(strUrl)
            reqGet.Timeout = 10000
            Dim resGet As Stream = reqGet.GetResponse().GetResponseStream()
            Dim swGet As StreamReader = New StreamReader(resGet, System.Text.Encoding.GetEncoding("BIG5"))
            strRtn = swGet.ReadToEnd()
            swGet.Close()
        Catch ex As Exception
            strRtn = "connectError"
        End Try

        Return strRtn
    End Function

    ''' <summary>
    ''' Same as GetWebTxt, but decodes the body as UTF-8; it also returns "connectError" on failure.
    ''' </summary>
    Private Function GetWebTxt2(ByVal strUrl As String) As String
        Dim strRtn As String

        Try
            System.Net.WebRequest.DefaultWebProxy = System.Net.WebRequest.GetSystemWebProxy()
            Dim reqGet As WebRequest = Net.WebRequest.Create(strUrl)
            reqGet.Timeout = 10000
            Dim resGet As Stream = reqGet.GetResponse().GetResponseStream()
            Dim swGet As StreamReader = New StreamReader(resGet, System.Text.Encoding.GetEncoding("UTF-8"))
            strRtn = swGet.ReadToEnd()
            swGet.Close()
        Catch ex As Exception
            strRtn = "connectError"
        End Try

        Return strRtn
    End Function

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub writeErr(ByVal err As String)
        Try
            Dim fileName As String = Application.StartupPath() + "\systemLog\" + Date.Now.Year.ToString() + "-" + Date.Now.Month.ToString() + "-" + Date.Now.Day.ToString() + ".txt"

            Dim fileNumber As Integer = FreeFile()
            FileOpen(fileNumber, fileName, OpenMode.Append)
            ' PrintLine adds its own line break after the text, so the extra vbCrLf leaves a blank
            ' line after each entry.
            PrintLine(fileNumber, Date.Now.TimeOfDay.ToString().Substring(0, 12) + "  " + err + vbCrLf)
            FileClose(fileNumber)
        Catch ex As Exception

        End Try

    End Sub

#End Region


End Class
