' Shares license-related values and the application's startup folder path across the program.
Imports Licensing.Licensing

Module GlobalModule
    Public Const LicenseInformation As String = "LicenseInfo"
    Public PrioityCode As String, Coupon As String
    Private _LicenseSystem As LicenseSystem

    ReadOnly Property AppPath() As String
        Get
            ' The trailing separator lets callers append a file name directly.
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property
End Module
