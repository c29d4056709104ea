' My.Settings of the Licensing library: the URLs of the two web services its proxies call. A
' program's .config can point them elsewhere; the defaults are this machine's service stand-ins.
Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzBackupUsers.asmx")> _
        Public ReadOnly Property Licensing_Web_Services_EzBackupUsers() As String
            Get
                Return CType(Me("Licensing_Web_Services_EzBackupUsers"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/LogSupport.asmx")> _
        Public ReadOnly Property Licensing_WebServices_LogSupports_LogSupport() As String
            Get
                Return CType(Me("Licensing_WebServices_LogSupports_LogSupport"), String)
            End Get
        End Property
    End Class
End Namespace
