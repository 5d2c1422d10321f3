Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default]() As MySettings = CType(Synchronized(New MySettings()), MySettings)

        'The activation server's address; ParserInstaller.exe.config may set another.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8781/")>
        Public ReadOnly Property ServerUrl() As String
            Get
                Return CType(Me("ServerUrl"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ParserInstaller.My.MySettings
            Get
                Return Global.ParserInstaller.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
