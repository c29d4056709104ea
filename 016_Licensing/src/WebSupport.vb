Namespace Global.LogsWizard

    ''' <summary>
    ''' Talks to the EzBackupUsers service for the licence in use (GlobalInfo.LicenseSystem):
    ''' notifications, queries and registration updates, each carrying the user's ID, the user and
    ''' machine names, the licence code and scheme, and the product.
    ''' </summary>
    Public Class WebSupport

        Public Sub Notificton(ByVal Type As WebServices.EzBackupUsers.NotificationType, ByVal UserID As String)
            Dim Notify As New WebServices.EzBackupUsers.WebNotification
            Notify.Type = Type
            Notify.UserInfo = CurrentUserInfo()
            Notify.UserID = If(UserID = "", CurrentUserID(), UserID)
            Notify.Time = Now.ToString
            Notify.InfoDate = Now
            Dim Service As New WebServices.EzBackupUsers.EzBackupUsers
            Service.Notification(Notify)
        End Sub

        ''' <summary>
        ''' The service answers by replacing Result with its own WebQueryUserInfo.
        ''' </summary>
        Public Sub Query(ByVal Type As WebServices.EzBackupUsers.QueryType, ByRef Result As WebServices.EzBackupUsers.WebQueryUserInfo)
            Dim License As Global.Licensing.Licensing.LicenseSystem = Global.Licensing.GlobalInfo.LicenseSystem
            Result.Type = Type
            Result.UserID = CurrentUserID()
            Result.LicenseID = License.LicenseCode
            Result.Password = License.LicensePassword
            Dim Service As New WebServices.EzBackupUsers.EzBackupUsers
            Service.QueryInfo(Result)
        End Sub

        Public Sub UpdateUserInfo(ByVal UserInfo As SOLROTIA.DataType.DataTypes.RegistrationInfo)
            Dim Notify As New WebServices.EzBackupUsers.WebNotification
            Notify.Type = WebServices.EzBackupUsers.NotificationType.UpdateUserConactInfo
            Notify.UserInfo = CurrentUserInfo()
            With Notify.UserInfo
                .firstName = UserInfo.firstName
                .lastName = UserInfo.lastName
                .email = UserInfo.email
                .Company = UserInfo.Company
                .Address1 = UserInfo.Address1
                .Address2 = UserInfo.Address2
                .City = UserInfo.City
                .State = UserInfo.State
                .ZipCode = UserInfo.ZipCode
                .Country = UserInfo.Country
                .PhoneNumber = UserInfo.PhoneNumber
                .Product = UserInfo.Product
            End With
            Notify.UserID = CurrentUserID()
            Notify.Time = Now.ToString
            Notify.InfoDate = Now
            Dim Service As New WebServices.EzBackupUsers.EzBackupUsers
            Service.Notification(Notify)
        End Sub

        Private Shared Function CurrentUserID() As String
            Return SOLROTIA.DataType.GlobalFunctions.GetUserID(Global.Licensing.GlobalInfo.LicenseSystem.ProductType)
        End Function

        Private Shared Function CurrentUserInfo() As WebServices.EzBackupUsers.RegistrationInfo
            Dim License As Global.Licensing.Licensing.LicenseSystem = Global.Licensing.GlobalInfo.LicenseSystem
            Dim Info As New WebServices.EzBackupUsers.RegistrationInfo
            Info.Product = License.ProductType
            Info.LicenseSchem = License.Scheme
            Info.LicenseCode = License.LicenseCode
            Info.LicensePassword = License.LicensePassword
            Info.Edition = License.Build
            Info.Oem = License.OemName
            Info.UserName = Environment.UserName
            Info.MachineName = Environment.MachineName
            Info.OsVersion = Environment.OSVersion.ToString
            Return Info
        End Function

    End Class

End Namespace
