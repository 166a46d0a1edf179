' Stand-in of the signal server, the product's own server that is not in this repository. It listens on
' 127.0.0.1 (port 1024 unless given as the first argument), speaks SocketClient's protocol (one JSON
' SocketMessage a line), checks logins against users.txt (account|password), sends the products of products.txt
' (Commodity|ProductName|Month|DDECode|PointPrice|TickUnit|FutureOrOption|ExchangeCode|ExchangeName|Currency),
' keeps the expert's open positions and today's history, and takes commands on its standard input:
'   signal <expert> <B|S|C> <commodity> <lots> <price> [<strike> <Call|Put>]   push a PurchaseSignal
'   tip <text>                                                                 push a tip
'   incorrect                                                                  push a SignalIncorrect
'   drop                                                                       drop every link
'   quit
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json
Imports SocketClient

Public Class Server
    Private Class Connection
        Public Client As TcpClient
        Public Writer As StreamWriter
        Public Account As String
    End Class

    Private ReadOnly _listener As TcpListener
    Private ReadOnly _users As New Dictionary(Of String, String)
    Private ReadOnly _products As New List(Of String())
    Private ReadOnly _connections As New List(Of Connection)
    Private ReadOnly _positions As New List(Of Order)
    Private ReadOnly _history As New List(Of Order)
    Private _serial As Integer

    Public Sub New(ByVal folder As String, ByVal port As Integer)
        For Each line In File.ReadAllLines(Path.Combine(folder, "users.txt"), Encoding.UTF8)
            Dim f = line.Split("|"c)
            If f.Length >= 2 Then _users(f(0).Trim()) = f(1).Trim()
        Next
        For Each line In File.ReadAllLines(Path.Combine(folder, "products.txt"), Encoding.UTF8)
            Dim f = line.Split("|"c)
            If f.Length >= 10 Then _products.Add(f)
        Next
        _listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        _listener.Start()
        Dim accepter As New Thread(AddressOf Accept)
        accepter.IsBackground = True
        accepter.Start()
    End Sub

    Private Sub Accept()
        Try
            While True
                Dim client = _listener.AcceptTcpClient()
                Dim conn As New Connection With {.Client = client}
                conn.Writer = New StreamWriter(client.GetStream(), New UTF8Encoding(False)) With {.AutoFlush = True}
                SyncLock _connections
                    _connections.Add(conn)
                End SyncLock
                Dim t As New Thread(AddressOf Serve)
                t.IsBackground = True
                t.Start(conn)
                Send(conn, New SocketMessage With {.Command = Instruction.AuthorityQuery2, .SendDataTime = Date.Now})
            End While
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Serve(ByVal state As Object)
        Dim conn As Connection = state
        Try
            Dim reader As New StreamReader(conn.Client.GetStream(), Encoding.UTF8)
            Dim line = reader.ReadLine()
            While line IsNot Nothing
                Handle(conn, JsonConvert.DeserializeObject(Of SocketMessage)(line))
                line = reader.ReadLine()
            End While
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
        Close(conn)
    End Sub

    Private Sub Handle(ByVal conn As Connection, ByVal msg As SocketMessage)
        Dim reply As New SocketMessage With {.Command = msg.Command, .SendDataTime = Date.Now, .LoginUserID = msg.LoginUserID}
        Select Case msg.Command
            Case Instruction.LoginVerify
                Dim password As String = Nothing
                If msg.LoginUserID Is Nothing OrElse Not _users.TryGetValue(msg.LoginUserID, password) OrElse password <> msg.LoginPassword Then
                    reply.Verify = False
                    reply.VerifyReply = ReplyType.LoginFail
                    Send(conn, reply)
                    Return
                End If
                Dim others As List(Of Connection)
                SyncLock _connections
                    others = _connections.Where(Function(c) c IsNot conn AndAlso c.Account = msg.LoginUserID).ToList()
                End SyncLock
                reply.Verify = True
                If others.Count > 0 AndAlso Not msg.EnforceLogin Then
                    reply.VerifyReply = ReplyType.ReLogin
                    Send(conn, reply)
                    Return
                End If
                For Each other In others
                    Send(other, New SocketMessage With {.Command = Instruction.SocketOutVerify, .VerifyReply = ReplyType.LogoutAccept, .Verify = True, .SendDataTime = Date.Now})
                    Close(other)
                Next
                conn.Account = msg.LoginUserID
                reply.VerifyReply = ReplyType.LoginDone
                reply.ListProduct = _products.Select(Function(p) New Product With {.Commodity = p(0), .ProductName = p(1), .Month = p(2), .DDECode = p(3),
                    .PointPrice = Double.Parse(p(4)), .TickUnit = Double.Parse(p(5)), .FutureOrOption = Boolean.Parse(p(6))}).ToList()
                FillOrders(reply)
                Send(conn, reply)
            Case Instruction.ReplyOrderInfo
                If conn.Account Is Nothing Then Return
                FillOrders(reply)
                Send(conn, reply)
        End Select
    End Sub

    Private Sub FillOrders(ByVal reply As SocketMessage)
        SyncLock _positions
            reply.ListOrder = _positions.ToList()
            reply.OrderRecordCollection = _history.ToList()
        End SyncLock
    End Sub

    Private Sub Send(ByVal conn As Connection, ByVal msg As SocketMessage)
        Try
            SyncLock conn
                conn.Writer.WriteLine(JsonConvert.SerializeObject(msg))
            End SyncLock
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Broadcast(ByVal msg As SocketMessage)
        Dim targets As List(Of Connection)
        SyncLock _connections
            targets = _connections.Where(Function(c) c.Account IsNot Nothing).ToList()
        End SyncLock
        For Each conn In targets
            Send(conn, msg)
        Next
    End Sub

    Private Sub Close(ByVal conn As Connection)
        SyncLock _connections
            _connections.Remove(conn)
        End SyncLock
        conn.Client.Close()
    End Sub

    ''' <summary>Runs one standard-input command; returns False for quit.</summary>
    Public Function Command(ByVal line As String) As Boolean
        Dim words = line.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Return True
        Select Case words(0).ToLower()
            Case "signal"
                Dim ord = MakeOrder(words)
                If ord Is Nothing Then
                    Console.WriteLine("usage: signal <expert> <B|S|C> <commodity> <lots> <price> [<strike> <Call|Put>]")
                    Return True
                End If
                Broadcast(New SocketMessage With {.Command = Instruction.PurchaseSignal, .SendDataTime = Date.Now, .ListOrder = New List(Of Order) From {ord}})
            Case "tip"
                Broadcast(New SocketMessage With {.Command = Instruction.TipMessage, .SendDataTime = Date.Now, .LoginUserID = "server",
                    .TipMessage = New List(Of String) From {line.Trim().Substring(3).Trim()}})
            Case "incorrect"
                Broadcast(New SocketMessage With {.Command = Instruction.SignalIncorrect, .SendDataTime = Date.Now})
            Case "drop"
                Dim all As List(Of Connection)
                SyncLock _connections
                    all = _connections.ToList()
                End SyncLock
                For Each conn In all
                    Close(conn)
                Next
            Case "quit"
                _listener.Stop()
                Return False
            Case Else
                Console.WriteLine("commands: signal, tip, incorrect, drop, quit")
        End Select
        Return True
    End Function

    ''' <summary>Builds the signal's order and applies it to the expert's positions and history.</summary>
    Private Function MakeOrder(ByVal words As String()) As Order
        If words.Length < 6 Then Return Nothing
        Dim product = _products.FirstOrDefault(Function(p) p(0).Equals(words(3), StringComparison.OrdinalIgnoreCase))
        Dim lots As Integer, price As Double
        If product Is Nothing OrElse Not Integer.TryParse(words(4), lots) OrElse Not Double.TryParse(words(5), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, price) Then Return Nothing
        Dim flag As TradeType
        Select Case words(2).ToUpper()
            Case "B" : flag = TradeType.Buy
            Case "S" : flag = TradeType.Sell
            Case "C" : flag = TradeType.Cover
            Case Else : Return Nothing
        End Select
        Dim isOption = Boolean.Parse(product(6))
        _serial += 1
        Dim ord As New Order With {.BS = _serial, .ExpertName = words(1), .TradeFlag = flag, .ProductCode = product(0), .ProductName = product(1),
            .Month = product(2), .FuturesExchangeCode = product(7), .FuturesExchangeName = product(8), .Currency = product(9),
            .Transaction = If(isOption, TransactionType.Option, TransactionType.Open), .BuyIn = lots, .Price = price, .OriginalPrice = price,
            .SendPrice = price, .RecordTime = Date.Now, .CallPut = "", .StrikePrice = 0}
        If isOption AndAlso words.Length >= 8 Then
            ord.StrikePrice = Decimal.Parse(words(6), Globalization.CultureInfo.InvariantCulture)
            ord.CallPut = words(7)
        End If
        SyncLock _positions
            Dim held = _positions.FirstOrDefault(Function(p) p.ProductCode = ord.ProductCode AndAlso p.Month = ord.Month AndAlso p.CallPut = ord.CallPut AndAlso p.StrikePrice = ord.StrikePrice)
            If held Is Nothing Then
                If flag <> TradeType.Cover Then _positions.Add(JsonConvert.DeserializeObject(Of Order)(JsonConvert.SerializeObject(ord)))
            ElseIf flag = TradeType.Cover Then
                _positions.Remove(held)
            Else
                held.TradeFlag = flag
                held.BuyIn = lots
                held.Price = price
                held.SendPrice = price
                held.RecordTime = ord.RecordTime
            End If
            _history.Add(ord)
        End SyncLock
        Return ord
    End Function
End Class

Public Module Program
    Public Sub Main(ByVal args As String())
        Dim port As Integer = 1024
        If args.Length > 0 Then port = Integer.Parse(args(0))
        Dim server As New Server(AppDomain.CurrentDomain.BaseDirectory, port)
        server.Start()
        Console.WriteLine("signal server listening on 127.0.0.1:" & server.Port)
        Dim line = Console.ReadLine()
        While line IsNot Nothing AndAlso server.Command(line)
            line = Console.ReadLine()
        End While
    End Sub
End Module
