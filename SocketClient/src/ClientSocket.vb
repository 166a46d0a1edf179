Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json

''' <summary>
''' Client side of the signal server's protocol: one SocketMessage a line, as JSON in UTF-8. Received messages
''' that carry tip text go to the tip delegate and all others to the main delegate, on the thread that created
''' the ClientSocket when it has a synchronization context (a form's: Mono's controls hang when touched from other
''' threads), else on the receiving thread. A link that drops, rather than being closed here, hands the main
''' delegate a BadConnShutDown message.
''' </summary>
Public Class ClientSocket
    Private ReadOnly _ip As String
    Private ReadOnly _port As Integer
    Private _socket As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    Private _writer As StreamWriter
    Private _closing As Boolean
    Private _messageHandler As SocketMessageHandler
    Private _tipHandler As SocketMessageHandler
    Private ReadOnly _context As SynchronizationContext = SynchronizationContext.Current

    Public Sub New(ByVal ip As String, ByVal port As Integer)
        _ip = ip
        _port = port
    End Sub

    Public Sub registerDeleagte(ByVal handler As SocketMessageHandler)
        _messageHandler = handler
    End Sub

    Public Sub registerTipDeleagte(ByVal handler As SocketMessageHandler)
        _tipHandler = handler
    End Sub

    Public ReadOnly Property SocketConncted As Socket
        Get
            Return _socket
        End Get
    End Property

    Public ReadOnly Property myIPaddress As IPAddress
        Get
            If _socket.Connected Then Return CType(_socket.LocalEndPoint, IPEndPoint).Address
            Return IPAddress.Loopback
        End Get
    End Property

    ''' <summary>Connects and starts receiving in the background.</summary>
    Public Function StartSocket() As SocketResult
        Dim result As New SocketResult
        Dim sock As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        Try
            sock.Connect(_ip, _port)
        Catch ex As SocketException
            sock.Close()
            result.Bool = False
            result.Message = " 無法連線至訊號伺服器 " & _ip & ":" & _port & "：" & ex.Message
            Return result
        End Try
        _socket = sock
        _closing = False
        Dim stream As New NetworkStream(sock)
        _writer = New StreamWriter(stream, New UTF8Encoding(False))
        _writer.AutoFlush = True
        Dim receiver As New Thread(AddressOf Receive)
        receiver.IsBackground = True
        receiver.Start(New Object() {sock, New StreamReader(stream, Encoding.UTF8)})
        result.Bool = True
        result.Message = " 已連線至訊號伺服器"
        Return result
    End Function

    Private Sub Receive(ByVal state As Object)
        Dim sock As Socket = state(0)
        Dim reader As StreamReader = state(1)
        Try
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                Dim message As SocketMessage = JsonConvert.DeserializeObject(Of SocketMessage)(line)
                If message.TipMessage IsNot Nothing AndAlso message.TipMessage.Count > 0 Then
                    If _tipHandler IsNot Nothing Then Deliver(_tipHandler, message)
                ElseIf _messageHandler IsNot Nothing Then
                    Deliver(_messageHandler, message)
                End If
                line = reader.ReadLine()
            End While
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
        sock.Close()
        If Not _closing AndAlso sock Is _socket AndAlso _messageHandler IsNot Nothing Then
            Dim dropped As New SocketMessage
            dropped.Command = Instruction.BadConnShutDown
            dropped.SendDataTime = Date.Now
            Deliver(_messageHandler, dropped)
        End If
    End Sub

    Private Sub Deliver(ByVal handler As SocketMessageHandler, ByVal message As SocketMessage)
        If _context Is Nothing Then
            handler(message)
        Else
            _context.Send(Sub(state) handler(message), Nothing)
        End If
    End Sub

    Public Sub SocketWrite(ByVal message As SocketMessage)
        SyncLock Me
            _writer.WriteLine(JsonConvert.SerializeObject(message))
        End SyncLock
    End Sub

    Public Sub CloseSocket()
        _closing = True
        _socket.Close()
    End Sub
End Class
