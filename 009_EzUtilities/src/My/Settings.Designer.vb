' My.Settings of the utilities library: the URL of the coupon web service its CouponsManager proxy
' calls (the proxy came from 008 with its setting name), and the folders the tools work in, whose
' defaults are the ones the code held. A program's .config can point them elsewhere; the URL's
' default is this machine's service stand-in.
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

        ''' <summary>Where Journaling finds the snapshot folders.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("G:\Journaling")> _
        Public ReadOnly Property JournalingFolder() As String
            Get
                Return CType(Me("JournalingFolder"), String)
            End Get
        End Property

        ''' <summary>The release engineer's updates tree (Updates_Manager); ends with a separator.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("E:\WebServices\EzBackupUpdates\")> _
        Public ReadOnly Property UpdatesRoot() As String
            Get
                Return CType(Me("UpdatesRoot"), String)
            End Get
        End Property

        ''' <summary>The setup folder whose Oem lists OemManger and NewAccount read; ends with a separator.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("C:\Projects\Applications\EzBackup 5.0\Setup\")> _
        Public ReadOnly Property OemSetupFolder() As String
            Get
                Return CType(Me("OemSetupFolder"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
