Namespace My

    ' The addresses of the program's web services (the stand-in server on this machine); the
    ' program's .config may set others.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzMessageQueue.asmx")>
        Public ReadOnly Property EzMigration_WebServices_EzMessageQueue_EzMessageQueue() As String
            Get
                Return CType(Me("EzMigration_WebServices_EzMessageQueue_EzMessageQueue"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzRegistration.asmx")>
        Public ReadOnly Property EzMigration_WebServices_EzRegistration_EzRegistration() As String
            Get
                Return CType(Me("EzMigration_WebServices_EzRegistration_EzRegistration"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzSurvey.asmx")>
        Public ReadOnly Property EzMigration_WebServices_EzSurvey_EzSurvey() As String
            Get
                Return CType(Me("EzMigration_WebServices_EzSurvey_EzSurvey"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzUpgrade.asmx")>
        Public ReadOnly Property EzMigration_WebServices_EzUpgrade_EzUpgrade() As String
            Get
                Return CType(Me("EzMigration_WebServices_EzUpgrade_EzUpgrade"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/LogSupport.asmx")>
        Public ReadOnly Property EzMigration_WebServices_LogSupport_LogSupport() As String
            Get
                Return CType(Me("EzMigration_WebServices_LogSupport_LogSupport"), String)
            End Get
        End Property
    End Class
End Namespace
