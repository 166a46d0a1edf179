''' <summary>
''' The broker API through mainForm and the stand-in control (LormemexOcx.accounts.txt: A123456789 / pass1234 trades
''' F001 1234567), with the settings files the dialogs write.
''' </summary>
Public MustInherit Class ApiFixture
    Inherits SessionFixture

    ''' <summary>
    ''' Deleting multiAccount.xml first keeps an extra account written by an earlier test from
    ''' following signals in this one. Both passwords go through iClientII.encode.Encrypt, and the
    ''' new cert folder serves as the ekey location. Passing "wrong" gives a UID password that the
    ''' control refuses, and ApiLoginTests relies on that.
    ''' </summary>
    Protected Shared Sub SaveAccountSetting(ByVal password As String)
        Dim encode As New iClientII.encode
        Directory.CreateDirectory(StartupFile("cert"))
        Directory.CreateDirectory(StartupFile("system"))
        File.Delete(StartupFile("system", "multiAccount.xml"))
        File.WriteAllText(StartupFile("system", "accountSetting.xml"), "<accountSetting><enable>True</enable><uid>A123456789</uid><uidPassword>" & encode.Encrypt(password) &
            "</uidPassword><concordFirm>F001</concordFirm><concordAccount>1234567</concordAccount><ekeyLoc>" & StartupFile("cert") & "</ekeyLoc><ekeyPwd>" & encode.Encrypt("1234") & "</ekeyPwd></accountSetting>")
    End Sub

    ''' <summary>An extra account (B223456789 trades F001 7654321 three times over), not ticked.</summary>
    Protected Shared Sub SaveExtraAccount()
        ' ArrayOfAccount with Account children is the shape XmlSerializer gives a List(Of
        ' Account). chkBox false leaves the account unticked, and multiple 3 makes each of its
        ' copies three times the main lots.
        File.WriteAllText(StartupFile("system", "multiAccount.xml"), "<ArrayOfAccount><Account><chkBox>false</chkBox><branchCompanyCode>F001</branchCompanyCode><accountCode>7654321</accountCode>" &
            "<voucherPassWord>pass5678</voucherPassWord><voucherPath>" & StartupFile("cert") & "</voucherPath><idCardNumbers>B223456789</idCardNumbers><multiple>3</multiple></Account></ArrayOfAccount>")
    End Sub

    ''' <summary>Orders go out without asking, slipped by 2 ticks; orderSetting holds FITX|FIMTX|Option|Other|turnOption|turnStrike|turnCallPut.</summary>
    Protected Shared Sub SaveSignalSetting(ByVal market As String, ByVal power As Integer, ByVal maxBuyIn As Integer, ByVal orderSetting As String)
        iClientII.Settings.Default.RecordDate = Date.MinValue
        ' Concatenating the Boolean gives "True" or "False", so a maxBuyIn of 0 also switches the
        ' limit off. For example, ("LMT", 2, 10, …) writes LMT, power 2, IOC, auto-send 1 and slip
        ' 2, with the limit on at 10.
        File.WriteAllText(StartupFile("system", "signalSetting.xml"), "<signalSetting><signalPower>" & power & "</signalPower><signalODType>IOC</signalODType><signalAutoSend>1</signalAutoSend><signalMarket>" & market &
            "</signalMarket><signalSlip>2</signalSlip><enableMaxBuyIn>" & (maxBuyIn > 0) & "</enableMaxBuyIn><maxBuyIn>" & maxBuyIn & "</maxBuyIn></signalSetting>")
        ' orderSetting needs at least seven pipe-separated fields, or f(6) throws. For example,
        ' "1|0|1|1|1|23000|0" gives FITX 1, FIMTX 0, Option 1, Other 1, turnOption 1, turnStrike
        ' 23000 and turnCallPut 0.
        Dim f = orderSetting.Split("|"c)
        File.WriteAllText(StartupFile("system", "orderSetting.xml"), "<orderSetting><FITX>" & f(0) & "</FITX><FIMTX>" & f(1) & "</FIMTX><Option>" & f(2) & "</Option><Other>" & f(3) &
            "</Other><turnOption>" & f(4) & "</turnOption><turnStrike>" & f(5) & "</turnStrike><turnCallPut>" & f(6) & "</turnCallPut></orderSetting>")
    End Sub

    ''' <summary>The rows of a report grid as commodity|side|lots|price.</summary>
    Protected Shared Function Reports(ByVal grid As DataGridView) As String
        ' Each row becomes the values of columns 4, 6, 7 and 8 joined by "|", and rows are joined
        ' by ";". An empty grid gives "", and a cell with no value adds nothing between its bars.
        ' The grid is read through Read, as every other control read in these tests is.
        Return Read(Function() String.Join(";", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {4, 6, 7, 8}.Select(Function(c) r.Cells(c).Value)))))
    End Function

    ''' <summary>
    ''' LogIn opens the main window, then the same API button used for logging out logs in. The wait
    ''' ends only once the usable-account line appears, so callers get a window that can place API
    ''' orders.
    ''' </summary>
    Protected Function ApiLogin() As iClientII.mainForm
        Dim main = LogIn()
        Run(Sub() main.b_loginConcords.PerformClick())
        WaitFor(Function() main.systemMessage.Text.Contains("API 可用下單帳號"))
        Return main
    End Function
End Class

''' <summary>The API button logs in and out; a refused login and missing settings give their messages.</summary>
Public Class ApiLoginTests
    Inherits ApiFixture

    <Fact>
    Public Sub ApiButtonLogsInAndOut()
        SaveAccountSetting("pass1234")
        Dim main = ApiLogin()
        WaitFor(Function() main.systemMessage.Text.Contains("(A123456789) 憑證設定成功") AndAlso main.systemMessage.Text.Contains("API 可用下單帳號：F001   1234567"))
        Run(Sub() main.b_loginConcords.PerformClick())
        WaitFor(Function() main.systemMessage.Text.Contains("API 登出成功"))

        SaveAccountSetting("wrong")
        Run(Sub() main.b_loginConcords.PerformClick())
        WaitFor(Function() main.systemMessage.Text.Contains("6002-身分證號或密碼錯誤 請洽您的營業員"))
        File.Delete(StartupFile("system", "accountSetting.xml"))
        Run(Sub() main.b_loginConcords.PerformClick())
        WaitFor(Function() main.systemMessage.Text.Contains("[ERR] 無法讀取帳號相關資訊，請先進行設定"))
    End Sub
End Class

''' <summary>A followed signal places the slipped order, its reports fill tabs 2 and 3, and the daily limit stops the next.</summary>
Public Class ApiOrderTests
    Inherits ApiFixture

    <Fact>
    Public Sub FollowedSignalsPlaceOrdersUpToTheDailyLimit()
        SaveAccountSetting("pass1234")
        SaveSignalSetting("LMT", 2, 10, "1|1|1|1|0|0|0")
        Dim main = ApiLogin()
        server.Command("signal 王老師 B TXF 2 23000")
        WaitFor(Function() main.systemMessage.Text.Contains("國內期貨委託中") AndAlso Reports(main.DataGridView3) = "TXF|B|4|23002")
        Assert.Equal("TXF|B|4|23002", Reports(main.DataGridView2))
        server.Command("signal 王老師 B TXF 5 23010")
        WaitFor(Function() Reports(main.DataGridView2) = "TXF|B|4|23002;TXF|B|6|23012" AndAlso main.lblNowBuy.Text = "10")
        server.Command("signal 王老師 S TXF 1 23020")
        WaitFor(Function() main.systemMessage.Text.Contains("下單口數已超過系統設定的最大上限!!"))
        Assert.Equal(2, Read(Function() main.DataGridView2.Rows.Count))
    End Sub
End Class

''' <summary>
''' Market orders, the followed-product switches, futures turned into options, HKF's limit price, a cover that
''' closes the whole position, and no copy for an extra account that is not ticked.
''' </summary>
Public Class ApiOrderRuleTests
    Inherits ApiFixture

    <Fact>
    Public Sub OrdersFollowTheOrderSettings()
        SaveAccountSetting("pass1234")
        SaveSignalSetting("MKT", 1, 0, "1|0|1|1|1|23000|0")
        SaveExtraAccount()
        Dim main = ApiLogin()
        server.Command("signal 王老師 B MXF 1 23000")
        server.Command("signal 王老師 B TXF 1 23000")
        ' FIMTX 0 means the MXF signal places nothing, so the first row is TXF turned into an
        ' option. The buy becomes a sell of the 23000 Put, turnCallPut 0, priced 0 because the
        ' market is MKT.
        WaitFor(Function() main.systemMessage.Text.Contains("期貨單轉選擇權 賣出 履約價：23000 Put") AndAlso Reports(main.DataGridView2) = "TXO-23000-P|S|1|0")
        server.Command("signal 王老師 B HSI 1 18000")
        ' Although the market is MKT, HSI goes out with a limit price. It is slipped the same 2 as
        ' a limit order: a buy at 18000 becomes 18002.
        WaitFor(Function() Reports(main.DataGridView2) = "TXO-23000-P|S|1|0;HSI|B|1|18002")
        server.Command("signal 王老師 C HSI 1 18010")
        ' The cover closes the whole position with a sell, slipped down, so 18010 becomes 18008.
        WaitFor(Function() Reports(main.DataGridView2) = "TXO-23000-P|S|1|0;HSI|B|1|18002;HSI|S|1|18008")
        Assert.DoesNotContain("7002", Read(Function() main.systemMessage.Text))
    End Sub
End Class

''' <summary>With auto-login the API logs in as the window opens, and the retry timer logs in again once the session ends.</summary>
Public Class ApiAutoLoginTests
    Inherits ApiFixture

    <Fact>
    Public Sub ApiLogsInAtStartAndAgainAfterTheSessionEnds()
        SaveAccountSetting("pass1234")
        SaveSignalSetting("LMT", 1, 0, "1|1|1|1|0|0|0")
        iClientII.Settings.Default.ApiAutoLogin = True
        iClientII.Settings.Default.ApiAutoRetryLogin = True
        iClientII.Settings.Default.ApiLoginRetrySec = 1
        Dim main = Open("demo", "demo123")
        WaitFor(Function() main.systemMessage.Text.Contains("API 登入成功"))
        Run(Sub() main.AxLormemexOcxApi1.Logout())
        ' Splitting on LF and counting lines catches the retry's second "API 登入成功". Contains alone
        ' would already be true from the first login.
        WaitFor(Function() main.systemMessage.Text.Contains("6001-尚未登入") AndAlso main.systemMessage.Text.Split(CChar(vbLf)).Count(Function(l) l.Contains("API 登入成功")) = 2)
    End Sub
End Class

''' <summary>
''' MultiAccount keeps the certificate folder when its folder pick is cancelled, refuses an empty field, registers
''' an enabled account's certificate, and the account then follows signals.
''' </summary>
Public Class MultiAccountTests
    Inherits ApiFixture

    <Fact>
    Public Sub AnEnabledAccountIsRegisteredAndFollowsSignals()
        SaveAccountSetting("pass1234")
        SaveSignalSetting("LMT", 1, 0, "1|1|1|1|0|0|0")
        SaveExtraAccount()
        Dim main = ApiLogin()
        ' BeginInvoke queues the click, so Run returns even if the click opens the dialog and does
        ' not return until it closes.
        Run(Sub() main.BeginInvoke(New Action(AddressOf main.b_MultiAccount.PerformClick)))
        Dim dialog = Read(Function() iClientII.My.MyProject.Forms.MultiAccount)
        WaitFor(Function() dialog.Visible AndAlso dialog.dgvAccount.Rows.Count = 2)
        Assert.Equal("********", Read(Function() dialog.dgvAccount.Rows(0).Cells(3).FormattedValue))
        Run(Sub()
                ' OnCellMouseClick is protected, so reflection is used to raise a left click on
                ' column 4, row 0, the certificate-folder cell. The dialog it opens is then
                ' cancelled.
                Dim mouseClick = GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                dialog.BeginInvoke(New Action(Sub() mouseClick.Invoke(dialog.dgvAccount, {New DataGridViewCellMouseEventArgs(4, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})))
            End Sub)
        CancelFileDialog()
        Run(Sub()
                ' A branch code made only of a space must be refused, so the check has to treat
                ' whitespace as blank.
                dialog.dgvAccount.Rows(0).Cells(1).Value = " "
                dialog.BeginInvoke(New Action(AddressOf dialog.b_save.PerformClick))
            End Sub)
        Assert.Equal("分公司代碼不可為空白!", WaitForMessageBox())
        Run(Sub()
                dialog.dgvAccount.Rows(0).Cells(1).Value = "F001"
                ' OnCellClick on column 0 ticks the checkbox. That registers the account's
                ' certificate and saves multiAccount.xml with chkBox true.
                Dim click = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                dialog.BeginInvoke(New Action(Sub() click.Invoke(dialog.dgvAccount, {New DataGridViewCellEventArgs(0, 0)})))
            End Sub)
        Assert.Equal("B223456789 憑證狀態：OK-憑證設定成功", WaitForMessageBox())
        WaitFor(Function() File.ReadAllText(StartupFile("system", "multiAccount.xml")).Contains("<chkBox>true</chkBox>"))
        Run(Sub() dialog.b_Exit.PerformClick())
        server.Command("signal 王老師 B TXF 1 23000")
        ' The main account places 1 lot and the ticked extra account places 1×3. Both are slipped
        ' to 23002.
        WaitFor(Function() Reports(main.DataGridView2) = "TXF|B|1|23002;TXF|B|3|23002")
    End Sub
End Class
