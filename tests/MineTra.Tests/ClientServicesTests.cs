using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using MineTra.SOLOServer.Components.ClientServices;
using Xunit;

// Runs 011's wrappers against the licence server stand-in (stubs/Servers, started with its
// default data folder and port, which the wrappers' URL settings name); it refuses every licence.
public class ClientServicesTests
{
    const string Data = "/tmp/suite-servers";

    static ClientServicesTests()
    {
        string script = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Servers/start.sh"));
        using (Process p = Process.Start(new ProcessStartInfo("sh", "\"" + script + "\"") { UseShellExecute = false }))
        {
            p.WaitForExit(120000);
        }
    }

    static bool Received(string operation, string text)
    {
        return Directory.GetFiles(Path.Combine(Data, "received"), "*-" + operation + ".xml").Any(f => File.ReadAllText(f).Contains(text));
    }

    [Fact]
    public void InfoCheck_SendsLicenceToServerAndReadsItsRefusal()
    {
        LicenseInfoCheck check = new LicenseInfoCheck(470011, "pw", 0);

        Assert.Equal(300, check.ResultCode);
        Assert.Equal(DateTime.MinValue, check.DownloadExpiration);
        Assert.True(Received("XmlLicenseService-InfoCheck", "470011"));
    }

    [Fact]
    public void ActivateLicense_IsRefusedWithoutRegistrationCodes()
    {
        ActivateLicense activation = new ActivateLicense(470012, "pw", 0, 11, 22, 0, false);

        Assert.Equal(300, activation.ResultCode);
        Assert.Equal(0, activation.RegCode1);
        Assert.Equal(0, activation.RegCode2);
        Assert.True(Received("ActivationServer-ActivateLicense", "470012"));
    }
}
