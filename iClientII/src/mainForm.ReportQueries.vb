' Loads report data from the AxLormemexOcxApi1 control into two grids: results from the *Query
' calls go to DataGridView2, and results from the *DealQuery calls go to DataGridView3. Each call
' returns text made of lines separated by vbLf, with fields separated by "|". Each line becomes
' one appended grid row of ten cells, filled from fixed field positions. getRpt(1) covers the
' FutureQuery, OptionQuery, FutureDealQuery and OptionDealQuery sources, and getRpt(2) covers
' FFutureQuery and FFutureDealQuery; both run first for _apiFirm/_apiAccount and then for every
' logged-in entry in lstAccount. Each call has its own Try, so one failure does not stop the
' others, and per-source line counts are kept in the _futureOrder, _optionOrder, _futureDeal,
' _optionDeal, _ffutureOrder and _ffutureDeal fields.
Option Strict Off
Option Explicit On

Imports iClientII.orderList
Imports Newtonsoft.Json

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' flag selects the work: 1 is the four domestic sources, 2 is the two foreign sources, and 3
    ''' runs both by calling getRpt(1) and then getRpt(2). Any other value adds nothing. Rows are
    ''' only appended and nothing here clears either grid, so calling it twice shows every line
    ''' twice.
    ''' </summary>
    Private Sub getRpt(ByVal flag As Integer)
        ' This branch uses the primary _apiFirm/_apiAccount pair. The same four blocks run again
        ' for extra accounts in the loop further down.
        If flag = 1 Then
            Try
                ' Under Option Strict Off the control result is taken as a String. If it comes
                ' back as Nothing, the Split below throws and the Catch reports it.
                Dim ssReturnVariant As String = AxLormemexOcxApi1.FutureQuery(_apiFirm, _apiAccount)
                ' Splitting on vbLf alone leaves any carriage return at the end of each line,
                ' which then sits inside the last field of that line.
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                ' String.Split always returns at least one element, so reading mtx1(0) is safe
                ' even though And, unlike AndAlso, evaluates both sides. The marker text 查無資料 ("no
                ' data found") is searched for only in the first line.
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    ' The stored count is Length - 2, the index the loop starts from. For "A" &
                    ' vbLf & "B" & vbLf, the split gives {"A", "B", ""}, so the count is 1. An
                    ' empty reply gives {""}, so the count is -1.
                    _futureOrder = mtx1.Length - 2
                    ' The loop runs from Length - 2 down to 0. The final split element is never
                    ' read, and lines are appended in reverse order. For {"A", "B", ""}, the row
                    ' for B is added first and then the row for A. With Length 1, the range -1 To
                    ' 0 Step -1 is empty.
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        ' Lines with fewer than 37 fields (indexes up to 36 are used here) throw
                        ' IndexOutOfRangeException, which leaves this block and skips any
                        ' remaining lines of this reply.
                        Dim fields As String() = stock.Split("|")
                        ' Every cell write addresses the row just added through RowCount - 1. This
                        ' assumes the grid has no extra trailing row, such as a new-row
                        ' placeholder, after the appended one.
                        DataGridView2.Rows.Add()
                        DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(1)
                        DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(12)
                        ' Column 2 holds a fixed text label for the source rather than a field
                        ' from the reply: 國內期貨 here, 國內選擇權 for OptionQuery, and 國外 for the foreign
                        ' sources.
                        DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國內期貨"
                        DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(3)
                        DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(6)
                        DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(35)
                        DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(36)
                        DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(30)
                        DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(34)

                        DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(5)

                    Next
                End If
                ' The current cell is moved to the first cell of the last grid row. Because of the
                ' reverse loop, that row holds the first line of the reply. The RowCount check
                ' avoids indexing Rows(-1) when the grid is empty.
                If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
            Catch ex As Exception
                ' Each failure shows a modal message and then passes the full exception text to
                ' writeErr. Execution continues with the next Try block.
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
            ' This block targets the same DataGridView2 as the FutureQuery block, so option rows
            ' land below the future rows.
            Try
                ' Option lines use a different field layout from future lines. Columns 0 to 3, 7,
                ' 8 and 9 match, but columns 4 to 6 come from fields 35 to 38.
                Dim ssReturnVariant As String = AxLormemexOcxApi1.OptionQuery(_apiFirm, _apiAccount)
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    _optionOrder = mtx1.Length - 2
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        Dim fields As String() = stock.Split("|")
                        DataGridView2.Rows.Add()
                        DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(1)
                        DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(12)
                        DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國內選擇權"
                        DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(3)
                        ' Both fields are Strings, so + concatenates them into one cell. For
                        ' example, "A" + "1" gives "A1"; it does not add numbers.
                        DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(36) + fields(37)
                        DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(35)
                        DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(38)
                        DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(30)
                        DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(34)
                        DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(5)

                    Next
                End If
                If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
            ' The *DealQuery results go to DataGridView3, using a field layout different from the
            ' *Query calls: columns 0 and 3 come from fields 2 and 4 instead of fields 1 and 3.
            Try
                Dim ssReturnVariant As String = AxLormemexOcxApi1.FutureDealQuery(_apiFirm, _apiAccount)
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)

                ' The same first-line marker check and Length - 2 counting apply as in the blocks
                ' above. A reply of just the marker leaves _futureDeal unchanged.
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    _futureDeal = mtx1.Length - 2
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        Dim fields As String() = stock.Split("|")
                        DataGridView3.Rows.Add()
                        ' Fields 15 to 20 fill columns 1 and 4 to 8. Column 9 takes field 5, so a
                        ' line needs at least 21 fields to avoid an exception.
                        DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                        DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(18)
                        DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國內期貨"
                        DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(4)
                        DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(15)
                        DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(16)
                        DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(17)

                        DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(19)
                        DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(20)
                        DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(5)

                    Next
                End If
                ' The selection is moved again after each block, so the final selection reflects
                ' whichever block last added rows to DataGridView3.
                If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
            ' OptionDealQuery rows are appended after the FutureDealQuery rows in DataGridView3.
            Try
                Dim ssReturnVariant As String = AxLormemexOcxApi1.OptionDealQuery(_apiFirm, _apiAccount)
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    _optionDeal = mtx1.Length - 2
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        Dim fields As String() = stock.Split("|")
                        DataGridView3.Rows.Add()
                        DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                        DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(18)
                        DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國內選擇權"
                        DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(4)
                        ' Two adjacent reply fields are joined into column 4, the same pattern
                        ' used for option lines in DataGridView2 with fields 36 and 37.
                        DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(21) + fields(22)
                        DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(16)
                        DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(17)

                        DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(19)
                        DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(20)
                        DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(5)

                    Next
                End If
                If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
        ElseIf flag = 2 Then

            ' The flag 2 branch makes only two calls: FFutureQuery rows go to DataGridView2 and
            ' FFutureDealQuery rows to DataGridView3. No separate option source is queried here.
            Try
                ' FFutureQuery lines have a different layout from the domestic ones. Column 0
                ' takes field 4, column 1 takes field 28, and column 9 takes field 30, so a line
                ' needs at least 31 fields.
                Dim ssReturnVariant As String = AxLormemexOcxApi1.FFutureQuery(_apiFirm, _apiAccount)
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    _ffutureOrder = mtx1.Length - 2
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        Dim fields As String() = stock.Split("|")

                        DataGridView2.Rows.Add()
                        ' Columns 3 to 8 come from fields 5, 7, 8, 10, 13 and 11. Columns 7 and 8
                        ' read field 13 before field 11, which is the reverse of their index
                        ' order.
                        DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(4)
                        DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(28)
                        DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國外"

                        DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(5)
                        DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(7)
                        DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(8)
                        DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(10)
                        DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(13)
                        DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(11)

                        DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(30)

                    Next
                End If
                ' The grid is not cleared before a flag 2 call, so if a flag 1 call came before
                ' it, domestic and foreign rows share DataGridView2.
                If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
            Try
                ' FFutureDealQuery lines fill DataGridView3. They use fields 2, 11, 3, 8, 9, 10,
                ' 12, 13 and 6, so the highest index read is 13.
                Dim ssReturnVariant As String = AxLormemexOcxApi1.FFutureDealQuery(_apiFirm, _apiAccount)
                Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                    _ffutureDeal = mtx1.Length - 2
                    For i As Integer = mtx1.Length - 2 To 0 Step -1
                        Dim stock As String = mtx1(i)
                        Dim fields As String() = stock.Split("|")

                        DataGridView3.Rows.Add()
                        ' Column 0 takes field 2 here, the same position as the domestic deal
                        ' rows, but column 1 takes field 11 instead of field 18.
                        DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                        DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(11)
                        DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國外"

                        DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(3)
                        DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(8)
                        DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(9)
                        DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(10)

                        DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(12)
                        DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(13)
                        DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(6)

                    Next
                End If
                ' The RowCount guard keeps the selection step from failing when no deal rows exist
                ' at all.
                If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                writeErr(ex.ToString)
            End Try
        End If
        ' Only accounts whose Login equals 1 are queried; with no multiAccount.xml there are none. ToList
        ' takes a snapshot, so changes to lstAccount while a MsgBox is open do not break this loop. When
        ' flag is 3, neither branch matches and the loop adds nothing.
        For Each Myaccount As Account In (From acc In If(lstAccount, New List(Of Account)) Where (acc.Login = 1)).ToList
            ' The per-account blocks repeat the primary-account blocks field for field. A change
            ' to a field position above has to be made here as well, or the two sets of rows will
            ' disagree.
            If flag = 1 Then
                Try
                    ' Each account's branchCompanyCode and accountCode take the place of _apiFirm
                    ' and _apiAccount. The same single control instance serves every account in
                    ' turn.
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.FutureQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        ' The field is overwritten, not added to, for each account whose reply
                        ' passes the marker check. After the loop it holds the value from the last
                        ' such account, or the primary account's value if none passed.
                        _futureOrder = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(1)
                            DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(12)
                            DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國內期貨"
                            DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(3)
                            DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(6)
                            DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(35)
                            DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(36)
                            DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(30)
                            DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(34)

                            DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(5)

                        Next
                    End If
                    ' The selection moves after every account. When the loop ends, it rests on the
                    ' last row added by the last account that added rows.
                    If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
                ' A failure for one account shows its own message box. With several failing
                ' accounts under flag 1, up to four boxes can appear per account, one after
                ' another.
                Try
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.OptionQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        _optionOrder = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(1)
                            DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(12)
                            DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國內選擇權"
                            DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(3)
                            DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(36) + fields(37)
                            DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(35)
                            DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(38)
                            DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(30)
                            DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(34)
                            DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(5)

                        Next
                    End If
                    If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
                ' Deal rows for each account are appended after all earlier rows in DataGridView3.
                ' Rows from different accounts carry no account column here and are told apart
                ' only by the fields shown.
                Try
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.FutureDealQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)

                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        _futureDeal = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")
                            DataGridView3.Rows.Add()
                            DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                            DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(18)
                            DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國內期貨"
                            DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(4)
                            DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(15)
                            DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(16)
                            DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(17)

                            DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(19)
                            DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(20)
                            DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(5)

                        Next
                    End If
                    If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
                Try
                    ' OptionDealQuery for this account follows the same column 4 joining of fields
                    ' 21 and 22 as the primary-account block.
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.OptionDealQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        _optionDeal = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")
                            DataGridView3.Rows.Add()
                            DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                            DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(18)
                            DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國內選擇權"
                            DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(4)
                            DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(21) + fields(22)
                            DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(16)
                            DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(17)

                            DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(19)
                            DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(20)
                            DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(5)

                        Next
                    End If
                    If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
            ElseIf flag = 2 Then
                ' The flag 2 path for each extra account makes the same two foreign calls, in the
                ' same order, as the primary account.
                Try
                    ' If FFutureQuery throws for one account, FFutureDealQuery for that account
                    ' still runs, and so do the remaining accounts.
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.FFutureQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        ' As with the domestic counters, _ffutureOrder keeps only the last passing
                        ' account's Length - 2 value.
                        _ffutureOrder = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")

                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, DataGridView2.RowCount - 1).Value = fields(4)
                            DataGridView2.Item(1, DataGridView2.RowCount - 1).Value = fields(28)
                            DataGridView2.Item(2, DataGridView2.RowCount - 1).Value = "國外"

                            DataGridView2.Item(3, DataGridView2.RowCount - 1).Value = fields(5)
                            DataGridView2.Item(4, DataGridView2.RowCount - 1).Value = fields(7)
                            DataGridView2.Item(5, DataGridView2.RowCount - 1).Value = fields(8)
                            DataGridView2.Item(6, DataGridView2.RowCount - 1).Value = fields(10)
                            DataGridView2.Item(7, DataGridView2.RowCount - 1).Value = fields(13)
                            DataGridView2.Item(8, DataGridView2.RowCount - 1).Value = fields(11)

                            DataGridView2.Item(9, DataGridView2.RowCount - 1).Value = fields(30)

                        Next
                    End If
                    If DataGridView2.RowCount <> 0 Then DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
                Try
                    ' The FFutureDealQuery reply for this account uses the same field positions as
                    ' the primary-account FFutureDealQuery block.
                    Dim ssReturnVariant As String = AxLormemexOcxApi1.FFutureDealQuery(Myaccount.branchCompanyCode, Myaccount.accountCode)
                    Dim mtx1 As String() = ssReturnVariant.Split(vbLf)
                    If mtx1.Length > 0 And Not mtx1(0).Contains("查無資料") Then
                        ' An empty reply of {""} sets _ffutureDeal to -1, because the marker check
                        ' fails only when the text is present.
                        _ffutureDeal = mtx1.Length - 2
                        For i As Integer = mtx1.Length - 2 To 0 Step -1
                            Dim stock As String = mtx1(i)
                            Dim fields As String() = stock.Split("|")

                            DataGridView3.Rows.Add()
                            DataGridView3.Item(0, DataGridView3.RowCount - 1).Value = fields(2)

                            DataGridView3.Item(1, DataGridView3.RowCount - 1).Value = fields(11)
                            DataGridView3.Item(2, DataGridView3.RowCount - 1).Value = "國外"

                            DataGridView3.Item(3, DataGridView3.RowCount - 1).Value = fields(3)
                            DataGridView3.Item(4, DataGridView3.RowCount - 1).Value = fields(8)
                            DataGridView3.Item(5, DataGridView3.RowCount - 1).Value = fields(9)
                            DataGridView3.Item(6, DataGridView3.RowCount - 1).Value = fields(10)

                            DataGridView3.Item(7, DataGridView3.RowCount - 1).Value = fields(12)
                            DataGridView3.Item(8, DataGridView3.RowCount - 1).Value = fields(13)
                            ' Column 9 reads field 6 for foreign deal rows, while the foreign
                            ' FFutureQuery rows use field 30 for the same column.
                            DataGridView3.Item(9, DataGridView3.RowCount - 1).Value = fields(6)

                        Next
                    End If
                    If DataGridView3.RowCount <> 0 Then DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    writeErr(ex.ToString)
                End Try
            End If
        Next

        ' This runs only after both branches and the account loop found nothing to do for flag 3.
        ' The two recursive calls below then do all the work.
        If flag = 3 Then
            ' The domestic pass runs first, so for flag 3 every domestic row, primary and extra
            ' accounts alike, comes before any foreign row in both grids.
            getRpt(1)
            ' The foreign pass runs second and repeats its own account loop, so lstAccount is
            ' filtered again and accounts whose Login changed in between are picked up.
            getRpt(2)
        End If
    End Sub

End Class
