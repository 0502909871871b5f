Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The TableAdapters' connection string: the VelraVik database on this machine's SQL server,
    ''' with the service login that the database setup (045) creates.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1;Initial Catalog=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>")>
        Public ReadOnly Property VelraVikConnectionString() As String
            Get
                Return CType(Me("VelraVikConnectionString"), String)
            End Get
        End Property
    End Class
End Namespace
