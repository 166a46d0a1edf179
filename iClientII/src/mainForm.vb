' Declares the designer half of a Windows Forms main window. It holds the controls the window
' hosts and two user32 imports that read and write the window class style. It also holds the
' form-wide state that event handlers share: a socket client with a default host and port, a DDE
' client, buffered and API login credentials, order defaults, sound, SMS and mail alert settings,
' grid counters and account lists. Construction runs InitializeComponent, and Dispose releases the
' designer's component container before the base form.
Imports iClientII.Constant
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), not
            ' during finalization, when the managed objects it holds may already have been
            ' collected.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and rebinds them
    ''' whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents b_minimun As System.Windows.Forms.Button
    Friend WithEvents b_maxmun As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents b_phone As System.Windows.Forms.Button
    Friend WithEvents b_soundSetting As System.Windows.Forms.Button
    Friend WithEvents b_tab1 As System.Windows.Forms.Button
    Friend WithEvents b_tab2 As System.Windows.Forms.Button
    Friend WithEvents b_tab3 As System.Windows.Forms.Button
    Friend WithEvents systemMessage As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents b_loginConcords As System.Windows.Forms.Button
    Friend WithEvents runMessage As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents AxLormemexOcxApi1 As AxMeltaZa.AxLormemexOcxApi
    Friend WithEvents b_MultiAccount As System.Windows.Forms.Button
    Friend WithEvents AutoLoginTimer As System.Windows.Forms.Timer
    Friend WithEvents AutoApiLoginTimer As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblMaxOrder As System.Windows.Forms.Label
    Friend WithEvents lblNowBuy As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMaxBuy As System.Windows.Forms.Label
    Friend WithEvents PanelMaxBuyIn As System.Windows.Forms.Panel

#Region " Dll "
    ''' <summary>
    ''' Together with GCL_STYLE (-26) and CS_DROPSHADOW (&amp;H20000) these allow the window class
    ''' style to be read, OR-ed with the drop-shadow bit and written back; the window handle is
    ''' passed as a 32-bit Integer.
    ''' </summary>
    Public Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

#End Region

#Region " Global "
    Dim socket As SocketClient.ClientSocket
    Dim Msg As New SocketClient.SocketMessage
    Dim _ip As String = "203.0.113.10" '2015/08/28 更換預設Ip for︰使用者IP無更新檔(system\ip.txt)，會連到舊主機
    Dim _port As Integer = 1024
    ''' <summary>
    ''' The form is passed as the synchronizing object, so the DDE client can raise its events on
    ''' the UI thread rather than a worker thread.
    ''' </summary>
    Private WithEvents DQDDE As New NDde.Client.DdeClient("MMSDDE", "FUSA", Me)
    ''' <summary>
    ''' The trailing separator lets file names be appended directly, so a startup folder of C:\App
    ''' yields C:\App\image\ and an icon name added to it gives C:\App\image\icon.
    ''' </summary>
    Dim image As String = IO.Path.Combine(Application.StartupPath, "image") & IO.Path.DirectorySeparatorChar
    Const CS_DROPSHADOW As Integer = &H20000
    Const GCL_STYLE As Integer = (-26)
    ''' <summary>
    ''' Must stay above _soundFlag, because field initializers run in declaration order and
    ''' _soundFlag reads SoundEnable from this instance.
    ''' </summary>
    Private settings As Settings = Settings.Default

    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Public _buffAcc As String
    Public _buffPwd As String
    Private _getPositionFlag As Integer

    Private _apiLoginFlag As Integer = 0
    Private _apiUid As String
    Private _apiUidPwd As String
    Private _apiFirm As String
    Private _apiAccount As String
    Private _apiEkey As String
    Private _apiEkeyPwd As String
    Private _apiEnable As Boolean

    Private _commodity As List(Of SocketClient.Product)
    Private _commodityPrice As Double()
    Private _order As List(Of SocketClient.Order)

    Private _netSignal As Boolean = True

    Private _orderFITX As Integer
    Private _orderFIMTX As Integer
    Private _orderOption As Integer
    Private _orderOther As Integer
    Private _orderTurn As Integer
    Private _orderTurnStrike As Integer
    Private _orderTurnCallPut As Integer
    Private _orderODType As String = "IOC"
    Private _orderPower As Integer = 1
    Private _orderAutoSend As Integer = 0
    Private _orderMarket As String = "LMT"
    Private _orderSlip As Integer = 5

    Private _enableMaxBuyIn As Boolean = False
    Private _maxBuyIn As Integer = 0

    Dim sp As New System.Media.SoundPlayer
    Private _soundFlag As Boolean = settings.SoundEnable
    Private _smsFlag As Boolean = True
    Private _smsOnOff As Boolean = False
    Private _smsAccount As String
    Private _smsPassword As String
    Private _smsPhone As String


    Private _gmailOnOff As Boolean = False
    Private _gmailAccount As String
    Private _gmailPassword As String
    Private _gmailAddress As String

    Private _updateGrid As Integer = 0
    Private _futureOrder As Integer = 0
    Private _futureDeal As Integer = 0
    Private _optionOrder As Integer = 0
    Private _optionDeal As Integer = 0
    Private _ffutureOrder As Integer = 0
    Private _ffutureDeal As Integer = 0

    Private lstAccount As List(Of Account)

    Private lstOptionTickUnit As List(Of OptionTickUnit)

    Public soundSetInfo As SoundSetStruct
    ''' <summary>
    ''' Unlike image, this path is joined by plain concatenation with a backslash, so the startup
    ''' path must not already end in a separator.
    ''' </summary>
    Public soundSetFilePath As String = (Application.StartupPath & "\system\SoundSet.txt")
#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above, so no code may touch
    ''' those fields before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Network Send/Recv"
    ''' <summary>
    ''' Kept at form level so that an asynchronous network call started in one method can be
    ''' completed from another.
    ''' </summary>
    Private iar As IAsyncResult

#End Region
End Class
