' Logs the form into the trading API control and out again, and sends futures and option orders
' for a main account and a list of extra accounts. A click on the login button reads credentials
' from accountSetting.xml and calls api_login, or calls api_logout when _apiLoginFlag shows a
' session. api_sendOrder adjusts the price by slippage ticks, applies the per-product switches and
' an optional futures-to-option conversion, and may ask the user to confirm. It then builds
' pipe-delimited order strings for the main account and passes the same order to the multi-account
' routines. recordBuyIn keeps a saved running count of contracts against a cap before each send,
' and the loader methods fill lstAccount, soundSetInfo and lstOptionTickUnit, which the login and
' order paths read.
Imports SocketClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports Newtonsoft.Json
Imports NDde.Client

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    '記錄圖片檔位置

    '紀錄主帳號登入狀態

    '紀錄主帳號登入資訊

    '記錄商品

    '記錄訂單設定
    '追價滑點

    ''記錄audio設定檔

    'audio on/off

    '買入計數

    Private Sub b_loginConcords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_loginConcords.Click

        ' Exceptions from closing the other forms are swallowed, so the login or logout below
        ' still runs.
        Try

            signalSetting.Close()
            accountSetting.Close()
            smsSettingForm.Close()

            aboutForm.Close()

        Catch ex As Exception

        End Try

        ' 0 means no session, so the click logs in; any other value sends it to logout.
        If _apiLoginFlag = 0 Then

            Try

                Dim encode As New encode

                ' ReadElementString reads in sequence, so the elements must appear in exactly this
                ' order; a missing or reordered element throws and lands in the outer catch, which
                ' reports unreadable account settings.
                Using reader As XmlReader = XmlReader.Create(Application.StartupPath + "\system\accountSetting.xml")
                    reader.Read()
                    reader.ReadStartElement("accountSetting")

                    _apiEnable = Boolean.Parse(reader.ReadElementString("enable"))
                    _apiUid = reader.ReadElementString("uid")
                    ' Both passwords are stored encrypted and are decrypted through encode.Decrypt
                    ' before use.
                    _apiUidPwd = encode.Decrypt(reader.ReadElementString("uidPassword"))
                    _apiFirm = reader.ReadElementString("concordFirm")
                    _apiAccount = reader.ReadElementString("concordAccount")
                    _apiEkey = reader.ReadElementString("ekeyLoc")
                    _apiEkeyPwd = encode.Decrypt(reader.ReadElementString("ekeyPwd"))


                    reader.ReadEndElement()

                End Using

                ' This inner Try keeps login errors apart from settings-read errors, so each gets
                ' its own message.
                Try

                    api_login()

                Catch ex As Exception

                    systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 登入失敗" & vbCrLf)
                    ' The flag stays as api_login left it: 0 unless its Login succeeded before the failure,
                    ' so a session that is logged in can still be logged out. The button it greyed out is
                    ' usable again.
                    b_loginConcords.Enabled = True

                End Try

            Catch ex As Exception

                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 無法讀取帳號相關資訊，請先進行設定" & vbCrLf)
                ' Resetting the flag makes the next click try to log in again.
                _apiLoginFlag = 0

            End Try

        Else

            api_logout()

        End If

    End Sub

    ''' <summary>
    ''' Disables the login button for the duration of the call. On an "OK" reply it registers
    ''' certificates, reports the usable accounts, reloads the grids and marks the button as logged
    ''' in. An exception thrown here reaches the click handler, which re-enables the button.
    ''' </summary>
    Private Sub api_login()


        '更改為登入中，按鈕反灰，避免使用者重複按
        b_loginConcords.Enabled = False

        Dim msg As String = ""

        '等候 API 登入結果
        msg = AxLormemexOcxApi1.Login(_apiUid, _apiUidPwd, "")

        ' Success is judged by "OK" appearing anywhere in the returned text.
        If msg.Contains("OK") Then

            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 康和 API 登入成功" & vbCrLf)

            AxLormemexOcxApi1.ActiveReportType = 2

            ' The flag is set as soon as Login succeeds, before the certificate and report steps.
            ' A later failure therefore leaves it at 1, and the next click logs out.
            _apiLoginFlag = 1

            ' Certificate failures are only logged. An exception here is swallowed, so the
            ' accounts after it are not registered, but login still counts as done.
            Try
                Dim IDCardNumber As String = ""

                If _apiEnable Then

                    IDCardNumber = AxLormemexOcxApi1.AddUserInfo(_apiUid, _apiEkeyPwd, _apiEkey)
                    If IDCardNumber.Contains("OK") Then
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " (" & _apiUid & ") 憑證設定成功" & vbCrLf)
                    Else
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 憑證設定失敗，請檢查錯誤訊息：" & IDCardNumber & vbCrLf)
                    End If

                End If

                For Each accountInfo As Account In lstAccount
                    If accountInfo.chkBox Then
                        IDCardNumber = String.Empty
                        '撈憑證
                        IDCardNumber = AxLormemexOcxApi1.AddUserInfo(accountInfo.idCardNumbers, accountInfo.voucherPassWord, accountInfo.voucherPath)
                        If IDCardNumber.Contains("OK") Then
                            ' Login = 1 marks accounts whose certificate was accepted; the order
                            ' routines in this file select accounts by chkBox only.
                            accountInfo.Login = 1
                            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " (" & accountInfo.idCardNumbers & ") 憑證設定成功" & vbCrLf)
                        Else
                            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 憑證設定失敗，請檢查錯誤訊息：" & IDCardNumber & vbCrLf)
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try


            ' ShowAccountList returns lines split by line feeds, each with fields split by "|",
            ' where the first field is the firm and the second is the account.
            msg = AxLormemexOcxApi1.ShowAccountList()

            ' An account shorter than 3 characters is treated as unset, so the main account falls
            ' back to the fields of the returned list.
            If (_apiAccount.length < 3) Then

                _apiFirm = msg.Split("|")(0)
                _apiAccount = msg.Split("|")(1)

            End If

            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " API 可用下單帳號：" & _apiFirm & "   " & _apiAccount & vbCrLf)

            '1. 先取得所有帳號
            Dim lstAcc As New List(Of String)
            ' The loop starts at index 1 because the first line was already printed above. It
            ' stops at Count-2, skipping the last piece: "a|1" & vbLf & "b|2" & vbLf splits into 3
            ' pieces, and only "b|2" is printed.
            lstAcc = msg.Split(vbLf).ToList

            If lstAcc.Count > 1 Then
                Dim CorFirmNO As String = String.Empty
                Dim CorAcc As String = String.Empty
                For i = 1 To lstAcc.Count - 2
                    CorFirmNO = String.Empty
                    CorAcc = String.Empty
                    CorFirmNO = lstAcc(i).Split("|")(0)
                    CorAcc = lstAcc(i).Split("|")(1)
                    systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " API 可用下單帳號：" & CorFirmNO & "   " & CorAcc & vbCrLf)
                Next
            End If


            ' The two grids are cleared before getRpt(3) is called; errors here go to writeErr and
            ' do not undo the login.
            Try
                '清空庫存
                DataGridView2.Rows.Clear()
                DataGridView3.Rows.Clear()
                getRpt(3)
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            ' ActiveReportType is set to 2 again after getRpt(3), so it is 2 whatever that call
            ' left it at.
            AxLormemexOcxApi1.ActiveReportType = 2

            Try
                ' The "_act" image marks the logged-in state; api_logout switches back to
                ' ap_m_10.jpg.
                b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_10_act.jpg")
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try


        Else

            ' On failure the returned text is shown and _apiLoginFlag keeps its previous value of
            ' 0.
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & "  " & msg & " 請洽您的營業員，或客服電話：0800886016" & vbCrLf)

        End If

        '將按鈕再反藍，登入完成
        b_loginConcords.Enabled = True

    End Sub

    ''' <summary>
    ''' 登出ＡＰＩ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub api_logout()

        Dim msg As String = ""

        '登出 API
        msg = AxLormemexOcxApi1.Logout()

        ' On a reply without "OK" the flag stays 1, so the next click tries logout again.
        If msg.Contains("OK") Then

            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 康和 API 登出成功" & vbCrLf)

            _apiLoginFlag = 0

            b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image + "ap_m_10.jpg")

        Else

            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 康和 API 登出失敗，請檢查錯誤訊息：" & msg & vbCrLf)

        End If

    End Sub


    ''' <summary>
    ''' 記錄下單口數，回傳布林值
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function recordBuyIn(buyIn As Int32) As Boolean

        ' With the cap off, every order is allowed and nothing is counted or saved.
        If Not _enableMaxBuyIn Then
            Return True
        End If

        ' With RecordBuyIn 8 and _maxBuyIn 10, buyIn 3 gives 11 > 10 and is refused, leaving the
        ' count at 8. buyIn 2 gives 10, which is allowed and brings the count to 10. After that,
        ' the pre-check in api_sendOrder stops further orders.
        If settings.RecordBuyIn + buyIn > _maxBuyIn Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 下單口數已超過系統設定的最大上限!!" & vbCrLf)
            Return False
        Else
            settings.RecordBuyIn = settings.RecordBuyIn + buyIn
            UILabelText(lblNowBuy, settings.RecordBuyIn)
            ' The new count is saved right away so the total carries over through settings.Save().
            settings.Save()
            Return True
        End If
    End Function

    ''' <summary>
    ''' 康和 API 下單
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub api_sendOrder(ByVal exchange As String, ByVal commodity As String, ByVal month As String, ByVal currency As String, ByVal buySell As String, ByVal odqty As Int32, ByVal odPrice As Double, ByVal transactionType As String, ByVal strikePrice As Decimal, ByVal callput As String)

        ' orderInfo holds the working commodity and price, and the steps below change both.
        Dim orderInfo As New Product
        orderInfo.Commodity = commodity
        orderInfo.Price = odPrice

        ' Nothing is sent without a session. The cap is also checked before any work, so an order
        ' is dropped once the count has reached _maxBuyIn.
        If _apiLoginFlag = 0 Then
            Return
        End If
        If _enableMaxBuyIn AndAlso _maxBuyIn <= settings.RecordBuyIn Then
            Me.systemMessage.AppendText(String.Concat(DateTime.Now.TimeOfDay.ToString().Substring(0, 12), " 下單口數已超過系統設定的最大上限!!" & vbCrLf))
            Return
        End If

        Try

            ' The commodity is matched case-insensitively. Options take their tick unit from
            ' lstOptionTickUnit, matched on product code with Year equal to month. When no entry
            ' matches, tickUnit stays 0 and slippage has no effect.
            Dim productInfo = _commodity.Where(Function(x) x.Commodity.ToUpper() = orderInfo.Commodity.ToUpper()).FirstOrDefault()

            Dim orderMarket = Me._orderMarket
            Dim tickUnit As Decimal = 0
            If productInfo IsNot Nothing Then
                If productInfo.FutureOrOption Then
                    Dim optionTickUnitInfo = lstOptionTickUnit.Where(Function(y) y.ProductCode = productInfo.Commodity AndAlso y.Year = month).FirstOrDefault()
                    If optionTickUnitInfo IsNot Nothing Then
                        tickUnit = optionTickUnitInfo.TickUnit
                    End If
                Else
                    tickUnit = productInfo.TickUnit
                End If
            End If


            ' With price 17000, _orderSlip 2 and tick 1, a buy goes out at 17002 and a sell at
            ' 16998.
            If buySell = "B" Then
                'BUY
                orderInfo.Price = orderInfo.Price + (Me._orderSlip * tickUnit)
            Else
                'SELL
                orderInfo.Price = orderInfo.Price - (Me._orderSlip * tickUnit)
            End If

            ' Market orders send price 0, except on HKF, where the slipped price is kept.
            If orderMarket = "MKT" And Not exchange = "HKF" Then
                'market not set price
                orderInfo.Price = 0
            End If

            ' These are the per-product switches, where 0 blocks TXF, MXF, options or other
            ' futures; a blocked order returns without a message.
            If orderInfo.Commodity = "TXF" And Me._orderFITX = 0 Then
                Return
            ElseIf orderInfo.Commodity = "MXF" And Me._orderFIMTX = 0 Then
                Return
            ElseIf transactionType = SocketClient.TransactionType.Option And Me._orderOption = 0 Then
                Return
            ElseIf transactionType = SocketClient.TransactionType.Open And (Not orderInfo.Commodity = "TXF" And Not orderInfo.Commodity = "MXF") And Me._orderOther = 0 Then
                Return
            End If

            ' With conversion on, a TXF or MXF order becomes a market TXO option at
            ' _orderTurnStrike. Call keeps the direction. Put reverses it, so a buy signal becomes
            ' a sell of the put.
            If Me._orderTurn = 1 AndAlso (orderInfo.Commodity = "TXF" Or orderInfo.Commodity = "MXF") Then
                orderMarket = "MKT"
                orderInfo.Price = 0

                orderInfo.Commodity = "TXO"
                transactionType = SocketClient.TransactionType.Option
                strikePrice = Me._orderTurnStrike

                If Me._orderTurnCallPut = 1 Then
                    callput = "Call"
                Else
                    callput = "Put"

                    If buySell = "B" Then
                        buySell = "S"
                    Else
                        buySell = "B"
                    End If
                End If
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 期貨單轉選擇權 " & IIf(buySell = "B", "買進", "賣出") & " 履約價：" & strikePrice & " " & callput & vbCrLf)
                '買權 賣權
            End If

            ' With confirmation on, the quantity shown is odqty * _orderPower, the main account's
            ' size; the extra accounts use their own multiples.
            If Me._orderAutoSend = 0 Then

                Dim rtn As MsgBoxResult
                rtn = MsgBox(IIf(buySell = "B", "買進 商品：", "賣出 商品：") & orderInfo.Commodity & " 口數：" & odqty * Me._orderPower & " 是否送單？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "請確認！")

                If rtn = MsgBoxResult.No Then
                    Return
                End If

            End If

            ' TIM goes out as a domestic futures order. HKF goes out as a limit order with today's
            ' date, and any other exchange as a market order at price 0.
            If transactionType = SocketClient.TransactionType.Open Then
                If exchange = "TIM" Then
                    'api 下單
                    If Me._apiEnable Then

                        ' The cap is charged before the main-account send. A refusal returns here
                        ' and skips the extra accounts too.
                        If recordBuyIn(odqty * Me._orderPower) = False Then
                            Return
                        End If

                        ' The fields are 0, N, commodity, month, side and currency, then five
                        ' empty fields, the market type, price, _orderODType, A and the quantity.
                        Me.concordFOrder("0" & "|" & "N" & "|" & orderInfo.Commodity & "|" & month & "|" & buySell & "|" & currency & "|||||" & orderMarket & "|" & orderInfo.Price & "|" & Me._orderODType & "|A|" & CStr(odqty * Me._orderPower))
                    End If


                    ' Extra accounts get the order even when _apiEnable is off. odqty is passed
                    ' unscaled because each account applies its own multiple.
                    Me.MultiAccountConcordFOrder(orderInfo.Commodity, month, buySell, currency, orderMarket, orderInfo.Price, Me._orderODType, odqty)

                ElseIf exchange = "HKF" Then

                    ' The "/" in the format is replaced by the current culture's date separator.
                    Dim todayDate As DateTime = DateTime.Now
                    Dim dateFormat As String = "yyyy/MM/dd"
                    Dim todpStr As String = String.Empty
                    todpStr = todayDate.ToString(dateFormat)


                    If Me._apiEnable Then


                        If recordBuyIn(odqty * Me._orderPower) = False Then
                            Return

                        End If

                        ' HKF orders are always sent as LMT at the slipped price.
                        Me.concordFFOrder(todpStr & "|" & "N" & "|" & orderInfo.Commodity & "|" & month & "|" & buySell & "|" & currency & "|LMT|" & orderInfo.Price & "|1|1|0|0|0|" & exchange & "|" & CStr(odqty * Me._orderPower))
                    End If

                    MultiAccountConcordFFOrder(todpStr, orderInfo.Commodity, month, buySell, currency, orderInfo.Price, exchange, odqty)

                Else

                    Dim todayDate As DateTime = DateTime.Now
                    Dim dateFormat As String = "yyyy/MM/dd"
                    Dim todpStr As String = String.Empty
                    todpStr = todayDate.ToString(dateFormat)

                    If Me._apiEnable Then
                        If recordBuyIn(odqty * Me._orderPower) = False Then
                            Return
                        End If

                        ' Other foreign exchanges get MKT at price 0, and the extra accounts are
                        ' also given price 0.
                        Me.concordFFOrder(todpStr & "|" & "N" & "|" & orderInfo.Commodity & "|" & month & "|" & buySell & "|" & currency & "|MKT|0|0|0|0|0|0|" & exchange & "|" & CStr(odqty * Me._orderPower))
                    End If

                    MultiAccountConcordFFOrder(todpStr, orderInfo.Commodity, month, buySell, currency, 0, exchange, odqty)

                End If

            ElseIf transactionType = SocketClient.TransactionType.Option Then
                '選擇權
                If callput = "Call" Then
                    ' Any callput other than exactly "Call", including the "Put" set by the
                    ' conversion, becomes "P".
                    callput = "C"
                Else
                    callput = "P"
                End If

                If Me._apiEnable Then

                    If recordBuyIn(odqty * Me._orderPower) = False Then
                        Return
                    End If

                    ' The option string inserts the strike and C/P after the currency, then seven
                    ' empty fields before the market type.
                    Me.concordOPOrder("0" & "|" & "N" & "|" & orderInfo.Commodity & "|" & month & "|" & buySell & "|" & currency & "|" & strikePrice & "|" & callput & "|||||||" & orderMarket & "|" & orderInfo.Price & "|" & Me._orderODType & "|A|" & CStr(odqty * Me._orderPower))
                End If

                MultiAccountConcordOPOrder(orderInfo.Commodity, month, buySell, currency, strikePrice, callput, orderMarket, orderInfo.Price, Me._orderODType, odqty)

            End If

        Catch ex As Exception
            ' Any exception in the whole order path ends up here. The message is appended with no
            ' timestamp or line break.
            Me.systemMessage.AppendText("處理API時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' 多帳號國內期貨下單
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MultiAccountConcordFOrder(ByVal m_commodity As String, ByVal m_month As String, ByVal m_buySell As String, ByVal m_currency As String, ByVal m_orderMarket As String, ByVal m_odPrice As Double, ByVal m_orderODType As String, ByVal odqty As Int32)

        ' lstAccount stays Nothing when SetLstAccountInfo found no file or failed.
        If lstAccount Is Nothing Then
            Return
        End If

        Try
            For Each accountInfo As Account In lstAccount
                If accountInfo.chkBox Then

                    ' The cap is charged per account. A refusal returns at once, so accounts
                    ' earlier in the list are already sent and later ones are skipped.
                    If recordBuyIn(odqty * accountInfo.multiple) = False Then
                        Return
                    End If

                    Dim orderString As String = String.Empty
                    orderString = "0" & "|" & "N" & "|" & m_commodity & "|" & m_month & "|" & m_buySell & "|" & m_currency & "|||||" & m_orderMarket & "|" & m_odPrice & "|" & m_orderODType & "|A|" & CStr(odqty * accountInfo.multiple)

                    ' A successful reply is comma-separated; field 1 is logged as the time and
                    ' field 4 as the order number.
                    Dim msg As String = AxLormemexOcxApi1.FutureOrder(accountInfo.branchCompanyCode, accountInfo.accountCode, orderString)

                    If msg.Contains("OK") Then
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內期貨委託中 時間：" & msg.Split(",")(1) & " 委託單號：" & msg.Split(",")(4) & vbCrLf)
                    Else
                        ' On failure both the order string and the reply are logged, so the
                        ' rejected fields can be checked.
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & orderString & vbCrLf)
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & msg & vbCrLf)
                    End If

                End If
            Next
        Catch ex As Exception
            systemMessage.AppendText("發送多帳號期貨訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' 主帳號國內期貨下單
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub concordFOrder(ByVal orderString As String)

        Try
            ' Sends with the firm and account set from the settings file or from ShowAccountList
            ' at login.
            Dim msg As String = AxLormemexOcxApi1.FutureOrder(_apiFirm, _apiAccount, orderString)

            If msg.Contains("OK") Then
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內期貨委託中 時間：" & msg.Split(",")(1) & " 委託單號：" & msg.Split(",")(4) & vbCrLf)
            Else
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & orderString & vbCrLf)
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & msg & vbCrLf)
            End If
        Catch ex As Exception
            systemMessage.AppendText("發送主帳號期貨訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' 從ＨＤＤ讀取account File
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetLstAccountInfo()
        Try
            ' When the file is absent, lstAccount keeps whatever it held before.
            Dim ser = New XmlSerializer(GetType(List(Of Account)))
            Dim multiAccountFile = New System.IO.FileInfo(Application.StartupPath & "\system\multiAccount.xml")
            If multiAccountFile.Exists Then
                Using fileStream = New System.IO.FileStream(Application.StartupPath & "\system\multiAccount.xml", IO.FileMode.Open, IO.FileAccess.Read)
                    lstAccount = CType(ser.Deserialize(fileStream), List(Of Account))
                End Using
            End If
        Catch ex As Exception
            systemMessage.AppendText("讀取多帳號設定檔時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' 讀取audio設定相關資訊
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReadSoundSet()

        Try
            ' soundSetInfo is read from JSON. A missing file, or a deserialize result of Nothing,
            ' falls back to sound disabled with SoundSet 0.
            If File.Exists(soundSetFilePath) Then
                soundSetInfo = JsonConvert.DeserializeObject(Of SoundSetStruct)(File.ReadAllText(soundSetFilePath))
            End If

            If soundSetInfo Is Nothing Then
                soundSetInfo = New SoundSetStruct
                soundSetInfo.SoundEnable = False
                soundSetInfo.SoundSet = 0
            End If

            ' _soundFlag mirrors SoundEnable, and the button image shows the on or off state.
            If soundSetInfo.SoundEnable Then
                _soundFlag = True
                Me.b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20_on.gif")
            Else
                _soundFlag = False
                Me.b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20.gif")
            End If
        Catch ex As Exception
            systemMessage.AppendText("讀取音效設定檔時發生錯誤，發生原因：" & ex.Message.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' 讀取選擇權跳動點數相關設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReadOptionTickUnit()

        Try

            ' An empty list is created first, so lookups in api_sendOrder still work when the file
            ' is missing or unreadable.
            If lstOptionTickUnit Is Nothing Then
                lstOptionTickUnit = New List(Of OptionTickUnit)
            End If

            ' The file sits in the startup folder itself, not in \system. Its JSON list replaces
            ' the whole list.
            Dim optionTickUnitFile = New System.IO.FileInfo(Application.StartupPath & "\" & "OptionTickUnit.txt")

            If optionTickUnitFile.Exists Then
                Using sr As StreamReader = New StreamReader(optionTickUnitFile.FullName)
                    Dim optionTickUnitJson As String = sr.ReadToEnd
                    lstOptionTickUnit = JsonConvert.DeserializeObject(Of List(Of OptionTickUnit))(optionTickUnitJson)
                End Using
            End If

        Catch ex As Exception
            systemMessage.AppendText("讀取選擇權跳動點數設定檔時發生錯誤，發生原因：" & ex.Message.ToString())
        End Try

    End Sub


End Class
