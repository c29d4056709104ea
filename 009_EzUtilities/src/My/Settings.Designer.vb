' My.Settings of the utilities library: the URL of the coupon web service its CouponsManager proxy
' calls (the proxy came from 008 with its setting name). A program's .config can point it elsewhere;
' the default is this machine's service stand-in.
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
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/CouponsManager.asmx")> _
        Public ReadOnly Property EzMigration_WebServices_CouponsManager_CouponsManager() As String
            Get
                Return CType(Me("EzMigration_WebServices_CouponsManager_CouponsManager"), String)
            End Get
        End Property
    End Class
End Namespace
