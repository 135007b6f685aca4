Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property bShowRenew() As Boolean
            Get
                Return CType(Me("bShowRenew"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("bShowRenew") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Aerscreen_Easy.My.MySettings
            Get
                Return Global.Aerscreen_Easy.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
