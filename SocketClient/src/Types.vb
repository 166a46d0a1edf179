''' <summary>What a message asks for or answers.</summary>
Public Enum Instruction
    AuthorityQuery2
    LoginVerify
    ReplyOrderInfo
    PurchaseSignal
    SignalIncorrect
    SocketOutVerify
    TipMessage
    BadConnShutDown
End Enum

''' <summary>The server's answer to a login.</summary>
Public Enum ReplyType
    None
    LoginDone
    ReLogin
    LoginFail
    LogoutAccept
End Enum

Public Enum TradeType
    Buy = 0
    Sell = 1
    Cover = 2
End Enum

''' <summary>0 is a futures trade, 1 an options trade.</summary>
Public Enum TransactionType
    Open = 0
    [Option] = 1
End Enum

Public Delegate Sub SocketMessageHandler(ByVal message As SocketMessage)

Public Class SocketResult
    Public Property Bool As Boolean
    Public Property Message As String
End Class

''' <summary>One product the expert trades, with its DDE quote code and the value of a tick.</summary>
Public Class Product
    Public Property Commodity As String
    Public Property ProductName As String
    Public Property Month As String
    Public Property DDECode As String
    Public Property PointPrice As Double
    Public Property TickUnit As Double
    Public Property FutureOrOption As Boolean
    Public Property Price As Double
End Class

''' <summary>An expert's signal or open position. BS is the number of the signal that made it.</summary>
Public Class Order
    Public Property BS As Integer
    Public Property ExpertName As String
    Public Property FuturesExchangeCode As String
    Public Property FuturesExchangeName As String
    Public Property ProductCode As String
    Public Property ProductName As String
    Public Property Month As String
    Public Property Currency As String
    Public Property CallPut As String
    Public Property StrikePrice As Decimal
    Public Property TradeFlag As TradeType
    Public Property Transaction As TransactionType
    Public Property BuyIn As Integer
    Public Property Price As Double
    Public Property OriginalPrice As Double
    Public Property SendPrice As Double
    Public Property RecordTime As Date
    Public Property SourceType As Integer
End Class

Public Class SocketMessage
    Public Property Command As Instruction
    Public Property SocketClientID As Integer
    Public Property LoginUserID As String
    Public Property LoginPassword As String
    Public Property SendDataTime As Date
    Public Property EnforceLogin As Boolean
    Public Property Verify As Boolean
    Public Property VerifyReply As ReplyType
    Public Property ListProduct As List(Of Product)
    Public Property ListOrder As List(Of Order)
    Public Property OrderRecordCollection As List(Of Order)
    Public Property TipMessage As List(Of String)
End Class
