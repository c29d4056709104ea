Namespace My

    ' The addresses of the EzUpdate and EzBackupUpdates web services; the program's .config may set others.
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
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzUpdate.asmx")>
        Public ReadOnly Property SOLROTIA_Updates_Upgardes_WebServices_EzUpdates_EzUpdate() As String
            Get
                Return CType(Me("SOLROTIA_Updates_Upgardes_WebServices_EzUpdates_EzUpdate"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/EzBackupUpdates.asmx")>
        Public ReadOnly Property FTPFunctions_WebServices_EzBackupUpdates_EzBackupUpdates() As String
            Get
                Return CType(Me("FTPFunctions_WebServices_EzBackupUpdates_EzBackupUpdates"), String)
            End Get
        End Property
    End Class
End Namespace
