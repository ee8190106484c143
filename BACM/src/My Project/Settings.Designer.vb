Namespace My

    <Global.System.Configuration.SettingsProvider(GetType(Global.System.Configuration.LocalFileSettingsProvider))> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property 语言() As Integer
            Get
                Return CType(Me("语言"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("语言") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("BACM2420")> _
        Public Property 型号() As String
            Get
                Return CType(Me("型号"), String)
            End Get
            Set(ByVal value As String)
                Me("型号") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property 端口() As String
            Get
                Return CType(Me("端口"), String)
            End Get
            Set(ByVal value As String)
                Me("端口") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property 模块地址() As Integer
            Get
                Return CType(Me("模块地址"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("模块地址") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.BACM.My.MySettings
            Get
                Return Global.BACM.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
