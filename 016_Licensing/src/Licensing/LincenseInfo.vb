Imports SOLROTIA.DataType

''' <summary>
''' Sets up the licence of the program that asks: picks the scheme and the licence product for the
''' program's product, creates the LicenseSystem and makes it the one the licence forms read.
''' </summary>
Public Class LincenseInfo

    Public Shared Function IndentifyLicenseSchem(ByVal Product As Enums.ProductsType, ByVal ProductLine As DupliDisk5.Duplication_ProductsLine) As Licensing.LicenseSystem
        ' SoftwareKey knows a licence file for these products; any other product uses the
        ' SoftwarePassport scheme, which needs no licence file.
        Dim Scheme As Licensing.LicensingScheme = Licensing.LicensingScheme.SoftwareKey
        Dim LicenseProduct As Enums.ProductsType = Product
        Select Case Product
            Case Enums.ProductsType.EzMigration, Enums.ProductsType.EzMigrationLicense
                LicenseProduct = Enums.ProductsType.EzMigrationLicense
            Case Enums.ProductsType.PartitionExpress, Enums.ProductsType.PartitionExpress_Pro
                LicenseProduct = Enums.ProductsType.PartitionExpress_Pro
            Case Enums.ProductsType.EzDuplicator, Enums.ProductsType.EzDuplicator_Pro
                LicenseProduct = Enums.ProductsType.EzDuplicator_Pro
            Case Enums.ProductsType.DupliDisk5, Enums.ProductsType.Dupliskin5
                LicenseProduct = Enums.ProductsType.Dupliskin5
            Case Enums.ProductsType.HexEditor
                LicenseProduct = Enums.ProductsType.HexEditor
            Case Enums.ProductsType.EzBackup, Enums.ProductsType.EzBackupOEM, Enums.ProductsType.EzBackup101, Enums.ProductsType.EzBackup50, Enums.ProductsType.EzBackup_Professional
                LicenseProduct = Enums.ProductsType.EzBackup_Professional
            Case Else
                Scheme = Licensing.LicensingScheme.SoftwarePassport
        End Select

        Dim License As New Licensing.LicenseSystem(Scheme, LicenseProduct)
        License.ProductType = Product
        License.HardwareType = ProductLine
        GlobalInfo.LicenseSystem = License
        Return License
    End Function

End Class
