' Pieces of the EzBackupUsers web reference that no kept file holds: the enums LicenseType and
' Products (as in 010's copy of the reference), the wire enums NotificationType and QueryType (members
' of 004's Enums mirror plus those the callers use), and the proxy's *CompletedEventHandler delegates.
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers

    <XmlType([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"), System.Serializable()> _
    Public Enum Products
        EzBackup
        EzBackupOEM
        EzBackup101
        EzMigration
        EzBackup50
    End Enum

    <XmlType([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"), System.Serializable()> _
    Public Enum LicenseType
        SoftwareKey
        SofftwarePassword
        softSearch
    End Enum

    <XmlType([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"), System.Serializable()> _
    Public Enum NotificationType
        NewUser
        Activation
        UpdateUserConactInfo
        RecoveryCDDownLoad
        RecoveryCDCreation
        UnInstall
        ExipredDemo
        ExistingUser
        UpdateRegNowUser
        UpdateMaintenanceDate
        MargeDataBase
        Uninstal_Application
        Registration_information
        Control_version
        Activate
    End Enum

    <XmlType([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"), System.Serializable()> _
    Public Enum QueryType
        MaintenenceDate
        GetPendingTotalMessages
        GetPenddingMessages
        AnyUpdateUpgardeAvalible
        GetUserID
        UserInformation
        IsRegistered
        IsActivated
        MaintenenceInfo
        QueryAlreadyRegisteredUser
        All0140
    End Enum
    Public Delegate Sub GetExceptionMessegeCompletedEventHandler(ByVal sender As Object, ByVal e As GetExceptionMessegeCompletedEventArgs)
    Public Delegate Sub GetPromotionCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetPromotionCouponCompletedEventArgs)
    Public Delegate Sub GetStatisticRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatisticRecordCompletedEventArgs)
    Public Delegate Sub GetUninatalltCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetUninatalltCouponCompletedEventArgs)
    Public Delegate Sub LoadCouponsValueCompletedEventHandler(ByVal sender As Object, ByVal e As LoadCouponsValueCompletedEventArgs)
    Public Delegate Sub LogExceptionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub NewDownLoadRegisterationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub NotificationCompletedEventHandler(ByVal sender As Object, ByVal e As NotificationCompletedEventArgs)
    Public Delegate Sub Notification_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub QueryCouponCompletedEventHandler(ByVal sender As Object, ByVal e As QueryCouponCompletedEventArgs)
    Public Delegate Sub QueryCoupon_ACompletedEventHandler(ByVal sender As Object, ByVal e As QueryCoupon_ACompletedEventArgs)
    Public Delegate Sub QueryInfoCompletedEventHandler(ByVal sender As Object, ByVal e As QueryInfoCompletedEventArgs)
    Public Delegate Sub Query_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub RecoveryCdCreation_testCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub RecoveryCdDownLoad_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub RegisterCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub RegistertionCompletedEventHandler(ByVal sender As Object, ByVal e As RegistertionCompletedEventArgs)
    Public Delegate Sub SendAttachmentEmailToBrireliaCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SendEmailNotificationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SendGrantedFeatureEmailToUserCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SendNotifyEmailToBrireliaCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SendRequesFeatureEmailToSOLROTIACompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SendRequesFeatureEmailToSOLROTIA_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub SetActivationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UnInstallCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UnInstallRegistrationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UnInstallRegistration_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateFiledCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateInsertUserInfoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub VersionNotification_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

End Namespace
