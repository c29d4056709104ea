' Pieces of 008's web references that no kept file holds: the proxies' *CompletedEventHandler
' delegates and the enums their operations take (each reference has its own, in its own namespace).
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WebServices.EzMessageQueue
    Public Delegate Sub GetProductMessagesForDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductMessagesForDateCompletedEventArgs)
End Namespace

Namespace WebServices.EzRegistration
    <XmlType([Namespace]:="http://tempuri.org/"), System.Serializable()> _
    Public Enum Products
        EzBackup
        EzBackupOEM
        EzBackup101
        EzMigration
        EzBackup50
    End Enum

    Public Delegate Sub RegisterCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
    Public Delegate Sub GetCustomersByDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomersByDateCompletedEventArgs)
End Namespace

Namespace WebServices.EzSurvey
    Public Delegate Sub EmailSurveyResultsCompletedEventHandler(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
End Namespace

Namespace WebServices.EzUpgrade
    <XmlType([Namespace]:="http://calrevel.com/webservices/EzUpgrade"), System.Serializable()> _
    Public Enum Products
        EzBackup
        EzBackupOEM
        EzBackup101
        EzMigration
        EzBackup50
    End Enum

    <XmlType([Namespace]:="http://calrevel.com/webservices/EzUpgrade"), System.Serializable()> _
    Public Enum LicenseScheme
        SoftwareKey
        SoftwarePassport
        SoftSearch
        Assign_by_CustomerID
    End Enum

    Public Delegate Sub IsLicenseEligibleCompletedEventHandler(ByVal sender As Object, ByVal e As IsLicenseEligibleCompletedEventArgs)
    Public Delegate Sub SetActivationDateCompletedEventHandler(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
    Public Delegate Sub SetNewActivationDateCompletedEventHandler(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
    Public Delegate Sub GetUpgradeURLCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpgradeURLCompletedEventArgs)
End Namespace
