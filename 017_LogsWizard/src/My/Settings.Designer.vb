Namespace My

    ' The address of the EzSupport web service; the program's .config may set others.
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
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/Support.asmx")>
        Public ReadOnly Property LogsWizard_WebServices_EzSupport_Support() As String
            Get
                Return CType(Me("LogsWizard_WebServices_EzSupport_Support"), String)
            End Get
        End Property
    End Class
End Namespace
