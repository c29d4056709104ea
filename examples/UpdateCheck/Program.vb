' Example: does the EzBackup program's part in 007's update check (that program is not in the repo).
' Usage: UpdateCheck <install folder> [installed version, default 5.0.0.0]
Imports Microsoft.Win32
Imports SOLROTIA.DataType

Module Program
    Sub Main(args As String())
        ' What setup leaves: the install folder under the product's key.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzBackup 5.0")
            key.SetValue("InstallDir", IO.Path.GetFullPath(args(0)).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar)
        End Using
        GlobalModeul.LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(Enums.ProductsType.EzBackup, DupliDisk5.Duplication_ProductsLine.None)
        SOLROTIA.Updates_Upgardes.FTPSupport.GetLatestUpdate("EzBackup", If(args.Length > 1, args(1), "5.0.0.0"))
    End Sub
End Module
