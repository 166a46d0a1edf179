''' <summary>
''' Plain data holder for a tick size tied to a product and contract month over a price range.
''' StartPrice and EndPrice bound the range, TickUnit gives the step, and Price holds a separate
''' price value. Nothing in this class links these values or checks them against each other.
''' </summary>
Public Class OptionTickUnit

    Private _price As Decimal
    Private _tickUnit As Decimal
    Private _startPrice As Decimal
    Private _endPrice As Decimal
    Private _productCode As String

    Public Property ProductCode() As String
        Get
            Return _productCode
        End Get
        Set(ByVal value As String)
            _productCode = value
        End Set
    End Property

    ''' <summary>The contract month the tick applies to, compared with the order's month.</summary>
    Public Property Year As String

    ''' <summary>
    ''' Lower bound of the range this tick unit covers. EndPrice is the upper bound, and nothing
    ''' checks that the two are in order.
    ''' </summary>
    Public Property StartPrice() As Decimal
        Get
            Return _startPrice
        End Get
        Set(ByVal value As Decimal)
            _startPrice = value
        End Set
    End Property

    Public Property EndPrice() As Decimal
        Get
            Return _endPrice
        End Get
        Set(ByVal value As Decimal)
            _endPrice = value
        End Set
    End Property
    
    Public Property TickUnit() As Decimal
        Get
            Return _tickUnit
        End Get
        Set(ByVal value As Decimal)
            _tickUnit = value
        End Set
    End Property

    Public Property Price() As Decimal
        Get
            Return _price
        End Get
        Set(ByVal value As Decimal)
            _price = value
        End Set
    End Property


End Class
