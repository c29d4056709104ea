' Test host: starts the licence system for the product named on the command line as 008 and 017
' do (IndentifyLicenseSchem), from its own folder (AppPath), and prints the state it reports.
Module Program
    Sub Main(args As String())
        Dim product = CType([Enum].Parse(GetType(SOLROTIA.DataType.Enums.ProductsType), args(0)), SOLROTIA.DataType.Enums.ProductsType)
        Dim l = Licensing.LincenseInfo.IndentifyLicenseSchem(product, SOLROTIA.DataType.DupliDisk5.Duplication_ProductsLine.None)
        Console.WriteLine(String.Join("|", l.IsActivated, l.IsDemo, l.IsDemoExpired, l.DemoDaysLeft, l.OEM, l.OemName, l.Build, l.LicensePurchasingUrl, l.Features.AllowFTPSupport))
    End Sub
End Module
