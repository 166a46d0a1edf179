Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the columns of the three grids from scratch, so calling it again never stacks
    ''' duplicate columns. The code elsewhere addresses DataGridView1 cells by column index: 2 is
    ''' product, 3 is month, 4 is side, 5 is lots, 7 is entry price, 8 is current price and 9 is
    ''' profit or loss. Changing the order here therefore breaks updateDGV and updatePrice.
    ''' </summary>
    Private Sub setDataGridView()
        DataGridView1.Columns.Clear()
        DataGridView2.Columns.Clear()
        DataGridView3.Columns.Clear()

        DataGridView1.Columns.Add("ExpertName", "專家")
        DataGridView1.Columns.Add("FuturesExchangeName", "交易所")
        DataGridView1.Columns.Add("ProductName", "商品名稱")
        DataGridView1.Columns.Add("Month", "交易月份")
        DataGridView1.Columns.Add("TradeFlag", "方向")
        DataGridView1.Columns.Add("BuyIn", "口數")
        DataGridView1.Columns.Add("RecordTime", "訊號時間")
        DataGridView1.Columns.Add("Price", "成交均價")
        ' These last two columns have no name and start empty. updateDGV leaves them blank, and
        ' updatePrice fills them from live quotes.
        DataGridView1.Columns.Add("", "目前價位")
        DataGridView1.Columns.Add("", "損益")

        ' Each width is a fraction of the grid's width when this runs. The Double result is
        ' converted implicitly to the Integer width; for example, a 1000-pixel grid gives column 0
        ' a width of 120. The ten fractions add up to 0.98, leaving a small margin, and later
        ' resizes of the grid do not rescale the columns. Sorting is switched off for every column
        ' so that row i stays aligned with _order(i).
        DataGridView1.Columns(0).Width = DataGridView1.Width * 0.12
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).Width = DataGridView1.Width * 0.09
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).Width = DataGridView1.Width * 0.16
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(3).Width = DataGridView1.Width * 0.08
        DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(4).Width = DataGridView1.Width * 0.045
        DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(5).Width = DataGridView1.Width * 0.045
        DataGridView1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(6).Width = DataGridView1.Width * 0.2
        DataGridView1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(7).Width = DataGridView1.Width * 0.08
        DataGridView1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(8).Width = DataGridView1.Width * 0.08
        DataGridView1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(9).Width = DataGridView1.Width * 0.08
        DataGridView1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView2.Columns.Add("", "帳號")
        DataGridView2.Columns.Add("", "時間")
        DataGridView2.Columns.Add("", "市場")
        DataGridView2.Columns.Add("", "委託單號")
        DataGridView2.Columns.Add("", "市品代號")
        DataGridView2.Columns.Add("", "年月")
        DataGridView2.Columns.Add("", "買賣")
        DataGridView2.Columns.Add("", "口數")
        DataGridView2.Columns.Add("", "價格")
        DataGridView2.Columns.Add("", "交易所")
        ' The fractions for this grid add up to 0.995 of its width. DataGridView3 repeats the same
        ' layout.
        DataGridView2.Columns(0).Width = DataGridView2.Width * 0.1
        DataGridView2.Columns(1).Width = DataGridView2.Width * 0.17
        DataGridView2.Columns(2).Width = DataGridView2.Width * 0.09
        DataGridView2.Columns(3).Width = DataGridView2.Width * 0.12
        DataGridView2.Columns(4).Width = DataGridView2.Width * 0.12
        DataGridView2.Columns(5).Width = DataGridView2.Width * 0.08
        DataGridView2.Columns(6).Width = DataGridView2.Width * 0.07
        DataGridView2.Columns(7).Width = DataGridView2.Width * 0.07
        DataGridView2.Columns(8).Width = DataGridView2.Width * 0.08
        DataGridView2.Columns(9).Width = DataGridView2.Width * 0.095

        DataGridView3.Columns.Add("", "帳號")
        DataGridView3.Columns.Add("", "時間")
        DataGridView3.Columns.Add("", "市場")
        DataGridView3.Columns.Add("", "委託單號")
        DataGridView3.Columns.Add("", "市品代號")
        DataGridView3.Columns.Add("", "年月")
        DataGridView3.Columns.Add("", "買賣")
        DataGridView3.Columns.Add("", "口數")
        DataGridView3.Columns.Add("", "價格")
        DataGridView3.Columns.Add("", "交易所")
        DataGridView3.Columns(0).Width = DataGridView3.Width * 0.1
        DataGridView3.Columns(1).Width = DataGridView3.Width * 0.17
        DataGridView3.Columns(2).Width = DataGridView3.Width * 0.09
        DataGridView3.Columns(3).Width = DataGridView3.Width * 0.12
        DataGridView3.Columns(4).Width = DataGridView3.Width * 0.12
        DataGridView3.Columns(5).Width = DataGridView3.Width * 0.08
        DataGridView3.Columns(6).Width = DataGridView3.Width * 0.07
        DataGridView3.Columns(7).Width = DataGridView3.Width * 0.07
        DataGridView3.Columns(8).Width = DataGridView3.Width * 0.08
        DataGridView3.Columns(9).Width = DataGridView3.Width * 0.095

    End Sub
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it re-enters itself through Invoke with the
    ''' DelupdateDGV delegate, so only the UI thread ever touches the grid. It then clears every row
    ''' and writes one row per _order entry, so row index i always equals the index into _order.
    ''' </summary>
    Private Sub updateDGV()
        If Me.InvokeRequired Then
            Dim d As New DelupdateDGV(AddressOf updateDGV)
            Me.Invoke(d)
        Else
            Try
                DataGridView1.Rows.Clear()
                For i As Integer = 0 To _order.Count - 1
                    DataGridView1.Rows.Add()

                    ' Open transactions show only the product name. Every other transaction type
                    ' joins product, strike price and call/put with commas. updatePrice matches
                    ' column 2 by exact text, so such a row only picks up a quote from a commodity
                    ' whose ProductName holds that same combined text.
                    If _order(i).Transaction = SocketClient.TransactionType.Open Then
                        DataGridView1(0, i).Value = _order(i).ExpertName
                        DataGridView1(1, i).Value = _order(i).FuturesExchangeName
                        DataGridView1(2, i).Value = _order(i).ProductName
                        DataGridView1(3, i).Value = _order(i).Month
                        ' Only Buy and Sell are written, as the characters 買 and 賣 in red and
                        ' green. Any other TradeFlag leaves the cell empty, and updatePrice then
                        ' prices that row as a sale, because it tests only for 買.
                        Select Case _order(i).TradeFlag
                            Case SocketClient.TradeType.Buy
                                DataGridView1(4, i).Value = "買"
                                DataGridView1(4, i).Style.ForeColor = Color.Red
                            Case SocketClient.TradeType.Sell
                                DataGridView1(4, i).Value = "賣"
                                DataGridView1(4, i).Style.ForeColor = Color.Green
                        End Select
                        DataGridView1(5, i).Value = _order(i).BuyIn
                        ' Shows four fractional-second digits, so signals within the same second
                        ' can still be told apart.
                        DataGridView1(6, i).Value = _order(i).RecordTime.ToString("yyyy/MM/dd HH:mm:ss:ffff")
                        ' The price is passed through ConvertPrice as text. updatePrice later does
                        ' arithmetic on this cell value through late binding.
                        DataGridView1(7, i).Value = ConvertPrice(_order(i).Price.ToString())
                    Else
                        DataGridView1(0, i).Value = _order(i).ExpertName
                        DataGridView1(1, i).Value = _order(i).FuturesExchangeName
                        DataGridView1(2, i).Value = _order(i).ProductName & "," & _order(i).StrikePrice & "," & _order(i).CallPut
                        DataGridView1(3, i).Value = _order(i).Month
                        Select Case _order(i).TradeFlag
                            Case SocketClient.TradeType.Buy
                                DataGridView1(4, i).Value = "買"
                                DataGridView1(4, i).Style.ForeColor = Color.Red
                            Case SocketClient.TradeType.Sell
                                DataGridView1(4, i).Value = "賣"
                                DataGridView1(4, i).Style.ForeColor = Color.Green
                        End Select
                        DataGridView1(5, i).Value = _order(i).BuyIn
                        DataGridView1(6, i).Value = _order(i).RecordTime.ToString("yyyy/MM/dd HH:mm:ss:ffff")
                        DataGridView1(7, i).Value = ConvertPrice(_order(i).Price.ToString())
                    End If
                Next
            Catch ex As Exception
                ' Any failure part-way through leaves the grid holding only the rows written so
                ' far and shows the message in a box.
                MsgBox(ex.Message.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs an endless polling loop with no exit condition, so it must be started on its own
    ''' thread. Because Invoke blocks until the UI thread runs the delegate, each pass completes
    ''' before the 2-second sleep begins. Quotes therefore refresh roughly every two seconds plus
    ''' the time the pass takes.
    ''' </summary>
    Private Sub updatePrice()
        Control.CheckForIllegalCrossThreadCalls = False
        While (True)
            Try
                ' The grid is read and written on the UI thread, which also rebuilds it in updateDGV.
                Me.Invoke(New Action(Sub()
                                         ' Compares every grid row with every commodity, so one
                                         ' pass costs rows times commodities comparisons. A row
                                         ' whose product and month match more than one commodity
                                         ' ends up with the values of the last one that has a
                                         ' non-zero price.
                                         For i As Integer = 0 To DataGridView1.Rows.Count - 1
                                             For j As Integer = 0 To _commodity.Count - 1
                                                 If DataGridView1(2, i).Value = _commodity(j).ProductName And DataGridView1(3, i).Value = _commodity(j).Month Then
                                                     ' A zero price is taken as no quote yet. The row
                                                     ' keeps its previous current price and profit or
                                                     ' loss instead of being overwritten with a loss
                                                     ' computed against zero. Continue For moves on to
                                                     ' the next commodity, not the next row.
                                                     If _commodityPrice(j) = 0 Then
                                                         Continue For
                                                     End If
                                                     DataGridView1(8, i).Value = _commodityPrice(j)
                                                     If DataGridView1(4, i).Value = "買" Then
                                                         ' The long side gains when the price rises. The
                                                         ' point difference times lots is rounded to two
                                                         ' decimals, then converted to money by PointPrice /
                                                         ' TickUnit. For example, entry 100, current 102, 3
                                                         ' lots, PointPrice 50 and TickUnit 1 give (102 −
                                                         ' 100) × 3 = 6, and 6 × 50 / 1 = 300. A TickUnit of
                                                         ' 0 would make this a division by zero.
                                                         DataGridView1(9, i).Value = Math.Round((DataGridView1(8, i).Value - DataGridView1(7, i).Value) * DataGridView1(5, i).Value, 2) * _commodity(j).PointPrice / _commodity(j).TickUnit
                                                     Else
                                                         ' The short side uses the same formula with the
                                                         ' difference reversed. With the same numbers, (100 −
                                                         ' 102) × 3 = −6, giving −300.
                                                         DataGridView1(9, i).Value = Math.Round((DataGridView1(7, i).Value - DataGridView1(8, i).Value) * DataGridView1(5, i).Value, 2) * _commodity(j).PointPrice / _commodity(j).TickUnit
                                                     End If
                                                 End If
                                             Next
                                         Next
                                     End Sub))
            Catch ex As Exception
            End Try
            ' Every exception from Invoke or the calculation is swallowed, so the loop keeps
            ' polling even while the form's handle is unavailable.
            Threading.Thread.Sleep(2000)
        End While

    End Sub


    ''' <summary>
    ''' Loads two settings files independently, so a failure in one does not affect the other.
    ''' ReadElementString demands the elements in exactly the listed order. A missing, renamed or
    ''' reordered element throws and sends control to the matching Catch. Each text value is
    ''' converted implicitly to the type of its field.
    ''' </summary>
    Public Sub readSignalSetting()
        Try
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\signalSetting.xml")
                ' This first Read moves onto the first node. ReadStartElement then skips to the
                ' content and requires the root element named signalSetting.
                reader.Read()
                reader.ReadStartElement("signalSetting")
                _orderPower = reader.ReadElementString("signalPower")
                _orderODType = reader.ReadElementString("signalODType")
                _orderAutoSend = reader.ReadElementString("signalAutoSend")
                _orderMarket = reader.ReadElementString("signalMarket")
                _orderSlip = reader.ReadElementString("signalSlip")
                _enableMaxBuyIn = reader.ReadElementString("enableMaxBuyIn")
                _maxBuyIn = reader.ReadElementString("maxBuyIn")
                reader.ReadEndElement()
            End Using

            ' The max-lots panel is updated only when the whole file has been read. On failure the
            ' panel keeps whatever visibility it had before.
            If _enableMaxBuyIn = True Then
                PanelMaxBuyIn.Visible = True
                lblMaxBuy.Text = _maxBuyIn
                lblNowBuy.Text = settings.RecordBuyIn
            Else
                PanelMaxBuyIn.Visible = False
            End If
        Catch ex As Exception
            ' The fallback resets five of the seven signal fields. _enableMaxBuyIn and _maxBuyIn
            ' keep their earlier values. Fields read before the failing element are overwritten
            ' with these defaults.
            _orderAutoSend = 0
            _orderODType = "IOC"
            _orderPower = 1
            _orderMarket = "LMT"
            _orderSlip = 5
        End Try

        Try
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\orderSetting.xml")
                reader.Read()
                reader.ReadStartElement("orderSetting")
                _orderFITX = reader.ReadElementString("FITX")
                _orderFIMTX = reader.ReadElementString("FIMTX")
                _orderOption = reader.ReadElementString("Option")
                _orderOther = reader.ReadElementString("Other")
                _orderTurn = reader.ReadElementString("turnOption")
                _orderTurnStrike = reader.ReadElementString("turnStrike")
                _orderTurnCallPut = reader.ReadElementString("turnCallPut")
                reader.ReadEndElement()
            End Using
        Catch ex As Exception
            ' The defaults give a multiplier of 1 to each product group and turn all three turn
            ' options off.
            _orderFITX = 1
            _orderFIMTX = 1
            _orderOption = 1
            _orderOther = 1
            _orderTurn = 0
            _orderTurnStrike = 0
            _orderTurnCallPut = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reads the SMS and mail settings. Both passwords are stored encrypted and decrypted with
    ''' encode.Decrypt as they are read.
    ''' </summary>
    Public Sub readSmsSetting()
        Dim smsFlag As Integer
        Dim gmailFlag As Integer
        ' A missing or malformed file is silently ignored. The two local flags then stay at their
        ' Integer default of 0, which switches both channels off below. Account fields read before
        ' the failure keep the newly read values.
        Try
            Dim Encrypt As New encode
            Using reader As XmlReader = XmlReader.Create(Application.StartupPath & "\system\smsSetting.xml")
                reader.Read()
                reader.ReadStartElement("smsSetting")
                smsFlag = reader.ReadElementString("smsFlag")
                _smsAccount = reader.ReadElementString("smsAccount")
                _smsPassword = Encrypt.Decrypt(reader.ReadElementString("smsPassword"))
                _smsPhone = reader.ReadElementString("smsPhone")
                gmailFlag = reader.ReadElementString("gmailFlag")
                _gmailAccount = reader.ReadElementString("gmailAccount")
                _gmailPassword = Encrypt.Decrypt(reader.ReadElementString("gmailPassword"))
                _gmailAddress = reader.ReadElementString("gmailAddress")
                reader.ReadEndElement()
            End Using
        Catch ex As Exception

        End Try
        ' Only the exact value 1 enables a channel. Any other number, or a failed read, disables
        ' it.
        If smsFlag = 1 Then
            _smsOnOff = True
        Else
            _smsOnOff = False
        End If
        If gmailFlag = 1 Then
            _gmailOnOff = True
        Else
            _gmailOnOff = False
        End If
    End Sub
    ''' <summary>
    ''' Flattens the text for a single SMS line: tabs become one space and CRLF pairs become two
    ''' spaces.
    ''' </summary>
    Private Sub sendSMS(ByVal message As String)

        message = message.Replace(vbTab, " ")
        message = message.Replace(vbCrLf, "  ")

        ' Keeps only the first 70 characters. For example, an 85-character message has 15
        ' characters removed starting at index 70.
        If message.Length > 70 Then
            message = message.Remove(70, message.Length - 70)
        End If

        Dim strResult As String
        Dim strURL As String

        ' Every query value is percent-escaped, so characters such as & or spaces in the password
        ' or message cannot break the query string. The request sends immediately, asks for Big5
        ' encoding and passes a validity period of 3600 seconds.
        strURL = "http://api.twsms.com/send_sms.php?username=" & Uri.EscapeDataString(_smsAccount) & "&password=" & Uri.EscapeDataString(_smsPassword) & "&type=now&encoding=big5&mobile=" & Uri.EscapeDataString(_smsPhone) & "&message=" & Uri.EscapeDataString(message) & "&vldtme=3600"
        ' Network or HTTP errors from this call are not caught here. They propagate to whoever
        ' called sendSMS.
        strResult = SMSGetWebTxt(strURL)
        ' Each recognised negative response code is written to the system log as an [ERR] line in
        ' Chinese. Any other reply, including a successful one, is not logged. The timestamp is
        ' the first 12 characters of the time of day, that is, hours through milliseconds.
        If strResult = "resp=-1" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：簡訊發送失敗" & vbCrLf)
        ElseIf strResult = "resp=-2" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：帳號或密碼錯誤" & vbCrLf)
        ElseIf strResult = "resp=-8" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：電話號碼錯誤" & vbCrLf)
        ElseIf strResult = "resp=-10" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：簡訊通數不足" & vbCrLf)
        ElseIf strResult = "resp=-11" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：帳號停用" & vbCrLf)
        ElseIf strResult = "resp=-14" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：IP無使用權限" & vbCrLf)
        ElseIf strResult = "resp=-15" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：簡訊內容超過長度限制" & vbCrLf)
        ElseIf strResult = "resp=-99" Then
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR] 台灣簡訊：系統錯誤" & vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Sends one notification through the SMTP server on port 587 with SSL, authenticating with the
    ''' decrypted account settings. The subject is a fixed prefix followed by the current time and
    ''' mailTitle. A fixed footer is appended to the body.
    ''' </summary>
    Private Sub sendEmail(ByVal mailBody As String, ByVal mailTitle As String)
        Dim mail As New System.Net.Mail.MailMessage
        Dim server As New SmtpClient()
        Try
            server.Host = "smtp.gmail.com"
            server.Port = "587"
            server.EnableSsl = True
            server.UseDefaultCredentials = False
            server.DeliveryMethod = SmtpDeliveryMethod.Network
            server.Credentials = New System.Net.NetworkCredential(_gmailAccount, _gmailPassword)
            server.Send("notify@signalhub.example", _gmailAddress, "soroTrade： " & DateTime.Now & "" & mailTitle, mailBody & vbCrLf & vbCrLf & "--" & vbCrLf & "From 訊號服務 http://www.signalhub.example/")
        Catch ex As Exception
            ' Only the first line of the exception text is logged, which keeps the log entry to a
            ' single line.
            Dim errMessage() As String = ex.ToString.Split(vbCr)
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " [ERR38] " & errMessage(0) & vbCrLf)
        Finally
            ' Finally releases the SMTP client and the message whether or not sending succeeded.
            server.Dispose()
            mail.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Performs a blocking GET and returns the whole response body decoded as Big5.
    ''' </summary>
    Private Function SMSGetWebTxt(ByVal StrUrl As String) As String
        Dim Req As System.Net.WebRequest
        Dim Res As System.Net.WebResponse
        Dim resStream As System.IO.Stream = Nothing
        Dim Str As System.IO.StreamReader
        Dim ResTxt As String

        ' Assigns the process-wide default proxy, so every later WebRequest in the application
        ' also goes through the system proxy settings.
        System.Net.WebRequest.DefaultWebProxy = System.Net.WebRequest.GetSystemWebProxy()
        Req = System.Net.WebRequest.Create(StrUrl)
        Res = Req.GetResponse
        resStream = Res.GetResponseStream
        Str = New System.IO.StreamReader(resStream, System.Text.Encoding.GetEncoding("Big5"))
        ResTxt = Str.ReadToEnd
        ' Closing the response also releases its stream, which the reader was built on.
        Res.Close()
        SMSGetWebTxt = ResTxt
    End Function
    ''' <summary>
    ''' Every hover and leave handler in this class loads a fresh image from disk by joining the
    ''' image folder prefix with a file name. The images must exist there, or Image.FromFile throws.
    ''' Here, while _apiLoginFlag is 0 the button shows its normal images; otherwise it shows a
    ''' different pair.
    ''' </summary>
    Private Sub b_loginConcords_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_loginConcords.MouseHover
        If _apiLoginFlag = 0 Then
            b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_10_on.jpg")
        Else
            b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_00_exit.jpg")
        End If

    End Sub
    Private Sub b_loginConcords_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_loginConcords.MouseLeave
        If _apiLoginFlag = 0 Then
            b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_10.jpg")
        Else
            b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_10_act.jpg")
        End If

    End Sub
    ''' <summary>
    ''' The menu buttons below follow one pattern: an _on image while hovered and the plain image on
    ''' leave.
    ''' </summary>
    Private Sub b_accountSetting_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_accountSetting.MouseHover
        b_accountSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_20_on.jpg")
    End Sub
    Private Sub b_accountSetting_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_accountSetting.MouseLeave
        b_accountSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_20.jpg")
    End Sub
    Private Sub b_smsSetting_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_smsSetting.MouseHover
        b_smsSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_30_on.jpg")
    End Sub
    Private Sub b_smsSetting_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_smsSetting.MouseLeave
        b_smsSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_30.jpg")
    End Sub
    ''' <summary>
    ''' The other setting windows are closed first so that only one is open at a time. Close
    ''' failures are ignored, and the first failure skips the remaining Close calls.
    ''' </summary>
    Private Sub b_smsSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_smsSetting.Click
        Try
            aboutForm.Close()
            accountSetting.Close()
            signalSetting.Close()
        Catch ex As Exception

        End Try
        smsSettingForm.Show()
    End Sub
    Private Sub b_advise_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_advise.MouseHover
        b_advise.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_40_on.jpg")
    End Sub
    Private Sub b_advise_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_advise.MouseLeave
        b_advise.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_40.jpg")
    End Sub
    Private Sub b_advise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_advise.Click
        Try
            aboutForm.Close()
            accountSetting.Close()
            smsSettingForm.Close()
        Catch ex As Exception

        End Try
        signalSetting.Show()
    End Sub
    Private Sub b_about_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_about.MouseHover
        b_about.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_50_on.jpg")
    End Sub
    Private Sub b_about_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_about.MouseLeave
        b_about.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_50.jpg")
    End Sub


    ''' <summary>
    ''' The three window-control buttons swap between their plain and _on images in the same way.
    ''' </summary>
    Private Sub b_minimun_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_minimun.MouseHover
        b_minimun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_01_on.jpg")
    End Sub
    Private Sub b_minimun_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_minimun.MouseLeave
        b_minimun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_01.jpg")
    End Sub
    Private Sub b_maxmun_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_maxmun.MouseHover
        b_maxmun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_02_on.jpg")
    End Sub
    Private Sub b_maxmun_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_maxmun.MouseLeave
        b_maxmun.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_02.jpg")
    End Sub
    Private Sub b_close_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.MouseHover
        b_close.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_03_on.jpg")
    End Sub
    Private Sub b_close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.MouseLeave
        b_close.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_c_03.jpg")
    End Sub

    ''' <summary>
    ''' Hovering shows the opposite of the current state, the image a click would switch to.
    ''' MouseLeave then restores the image that matches _smsFlag.
    ''' </summary>
    Private Sub b_phone_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_phone.MouseHover
        If _smsFlag = True Then
            b_phone.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_10.gif")
        Else
            b_phone.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_10_on.gif")
        End If

    End Sub
    Private Sub b_phone_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_phone.MouseLeave
        If _smsFlag = False Then
            b_phone.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_10.gif")
        Else
            b_phone.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_10_on.gif")
        End If
    End Sub
    ''' <summary>
    ''' Toggles whether SMS alerts are on. The button image is refreshed only by the next hover or
    ''' leave event.
    ''' </summary>
    Private Sub b_phone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_phone.Click
        If _smsFlag = True Then
            _smsFlag = False
        Else
            _smsFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the phone button, hover and leave both show the image for the current sound state, so
    ''' hovering gives no preview of the change.
    ''' </summary>
    Private Sub b_soundSetting_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_soundSetting.MouseHover
        If _soundFlag = True Then
            b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20_on.gif")
        Else
            b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20.gif")
        End If
    End Sub
    Private Sub b_soundSetting_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_soundSetting.MouseLeave
        If _soundFlag = True Then
            b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20_on.gif")
        Else
            b_soundSetting.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_f_20.gif")
        End If
    End Sub
    ''' <summary>
    ''' Toggles the sound flag. As with the phone button, the image is updated on the next mouse
    ''' event.
    ''' </summary>
    Private Sub b_soundSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_soundSetting.Click
        If _soundFlag = True Then
            _soundFlag = False
        Else
            _soundFlag = True
        End If
    End Sub


    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The account window is opened modally, so ReadAutoSetting runs only after the user closes it
    ''' and picks up any settings just saved.
    ''' </summary>
    Private Sub b_accountSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_accountSetting.Click
        Try
            aboutForm.Close()
            signalSetting.Close()
            smsSettingForm.Close()
        Catch ex As Exception

        End Try
        accountSetting.ShowDialog()
        ReadAutoSetting()
    End Sub
    ''' <summary>
    ''' Follows the same close-others-then-show order as the other menu buttons.
    ''' </summary>
    Private Sub b_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_about.Click
        Try
            signalSetting.Close()
            accountSetting.Close()
            smsSettingForm.Close()
        Catch ex As Exception

        End Try
        aboutForm.Show()
    End Sub
    Private Sub b_maxmun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_maxmun.Click

    End Sub
    ''' <summary>
    ''' Minimises the main form without closing it, so the background price polling continues.
    ''' </summary>
    Private Sub b_minimun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_minimun.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


End Class
