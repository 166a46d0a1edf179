' Takes order reports from the AxLormemexOcxApi1 control and adds each one as a new row to one of
' two order grids. It also declares delegate types for calls made across threads. The handler
' splits each report on "|". recvType picks which field positions fill the ten grid columns and
' which market label goes into column 2. Field 0 picks the grid: "1" for DataGridView2, "2" for
' DataGridView3. Rows are only added here, never updated or removed, and any exception is passed
' to writeErr instead of being rethrown.
Imports System.Threading
Imports SocketClient
Imports System.Xml.XPath
Imports NDde.Client
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the OnOrderRecv2 event. A recvType other than "1", "2" or "3", or a field 0 other
    ''' than "1" or "2", adds no row.
    ''' </summary>
    Private Sub AxLormemexOcxApi1_OnOrderRecv2(sender As Object, e As AxMeltaZa._DLormemexOcxApiEvents_OnOrderRecv2Event) Handles AxLormemexOcxApi1.OnOrderRecv2
        Try
            Select Case e.recvType
                Case "1"
                    ' Type "1" reads up to index 20, so the report needs at least 21
                    ' pipe-separated fields. With fewer, the index throws after Rows.Add has run,
                    ' and the new row keeps only the cells written before the failure.
                    Dim tempt As List(Of String) = e.recvOrderData.Split("|").ToList
                    If tempt IsNot Nothing Then

                        If tempt(0) = "1" Then
                            ' Rows.Add appends a blank row. Every cell write below addresses
                            ' RowCount - 1, so the writes must follow Add and finish before
                            ' anything else adds a row.
                            DataGridView2.Rows.Add()
                            ' 新增資料列
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = tempt(2)
                            ' Column 1 takes the last field this type reads (index 20). Column 0
                            ' takes index 2, and the later columns pick up fields 3 to 19 out of
                            ' order.
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = tempt(20)
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = "國外"
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = tempt(3)
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = tempt(5)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = tempt(6)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = tempt(8)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = tempt(19)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = tempt(9)
                            DataGridView2(9, DataGridView2.RowCount - 1).Value = tempt(4)
                            If DataGridView2.RowCount <> 0 Then
                                ' Making the new row's first cell current selects that row and
                                ' scrolls the grid so the newest report is visible.
                                DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                            End If
                        ElseIf tempt(0) = "2" Then
                            ' Same mapping as the DataGridView2 branch above. The only difference
                            ' is the target grid, chosen by field 0.
                            DataGridView3.Rows.Add()
                            ' 新增資料列
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = tempt(2)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = tempt(20)
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = "國外"
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = tempt(3)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = tempt(5)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = tempt(6)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = tempt(8)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = tempt(19)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = tempt(9)
                            DataGridView3(9, DataGridView3.RowCount - 1).Value = tempt(4)
                            If DataGridView3.RowCount <> 0 Then
                                DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                            End If
                        End If
                        Exit Sub
                    End If

                Case "2"
                    ' Type "2" reads up to index 17, so the report needs at least 18 fields. Its
                    ' field positions differ from type "1": column 0 comes from field 4 instead of
                    ' field 2.
                    Dim tempf As List(Of String) = e.recvOrderData.Split("|").ToList
                    If tempf IsNot Nothing Then
                        If tempf(0) = "1" Then
                            DataGridView2.Rows.Add()
                            ' 新增資料列
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = tempf(4)
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = tempf(9)
                            ' This literal is written as the market label; each recvType writes
                            ' its own fixed text into column 2.
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = "國內期貨"
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = tempf(6)
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = tempf(10)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = tempf(11)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = tempf(15)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = tempf(14)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = tempf(17)
                            DataGridView2(9, DataGridView2.RowCount - 1).Value = tempf(16)
                            If DataGridView2.RowCount <> 0 Then
                                DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                            End If
                        ElseIf tempf(0) = "2" Then
                            DataGridView3.Rows.Add()
                            ' 新增資料列
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = tempf(4)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = tempf(9)
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = "國內期貨"
                            ' For this report type, column 3 comes from field 7 in DataGridView3
                            ' but from field 6 in DataGridView2. The other columns use the same
                            ' positions in both grids.
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = tempf(7)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = tempf(10)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = tempf(11)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = tempf(15)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = tempf(14)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = tempf(17)
                            DataGridView3(9, DataGridView3.RowCount - 1).Value = tempf(16)
                            If DataGridView3.RowCount <> 0 Then
                                DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                            End If
                        End If
                        Exit Sub
                    End If
                Case "3"
                    ' Type "3" reads index 25, so the report needs at least 26 fields. Apart from
                    ' column 4 and the label, it uses the same field positions as type "2".
                    Dim tempo As List(Of String) = e.recvOrderData.Split("|").ToList
                    If tempo IsNot Nothing Then
                        If tempo(0) = "1" Then
                            DataGridView2.Rows.Add()
                            ' 新增資料列
                            DataGridView2(0, DataGridView2.RowCount - 1).Value = tempo(4)
                            DataGridView2(1, DataGridView2.RowCount - 1).Value = tempo(9)
                            DataGridView2(2, DataGridView2.RowCount - 1).Value = "國內選擇權"
                            DataGridView2(3, DataGridView2.RowCount - 1).Value = tempo(6)
                            ' Column 4 joins three fields with hyphens in the order 10, 25, 24.
                            ' For example, field 10 "X", field 25 "Y" and field 24 "Z" give
                            ' "X-Y-Z".
                            DataGridView2(4, DataGridView2.RowCount - 1).Value = tempo(10) & "-" & tempo(25) & "-" & tempo(24)
                            DataGridView2(5, DataGridView2.RowCount - 1).Value = tempo(11)
                            DataGridView2(6, DataGridView2.RowCount - 1).Value = tempo(15)
                            DataGridView2(7, DataGridView2.RowCount - 1).Value = tempo(14)
                            DataGridView2(8, DataGridView2.RowCount - 1).Value = tempo(17)
                            DataGridView2(9, DataGridView2.RowCount - 1).Value = tempo(16)
                            If DataGridView2.RowCount <> 0 Then
                                DataGridView2.CurrentCell = DataGridView2.Rows(DataGridView2.RowCount - 1).Cells(0)
                            End If
                        ElseIf tempo(0) = "2" Then
                            DataGridView3.Rows.Add()
                            ' 新增資料列
                            DataGridView3(0, DataGridView3.RowCount - 1).Value = tempo(4)
                            DataGridView3(1, DataGridView3.RowCount - 1).Value = tempo(9)
                            DataGridView3(2, DataGridView3.RowCount - 1).Value = "國內選擇權"
                            ' As in type "2", column 3 comes from field 7 for DataGridView3 and
                            ' from field 6 for DataGridView2.
                            DataGridView3(3, DataGridView3.RowCount - 1).Value = tempo(7)
                            DataGridView3(4, DataGridView3.RowCount - 1).Value = tempo(10) & "-" & tempo(25) & "-" & tempo(24)
                            DataGridView3(5, DataGridView3.RowCount - 1).Value = tempo(11)
                            DataGridView3(6, DataGridView3.RowCount - 1).Value = tempo(15)
                            DataGridView3(7, DataGridView3.RowCount - 1).Value = tempo(14)
                            DataGridView3(8, DataGridView3.RowCount - 1).Value = tempo(17)
                            DataGridView3(9, DataGridView3.RowCount - 1).Value = tempo(16)
                            If DataGridView3.RowCount <> 0 Then
                                DataGridView3.CurrentCell = DataGridView3.Rows(DataGridView3.RowCount - 1).Cells(0)
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Only the message is logged. The exception does not propagate back to the event
            ' raiser, and a row added before the failure stays in the grid.
            writeErr(ex.Message.ToString)
        End Try
    End Sub

#Region "計算平倉下單明細時返回結果"
    ''' <summary>
    ''' Delegate type whose signature matches a method taking a SocketMessage. It can wrap such a
    ''' method so the call can be passed to Control.Invoke or BeginInvoke.
    ''' </summary>
    Private Delegate Sub backCalcOrder(ByVal msg As SocketMessage)
#End Region

#Region "執行緒委派"
    ''' <summary>
    ''' Delegate type for a parameterless method, usable for marshalling a grid refresh onto the
    ''' form's thread.
    ''' </summary>
    Private Delegate Sub DelupdateDGV()

    ''' <summary>
    ''' Delegate type whose signature carries a target Label and the text for it, so a label update
    ''' can be sent to the thread that owns the control.
    ''' </summary>
    Private Delegate Sub UILabelCallBack(ByVal lbl As System.Windows.Forms.Label, ByVal txt As String)
    ''' <summary>
    ''' Delegate type whose signature carries a Timer, a Boolean flag and a whole number of seconds,
    ''' so a timer change can be made on the thread that owns the form.
    ''' </summary>
    Private Delegate Sub TimerCallBack(ByVal tm As System.Windows.Forms.Timer, ByVal bool As Boolean, ByVal sec As Integer)
#End Region

End Class
