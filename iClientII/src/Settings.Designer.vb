<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")> _
Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings), Settings)

    Public Shared ReadOnly Property [Default]() As Settings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property SoundFilePath() As String
        Get
            Return CType(Me("SoundFilePath"), String)
        End Get
        Set(ByVal value As String)
            Me("SoundFilePath") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property SoundSet() As Short
        Get
            Return CType(Me("SoundSet"), Short)
        End Get
        Set(ByVal value As Short)
            Me("SoundSet") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property SoundEnable() As Boolean
        Get
            Return CType(Me("SoundEnable"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SoundEnable") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2013-01-21")> _
    Public Property RecordDate() As Date
        Get
            Return CType(Me("RecordDate"), Date)
        End Get
        Set(ByVal value As Date)
            Me("RecordDate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property RecordBuyIn() As Integer
        Get
            Return CType(Me("RecordBuyIn"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("RecordBuyIn") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property AutoLogin() As Boolean
        Get
            Return CType(Me("AutoLogin"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AutoLogin") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property LoginRetrySec() As Integer
        Get
            Return CType(Me("LoginRetrySec"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("LoginRetrySec") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ApiAutoLogin() As Boolean
        Get
            Return CType(Me("ApiAutoLogin"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ApiAutoLogin") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ApiAutoRetryLogin() As Boolean
        Get
            Return CType(Me("ApiAutoRetryLogin"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ApiAutoRetryLogin") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ApiLoginRetrySec() As Integer
        Get
            Return CType(Me("ApiLoginRetrySec"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ApiLoginRetrySec") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ShowTipMsg() As Boolean
        Get
            Return CType(Me("ShowTipMsg"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("ShowTipMsg") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property TipMsgSec() As Integer
        Get
            Return CType(Me("TipMsgSec"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TipMsgSec") = value
        End Set
    End Property
End Class
