Namespace My

    ''' <summary>
    ''' The user-scoped settings that Init, LoginForm1 and Options read and write. With
    ''' SaveMySettingsOnExit set, they are saved when My.Application shuts down.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                ' Mono saves a setting that was never set as empty, so each is set to itself first.
                For Each setting As Global.System.Configuration.SettingsProperty In My.Settings.Properties
                    My.Settings(setting.Name) = My.Settings(setting.Name)
                Next
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                    addedHandler = True
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LAN_Test() As Boolean
            Get
                Return CType(Me("LAN_Test"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LAN_Test") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LAN_BOOT_RESET() As Boolean
            Get
                Return CType(Me("LAN_BOOT_RESET"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LAN_BOOT_RESET") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("INIT")> _
        Public Property System_auth() As String
            Get
                Return CType(Me("System_auth"), String)
            End Get
            Set(ByVal value As String)
                Me("System_auth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")> _
        Public Property ID_Select() As String
            Get
                Return CType(Me("ID_Select"), String)
            End Get
            Set(ByVal value As String)
                Me("ID_Select") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property password() As String
            Get
                Return CType(Me("password"), String)
            End Get
            Set(ByVal value As String)
                Me("password") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.IXLEVAN.My.MySettings
            Get
                Return Global.IXLEVAN.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
