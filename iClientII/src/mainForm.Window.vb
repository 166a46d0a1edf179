' Runs the main window at run time. A polling loop asks the ActiveX trading API every ten seconds
' for order and fill reports in three markets, and adds only records it has not yet shown to the
' message box and two grids. The same file handles the tab buttons, dragging the window with the
' mouse, saving state on close, and two retry timers. The polling loop and the timers share
' _apiLoginFlag and _getPositionFlag, and clearing either one ends the loop. Six counters hold how
' many records of each report have already been shown, so each pass adds only the difference.
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Threading
Imports System.IO
Imports Newtonsoft.Json
Imports System.Net.Sockets
Imports SocketClient

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls until one of two flags is cleared. The sleep comes first, so the first query runs ten
    ''' seconds after start, and a cleared _apiLoginFlag is only seen after a full sleep. Each of
    ''' the six report blocks has its own Try, so a failure in one is logged and the other blocks
    ''' still run in the same pass.
    ''' </summary>
    Private Sub getRptMyself()
        While True
            Thread.Sleep(10000)
            If _apiLoginFlag = 0 Then
                Exit While
            End If
            '國外期貨
            Dim res As String
            Dim s1() As String
            Dim spilt_() As String
            Try
                '委託回報
                res = AxLormemexOcxApi1.FFutureQuery(_apiFirm, _apiAccount)
                ' The reply has one record per line feed. The record count is taken as the piece
                ' count minus two, so two pieces of every reply are never counted as records.
                s1 = res.Split(vbLf)
                ' A reply whose first line contains 查無資料 (no data found) is skipped whole and
                ' leaves the counter unchanged.
                If s1.Length > 0 And Not s1(0).Contains("查無資料") Then
                    If s1.Length - 2 > _ffutureOrder Then
                        '有新的委託資料
                        For i = 0 To s1.Length - 2 - _ffutureOrder - 1
                            spilt_ = s1(i).Split("|")
                            ' Substring(0, 12) of the time-of-day string keeps hours, minutes,
                            ' seconds and three fraction digits. The message takes time, product,
                            ' quantity, price and order number from fields 28, 7, 13, 11 and 5.
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國外委託回報，時間：" & spilt_(28) & " 商品：" & spilt_(7) & "，口數：" & spilt_(13) & "，價格：" & spilt_(11) & "，委託單號：" & spilt_(5) & vbCrLf)
                            ' Each value is written to the row at RowCount - 1, which is the row
                            ' just added. Column 0 is time, 1 the market label, 2 the order
                            ' number, 3 the product, 6 the quantity and 7 the price, matching the
                            ' fields in the message.
                            DataGridView2.Rows.Add()
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = spilt_(28)
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = "國外"
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = spilt_(5)
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = spilt_(7)
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = spilt_(8)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = spilt_(10)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = spilt_(13)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = spilt_(11)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = spilt_(30)
                        Next
                        ' The counter is stored only after every new record was added. If a line
                        ' throws part-way through, the counter keeps its old value and the next
                        ' pass starts again from the same records.
                        _ffutureOrder = s1.Length - 2
                        ' Moving the current cell to the last row scrolls the grid so the newest
                        ' entry is in view.
                        DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            Try
                '成交回報
                res = AxLormemexOcxApi1.FFutureDealQuery(_apiFirm, _apiAccount)
                ' Foreign fills use other field positions than foreign orders: time 11, product 8,
                ' quantity 12, price 13 and order number 3.
                Dim s2() As String = res.Split(vbLf)
                If s2.Length > 0 And Not s2(0).Contains("查無資料") Then
                    If s2.Length - 2 > _ffutureDeal Then
                        '有新的成交資料
                        For i = 0 To s2.Length - 2 - _ffutureDeal - 1
                            Dim line As String = s2(i)
                            Dim s As String() = line.Split("|")
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國外成交回報，時間：" & s(11) & " 商品：" & s(8) & "，口數：" & s(12) & "，價格：" & s(13) & "，委託單號：" & s(3) & vbCrLf)

                            DataGridView3.Rows.Add()
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = s(11)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = "國外"
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = s(3)
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = s(8)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = s(9)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = s(10)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = s(12)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = s(13)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = s(6)
                        Next
                        _ffutureDeal = s2.Length - 2
                        DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            '國內期貨
            '委託回報
            Try
                ' Domestic futures orders use a third layout: time 12, product 6, quantity 30,
                ' price 34 and order number 3.
                res = AxLormemexOcxApi1.FutureQuery(_apiFirm, _apiAccount)
                s1 = res.Split(vbLf)
                If s1.Length > 0 And Not s1(0).Contains("查無資料") Then
                    If s1.Length - 2 > _futureOrder Then
                        '有新的委託資料
                        For i = 0 To s1.Length - 2 - _futureOrder - 1
                            spilt_ = s1(i).Split("|")
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內期貨委託回報，時間：" & spilt_(12) & " 商品：" & spilt_(6) & "，口數：" & spilt_(30) & "，價格：" & spilt_(34) & "，委託單號：" & spilt_(3) & vbCrLf)

                            DataGridView2.Rows.Add()
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = spilt_(12)
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = "國內期貨"
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = spilt_(3)
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = spilt_(6)
                            ' Columns 4 and 5 take fields 35 and 36 here, where foreign orders
                            ' used 8 and 10.
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = spilt_(35)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = spilt_(36)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = spilt_(30)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = spilt_(34)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = spilt_(5)
                        Next
                        _futureOrder = s1.Length - 2
                        DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            '成交回報
            Try
                res = AxLormemexOcxApi1.FutureDealQuery(_apiFirm, _apiAccount)
                Dim s2() As String = res.Split(vbLf)
                If s2.Length > 0 And Not s2(0).Contains("查無資料") Then
                    If s2.Length - 2 > _futureDeal Then
                        '有新的成交資料
                        For i = 0 To s2.Length - 2 - _futureDeal - 1
                            Dim line As String = s2(i)
                            Dim s As String() = line.Split("|")
                            ' Domestic futures fills and option fills share one layout: time 18,
                            ' product 15, quantity 19, price 20 and order number 4.
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內期貨成交回報，時間：" & s(18) & " 商品：" & s(15) & "，口數：" & s(19) & "，價格：" & s(20) & "，委託單號：" & s(4) & vbCrLf)

                            DataGridView3.Rows.Add()
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = s(18)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = "國內期貨"
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = s(4)
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = s(15)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = s(16)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = s(17)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = s(19)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = s(20)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = s(5)
                        Next
                        _futureDeal = s2.Length - 2
                        DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            '國內選擇權
            '委託回報
            Try
                ' Option orders reuse the domestic futures order layout, except for the product,
                ' which takes extra fields.
                res = AxLormemexOcxApi1.OptionQuery(_apiFirm, _apiAccount)
                s1 = res.Split(vbLf)
                If s1.Length > 0 And Not s1(0).Contains("查無資料") Then
                    If s1.Length - 2 > _optionOrder Then
                        '有新的委託資料
                        For i = 0 To s1.Length - 2 - _optionOrder - 1
                            spilt_ = s1(i).Split("|")
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內選擇權委託回報，時間：" & spilt_(12) & " 商品：" & spilt_(37) & "，口數：" & spilt_(30) & "，價格：" & spilt_(34) & "，委託單號：" & spilt_(3) & vbCrLf)

                            DataGridView2.Rows.Add()
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = spilt_(12)
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = "國內選擇權"
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = spilt_(3)
                            ' The grid joins fields 36 and 37 with no separator, while the message
                            ' line shows only field 37.
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = spilt_(36) & spilt_(37)
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = spilt_(35)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = spilt_(38)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = spilt_(30)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = spilt_(34)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = spilt_(5)
                        Next
                        _optionOrder = s1.Length - 2
                        DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try
            '成交回報
            Try
                res = AxLormemexOcxApi1.OptionDealQuery(_apiFirm, _apiAccount)
                Dim s2() As String = res.Split(vbLf)
                If s2.Length > 0 And Not s2(0).Contains("查無資料") Then
                    If s2.Length - 2 > _optionDeal Then
                        '有新的成交資料
                        For i = 0 To s2.Length - 2 - _optionDeal - 1
                            Dim line As String = s2(i)
                            Dim s As String() = line.Split("|")
                            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & " 國內選擇權成交回報，時間：" & s(18) & " 商品：" & s(15) & "，口數：" & s(19) & "，價格：" & s(20) & "，委託單號：" & s(4) & vbCrLf)
                            DataGridView3.Rows.Add()
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = s(18)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = "國內選擇權"
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = s(4)
                            ' The product is fields 21 and 22 joined directly, while the message
                            ' line uses field 15.
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = s(21) & s(22)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = s(16)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = s(17)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = s(19)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = s(20)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = s(5)
                        Next
                        _optionDeal = s2.Length - 2
                        DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                    End If
                End If
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try
            ' mainClosing clears this flag, so the loop ends after finishing the pass that is
            ' under way rather than at once.
            If _getPositionFlag = 0 Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' changeTab receives the tab index, 1 to 3, one per button.
    ''' </summary>
    Private Sub b_tab1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_tab1.Click
        changeTab(1)
    End Sub

    Private Sub b_tab2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_tab2.Click
        changeTab(2)
    End Sub

    Private Sub b_tab3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_tab3.Click
        changeTab(3)
    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner, so later moves keep the same
    ''' point of the form under the cursor.
    ''' </summary>
    Private Sub mainForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        drag = True
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub mainForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        If drag Then
            ' Moving the form by cursor position minus the stored offset lets the form follow the
            ' cursor while the button is held.
            Top = Cursor.Position.Y - mousey
            Left = Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub mainForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        drag = False
    End Sub

    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit below raises this event again for every open form; that second round saves nothing.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Return
        ' State is saved first. The tray icon is hidden so it does not stay in the notification
        ' area after the process exits.
        mainClosing()
        NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Saves the session when auto-login is off. With AutoLogin set, nothing is saved and the
    ''' socket is left open.
    ''' </summary>
    Private Sub mainClosing()
        If settings.AutoLogin Then

        Else
            socket.CloseSocket()
            ' Clearing this flag ends the polling loop after its current pass.
            _getPositionFlag = 0
            ' Appended before the message text is read, so this note is part of the saved log.
            systemMessage.AppendText("儲存 log 訊息..." & vbCrLf)
            Try
                ' The log name is the year, month and day joined by hyphens with no zero padding,
                ' one file per calendar day.
                Dim logFileName = Application.StartupPath + "\log\" & Date.Now.Year.ToString & "-" & Date.Now.Month.ToString & "-" & Date.Now.Day.ToString & ".txt"
                Dim sysFileno As Integer = FreeFile()
                ' Append mode lets several sessions on the same day add to one file.
                FileOpen(sysFileno, logFileName, OpenMode.Append)
                PrintLine(sysFileno, systemMessage.Text)
                FileClose(sysFileno)
                ' The position is saved only when both coordinates are above zero, so a window at
                ' the screen edge or on a monitor placed left of or above the main one keeps the
                ' previous saved value.
                If Me.Location.X > 0 And Me.Location.Y > 0 Then
                    Dim locFileName As String = Application.StartupPath & "\system\" & "Loc.txt"
                    If System.IO.File.Exists(locFileName) Then
                        System.IO.File.Delete(locFileName)
                    End If
                    Dim locFileno As Integer = FreeFile()
                    FileOpen(locFileno, locFileName, OpenMode.Output)
                    ' Fields are written as X, Y, Height, Width, with height before width, and
                    ' anything that reads Loc.txt must use the same order.
                    PrintLine(locFileno, Location.X.ToString & "," & Me.Location.Y.ToString & "," & Me.Height.ToString & "," & Me.Width.ToString)
                    FileClose(locFileno)
                End If

            Catch ex As Exception
                writeErr(ex.ToString())
            End Try

            Try
                ' Builds "sms,sound" with 1 for on and 0 for off. For example, SMS on and sound
                ' off gives "1,0".
                Dim settingStr As String = ""
                If _smsFlag Then
                    settingStr = settingStr & "1,"
                Else
                    settingStr = settingStr & "0,"
                End If
                If _soundFlag Then
                    settingStr = settingStr & "1"
                Else
                    settingStr = settingStr & "0"
                End If
                Dim settingFileName As String = Application.StartupPath & "\system\" & "setting.txt"
                ' Deleting first makes the Append below behave as a full rewrite, leaving one line
                ' in the file.
                If System.IO.File.Exists(settingFileName) Then
                    System.IO.File.Delete(settingFileName)
                End If
                Dim settingFileno As Integer = FreeFile()
                FileOpen(settingFileno, settingFileName, OpenMode.Append)
                PrintLine(settingFileno, settingStr)
                FileClose(settingFileno)
            Catch ex As Exception
                writeErr(ex.ToString())
            End Try
            ' Closes the helper windows so they do not outlive the main form.
            aboutForm.Close()
            accountSetting.Close()
            smsSettingForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' While DataGridView1 is empty, each tick flips runMessage, so it blinks at the timer's
    ''' interval. Once the grid has rows, it is hidden and stays hidden.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If DataGridView1.RowCount <> 0 Then
            runMessage.Visible = False
            Exit Sub
        End If
        If runMessage.Visible = True Then
            runMessage.Visible = False
        Else
            runMessage.Visible = True
        End If
    End Sub

    Private Sub b_MultiAccount_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles b_MultiAccount.MouseHover
        ' The image is loaded from disk again on every hover and leave, using the path prefix held
        ' in image.
        b_MultiAccount.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_multiAccount_601_on.jpg")
    End Sub

    Private Sub b_MultiAccount_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles b_MultiAccount.MouseLeave
        b_MultiAccount.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_multiAccount_601.jpg")
    End Sub

    Private Sub b_MultiAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_MultiAccount.Click
        ' Any other open windows are closed before the dialog opens, and an error from closing
        ' them is ignored so the dialog still opens.
        Try
            signalSetting.Close()
            accountSetting.Close()
            smsSettingForm.Close()
            aboutForm.Close()
        Catch ex As Exception

        End Try
        ' ShowDialog blocks until the dialog is closed, so the account list is refreshed only
        ' after any change made in it.
        MultiAccount.ShowDialog()
        SetLstAccountInfo()
    End Sub

    Private Sub AutoLoginTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AutoLoginTimer.Tick
        ' Tries to open the socket on every tick and logs the failure message. The timer is
        ' stopped only after a successful start, so retries go on until one succeeds.
        Dim result As SocketResult = socket.StartSocket()
        If result.Bool = False Then
            systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & result.Message.ToString & vbCrLf)
        Else
            AutoLoginTimer.Enabled = False
            AutoLoginTimer.Stop()
        End If
    End Sub

    Private Sub AutoApiLoginTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AutoApiLoginTimer.Tick
        Dim strMsg As String = String.Empty
        strMsg = AxLormemexOcxApi1.isConnect()
        ' Only the part before the first "-" of the status string is compared. The whole string is
        ' written to the message box.
        Select Case strMsg.Split("-")(0)
            Case "6051"
                systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & strMsg & vbCrLf)
                ' Two of the status codes trigger a login by simulating a click on the login
                ' button.
                b_loginConcords.PerformClick()
            Case "6012"
                systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & strMsg & vbCrLf)
                b_loginConcords.PerformClick()
            Case "6001"
                systemMessage.AppendText(Date.Now.TimeOfDay.ToString.Substring(0, 12) & strMsg & vbCrLf)
                ' Clearing _apiLoginFlag makes the polling loop exit at its next check after the
                ' sleep. The button image is swapped to show the logged-out state.
                _apiLoginFlag = 0
                b_loginConcords.BackgroundImage = System.Drawing.Image.FromFile(image & "ap_m_10.jpg")
        End Select
        ' This check runs after the Select, so in a single tick a matched code and a false isLogin
        ' can both click the login button.
        If AxLormemexOcxApi1.isLogin = False Then
            '斷線重新登入
            b_loginConcords.PerformClick()
        End If
    End Sub
End Class
