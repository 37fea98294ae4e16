Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("quamefen.com")>
        Public ReadOnly Property HostSmtp() As String
            Get
                Return CType(Me("HostSmtp"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://quamefen.com/pas/010665-002004-087626-000625-1007.PAS")>
        Public ReadOnly Property EndereçoNovidades() As String
            Get
                Return CType(Me("EndereçoNovidades"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Central_de_suporte.My.MySettings
            Get
                Return Global.Central_de_suporte.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
