Namespace My
    ''' <summary>The program's settings, read from app.config (applicationSettings).</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Connection string of the SQL Server that holds the company and master databases.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,14330;Initial Catalog=RALROZO;User ID=sa;Password=ralrozo")>
        Public ReadOnly Property Baglanti() As String
            Get
                Return CType(Me("Baglanti"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("RALROZO")>
        Public ReadOnly Property SirketName() As String
            Get
                Return CType(Me("SirketName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("OBREDEXMASTER")>
        Public ReadOnly Property MasterName() As String
            Get
                Return CType(Me("MasterName"), String)
            End Get
        End Property

        ''' <summary>The user the program runs as.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ADMIN")>
        Public ReadOnly Property KulKod() As String
            Get
                Return CType(Me("KulKod"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("RalroZo")>
        Public ReadOnly Property UygulamaAdi() As String
            Get
                Return CType(Me("UygulamaAdi"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.RalroZo.My.MySettings
            Get
                Return Global.RalroZo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
