Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SearchDir() As String
            Get
                Return CType(Me("SearchDir"), String)
            End Get
            Set(ByVal value As String)
                Me("SearchDir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property OutputDir() As String
            Get
                Return CType(Me("OutputDir"), String)
            End Get
            Set(ByVal value As String)
                Me("OutputDir") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.ZenExtractor.My.MySettings
            Get
                Return Global.ZenExtractor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
