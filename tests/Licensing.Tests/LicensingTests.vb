Imports System.IO
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinEditors
Imports Lic = Licensing.Licensing
Imports SOLROTIA.DataType
Imports Xunit

' Runs 016's licence jobs as the programs join them: IndentifyLicenseSchem first, as 008 and 017
' do. The licence library (SKCLNET), the licence server and the EzBackupUsers service are the
' stand-ins of stubs/; the servers run with their default data folder and port.
Public Class LicensingTests

    Private Const Data As String = "/tmp/suite-servers"

    Shared Sub New()
        Dim script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Servers/start.sh"))
        Using p As Process = Process.Start(New ProcessStartInfo("sh", """" & script & """") With {.UseShellExecute = False})
            p.WaitForExit(120000)
        End Using
    End Sub

    Private Shared Function StartLicensing() As Lic.LicenseSystem
        Return Global.Licensing.LincenseInfo.IndentifyLicenseSchem(Enums.ProductsType.EzMigration, DupliDisk5.Duplication_ProductsLine.None)
    End Function

    ' Runs LicenceHost.exe (a program's start of the licence system) from a folder of its own, which
    ' is AppPath and holds the licence file of EzMigration and, when given, an OEM list; returns the
    ' state it reports: IsActivated|IsDemo|IsDemoExpired|DemoDaysLeft|OEM|OemName|Build|URL|FTP.
    Private Shared Function LicenceState(oemList As List(Of DataTypes.OemAccount)) As String()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "lic-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        File.WriteAllText(Path.Combine(dir, "license_IM.dll"), "")
        If oemList IsNot Nothing Then
            File.WriteAllText(Path.Combine(dir, "acme.lic"), "")
            Using s As New FileStream(Path.Combine(dir, "AllowedFeaturs.dat"), FileMode.Create)
                Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, oemList)
            End Using
        End If
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(dir, "LicenceHost.exe") & """ EzMigration") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables.Remove("DISPLAY")
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Directory.Delete(dir, True)
            Return output.Trim().Split("|"c)
        End Using
    End Function

    <Fact>
    Public Sub LicenceOfAProgram_IsAnUnactivatedTrial()
        Assert.Equal(New String() {"False", "True", "False", "30", "False", "", "", "", "False"}, LicenceState(Nothing))
    End Sub

    <Fact>
    Public Sub OemList_SetsBuildUrlAndFeatures()
        Dim build As New DataTypes.OemSubAccount With {.LicenseFile = "acme.lic", .Password = "p", .Build = "B7",
            .LicensePurchaeUrl = "http://127.0.0.1/buy", .Features = New List(Of DataTypes.Feature) From {New DataTypes.Feature With {.Name = "Allow FTP Support", .status = True}},
            .Menus = New List(Of DataTypes.Menu), .Popups = New List(Of DataTypes.Popup)}
        Dim account As New DataTypes.OemAccount With {.Name = "Acme",
            .License_Type = New List(Of DataTypes.License_Type) From {New DataTypes.License_Type With {.BuildType = New List(Of DataTypes.OemSubAccount) From {build}}}}

        Assert.Equal(New String() {"False", "True", "False", "30", "True", "Acme", "B7", "http://127.0.0.1/buy", "True"}, LicenceState(New List(Of DataTypes.OemAccount) From {account}))
    End Sub

    <Fact>
    Public Sub PurchaseForm_OffersItsChoicesAndCancels()
        StartLicensing()
        Dim offered As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is Global.Licensing.frmPurchaseLicense Then
                        closer.Stop()
                        For Each item As Infragistics.Win.ValueListItem In DirectCast(f.Controls("osLicenseWizard"), UltraOptionSet).Items
                            offered.Add(CStr(item.DataValue))
                        Next
                        DirectCast(f.Controls("LicenseWizardCancel"), Button).PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        closer.Start()

        Assert.False(Global.Licensing.frmPurchaseLicense.DisplayPurchaseLicenseForm())
        ' Offline (no route to the connectivity check's host), manual activation is offered.
        Assert.Equal(New String() {"PurchaseLicense", "EnterLicense", "Manual Activation"}, offered.ToArray())
    End Sub

    <Fact>
    Public Sub RegistrationForm_RefusesEmptyNameAndSendsRegistration()
        Dim userID As String = "lic-test-" & Guid.NewGuid().ToString("N")
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzMigration\EzRegistration")
            key.SetValue("UserID", userID)
        End Using
        StartLicensing()
        Dim form As New Global.Licensing.frmLicenseRegistration(470021, "pw")
        form.Show()
        form.Controls("txtLastName").Text = "Tester"
        form.Controls("txtAddress1").Text = "1 Main St"
        form.Controls("txtCity").Text = "Austin"
        form.Controls("txtEmailAddress").Text = "ada@example.com"

        Assert.False(form.ValidateChildren())
        form.Controls("txtFirstName").Text = "Ada"
        Assert.True(form.ValidateChildren())
        DirectCast(form.Controls("UBEdit"), Button).PerformClick()

        Dim user As String = File.ReadAllText(Path.Combine(Data, "users", userID & ".xml"))
        Assert.Contains("<firstName>Ada</firstName>", user)
        Assert.Contains("UpdateUserConactInfo", user)
        Assert.Contains(Directory.GetFiles(Path.Combine(Data, "received"), "*-XmlLicenseService-Register.xml"), Function(f) File.ReadAllText(f).Contains("470021"))
    End Sub

    ' Online activation goes to the licence vendor's library (SKCA32 stand-in), which cannot reach
    ' its server: the copy stays not activated. Message boxes shown meanwhile are closed here.
    <Fact>
    Public Sub OnlineActivation_IsRefusedAndStaysNotActivated()
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "MessageBoxForm" Then f.Close()
                Next
            End Sub
        closer.Start()
        Dim licence As Lic.LicenseSystem = StartLicensing()
        Assert.Equal(Lic.LicensingScheme.SoftwareKey, licence.Scheme)
        Assert.Equal(Lic.ActivationStatus.CannotReachSever, licence.ShowActivationDialog(Nothing))
        closer.Stop()
        Assert.False(licence.IsActivated)
    End Sub

End Class
