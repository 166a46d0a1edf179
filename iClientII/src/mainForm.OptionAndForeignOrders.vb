' Sends domestic option and foreign futures orders through the AxLormemexOcxApi1 control, either
' for the main account held in _apiFirm and _apiAccount or for each ticked account in lstAccount.
' The multi-account senders build a pipe-delimited order string per account, scaling the quantity
' by that account's multiple once recordBuyIn accepts it; the single-account senders pass a
' prebuilt string through unchanged. Each reply or caught error is appended to systemMessage.
Imports NDde.Client
Imports Newtonsoft
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    Public Sub MultiAccountConcordOPOrder(ByVal m_commodity As String, ByVal m_month As String, ByVal m_buySell As String, ByVal m_currency As String, _
                                   ByVal m_strikePrice As Decimal, ByVal m_callput As String, ByVal m_orderMarket As String, ByVal m_odPrice As Double, _
                                   ByVal m_orderODType As String, odqty As Int32)
        If lstAccount Is Nothing Then
            Return
        End If
        Try
            For Each ac As Account In lstAccount

                If ac.chkBox = True Then

                    ' A rejected quantity returns from the whole method, so accounts later in the
                    ' list get no order while orders already sent for earlier accounts stand.
                    If recordBuyIn(odqty * ac.multiple) = False Then
                        Return
                    End If

                    Dim m_odstring As String = String.Empty

                    ' Fields in order: 0, N, commodity, month, side, currency, strike, call/put,
                    ' six empty fields, market, price, order type, A, quantity; for example odqty
                    ' 2 on an account with multiple 3 ends the string with 6.
                    m_odstring = "0|N|" & m_commodity & "|" & m_month & "|" & m_buySell & "|" & m_currency & "|" & m_strikePrice & "|" & m_callput _
                              & "|||||||" & m_orderMarket & "|" & m_odPrice & "|" & m_orderODType & "|A|" & (odqty * ac.multiple)

                    Dim axResult As String = AxLormemexOcxApi1.OptionOrder(ac.branchCompanyCode, ac.accountCode, m_odstring)
                    ' A reply containing "OK" is split on commas, showing field 1 as the time and
                    ' field 4 as the order number; any other reply is logged raw together with the
                    ' string that was sent.
                    If axResult.Contains("OK") Then
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內選擇權委託中 時間：" & axResult.Split(",")(1) & " 委託單號：" & axResult.Split(",")(4) & vbCrLf)
                    Else
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & m_odstring & vbCrLf)
                        systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & axResult & vbCrLf)
                    End If

                End If
            Next

        Catch ex As Exception
            ' An exception here also ends the loop, so the remaining ticked accounts are skipped.
            systemMessage.AppendText("發送多帳號選擇權訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub


    Public Sub concordOPOrder(ByVal orderString As String)
        Try
            ' Uses the main account's firm and account codes rather than any entry in lstAccount.
            Dim os As String = AxLormemexOcxApi1.OptionOrder(_apiFirm, _apiAccount, orderString)
            If os.Contains("OK") Then
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內選擇權委託中 時間：" & os.Split(",")(1) & " 委託單號：" & os.Split(",")(4) & vbCrLf)
            Else
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & orderString & vbCrLf)
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & os & vbCrLf)
            End If
        Catch ex As Exception
            systemMessage.AppendText("發送主帳號選擇權訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub


    Public Sub concordFFOrder(ByVal orderString As String)
        Try
            ' The order string is logged before sending and the reply after it, with no check for
            ' success.
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & orderString & vbCrLf)
            systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & AxLormemexOcxApi1.FFutureOrder(_apiFirm, _apiAccount, orderString) & vbCrLf)
        Catch ex As Exception
            systemMessage.AppendText("發送國外期貨訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub

    ' 群發多帳號下單
    Public Sub MultiAccountConcordFFOrder(ByVal m_time As String, ByVal m_commodity As String, ByVal m_month As String, ByVal m_buySell As String, ByVal m_currency As String, _
                        ByVal m_odPrice As Double, ByVal m_exchange As String, ByVal m_odqty As Integer)
        If lstAccount Is Nothing Then
            Return
        End If
        Try
            For Each ac As Account In lstAccount
                ' Only the ticked accounts get an order, as in the other multi-account senders.
                If Not ac.chkBox Then Continue For
                ' As in the option sender, a rejection returns from the method, so no later
                ' account is ordered.
                If recordBuyIn(m_odqty * ac.multiple) = False Then
                    Return
                End If
                Dim m_odstring As String = String.Empty

                ' HKF orders go as limit orders at m_odPrice; every other exchange gets a market
                ' order with its price and extra fields sent as 0, so m_odPrice is ignored there.
                If m_exchange = "HKF" Then
                    m_odstring = (m_time + "|N|" + m_commodity + "|" + m_month + "|" + m_buySell + "|" _
                                + m_currency + "|LMT|" + CType(m_odPrice, String) + "|1|1|0|0|0|" + m_exchange + "|" + CType(m_odqty * ac.multiple, String))
                Else
                    m_odstring = (m_time + "|N|" + m_commodity + "|" + m_month + "|" + m_buySell + "|" _
                                        + m_currency + "|MKT|0|0|0|0|0|0|" + m_exchange + "|" + CType(m_odqty * ac.multiple, String))
                End If
                systemMessage.AppendText(DateTime.Now.TimeOfDay.ToString.Substring(0, 12) & " " & AxLormemexOcxApi1.FFutureOrder(ac.branchCompanyCode, ac.accountCode, m_odstring) & vbCrLf)
            Next
        Catch ex As Exception
            ' An exception leaves earlier accounts' orders sent and skips all later ones.
            systemMessage.AppendText("發送多帳號訂單時發生錯誤，發生原因(ex)" & ex.Message.ToString())
        End Try
    End Sub

End Class
