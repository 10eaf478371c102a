Namespace My

    ' The connection setting, as the other parts keep it: ChangeConnectionString replaces it in memory.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=escolar;User ID=escolar;Password=escolar")>
        Public ReadOnly Property conexion() As String
            Get
                Return CType(Me("conexion"), String)
            End Get
        End Property

        Public WriteOnly Property ChangeConnectionString() As String
            Set
                MySettings.Default("conexion") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Administracion_DLLS.My.MySettings
            Get
                Return Global.Administracion_DLLS.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
