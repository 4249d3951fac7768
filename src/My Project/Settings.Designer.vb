Namespace My

    ''' <summary>
    ''' User settings: the chosen serial port and whether the licence agreement was accepted.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property meinport() As String
            Get
                Return CType(Me("meinport"), String)
            End Get
            Set(value As String)
                Me("meinport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property lizenz() As Boolean
            Get
                Return CType(Me("lizenz"), Boolean)
            End Get
            Set(value As Boolean)
                Me("lizenz") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.SelneVel.My.MySettings
            Get
                Return Global.SelneVel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
