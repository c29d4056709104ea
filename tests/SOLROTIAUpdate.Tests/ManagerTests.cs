using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using SOLROTIA.Update;
using Xunit;

// Runs 006's Manager against the stand-in servers (stubs/Servers, default data folder and port):
// the update service answers from the FTP root, where each test puts its own product's versions.
public class ManagerTests : IDisposable
{
    const string Ftp = "/tmp/suite-servers/ftp";
    readonly string Product = "EzMigrationTest" + Guid.NewGuid().ToString("N").Substring(0, 8);
    readonly string InstallDir = Path.Combine(Path.GetTempPath(), "u006-" + Guid.NewGuid().ToString("N"));

    static ManagerTests()
    {
        string script = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Servers/start.sh"));
        using (Process p = Process.Start(new ProcessStartInfo("sh", "\"" + script + "\"") { UseShellExecute = false }))
        {
            p.WaitForExit(120000);
        }
    }

    public ManagerTests()
    {
        // An installed program: its folder is the working directory, InstallHelper beside it.
        Directory.CreateDirectory(Path.Combine(InstallDir, "tmp"));
        Environment.SetEnvironmentVariable("TEMP", Path.Combine(InstallDir, "tmp"));
        foreach (string f in new[] { "SOLROTIA.InstallHelper.exe", "SOLROTIA.Update.dll", "FTPClient.dll" })
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(InstallDir, f));
        Environment.CurrentDirectory = InstallDir;
        File.WriteAllText("EzMigration.exe", "old program");
        File.WriteAllText("Readme.txt", "old help");
        File.WriteAllText("CurrentVersionInformation.xml",
            "<VersionInformation xmlns=\"http://updates.example/webservices/EzUpdate\"><Product Name=\"" + Product + "\" LatestVersion=\"1.0.0.0\">" +
            "<Versions><Version Number=\"1.0.0.0\"><Components><Component Name=\"Program\" Version=\"1.0.0.0\" />" +
            "<Component Name=\"Help\" Version=\"1.0.0.0\" /><Component Name=\"Drivers\" Version=\"1.0.0.0\" /></Components></Version></Versions></Product></VersionInformation>");
    }

    public void Dispose()
    {
        Environment.CurrentDirectory = Path.GetTempPath();
        Directory.Delete(InstallDir, true);
        if (Directory.Exists(Path.Combine(Ftp, Product))) Directory.Delete(Path.Combine(Ftp, Product), true);
    }

    string Offer(string version, string component, string file, string text)
    {
        string dir = Path.Combine(Ftp, Product, version, component);
        Directory.CreateDirectory(dir);
        File.WriteAllText(Path.Combine(dir, file), text);
        return Path.Combine(dir, file);
    }

    static void WaitFor(Func<bool> done)
    {
        for (int i = 0; i < 300 && !done(); i++) Thread.Sleep(100);
    }

    [Fact]
    public void NewerVersion_IsDownloadedAndInstalledThroughInstallHelper()
    {
        Offer("1.1.0.0", "Program", "EzMigration.exe", "new program");
        Offer("1.1.0.0", "Help", "Readme.txt", "new help");
        File.WriteAllText("restart.sh", "#!/bin/sh\necho restarted > restarted.txt\n");
        Process.Start(new ProcessStartInfo("chmod", "+x restart.sh") { UseShellExecute = false }).WaitForExit();
        Manager manager = new Manager();

        Assert.True(manager.IsUpdateAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
        Assert.Equal("1.1.0.0", manager.UpdatesRequired.Product[0].Versions[0].Number);
        Assert.Equal(new[] { "Help", "Program" }, manager.UpdatesRequired.Product[0].Versions[0].Components.Select(c => c.Name));
        Assert.Equal(ErrorCode.SUCCESS, manager.DownloadUpdate());
        Assert.Equal("new help", File.ReadAllText("Readme.txt"));
        Assert.True(manager.InstallerRequired());

        // The running program the update closes, then starts again.
        Process app = Process.Start(new ProcessStartInfo("sleep", "60") { UseShellExecute = false });
        manager.BeforeUpdate_ExitProcess = app.Id;
        manager.AfterUpdate_LaunchApp = Path.Combine(InstallDir, "restart.sh");
        manager.RunUpdateAsSeparateProcess = true;
        Assert.Equal(ErrorCode.SUCCESS, manager.RunUpdate());
        WaitFor(() => File.Exists("restarted.txt"));

        Assert.True(app.HasExited);
        Assert.Equal("new program", File.ReadAllText("EzMigration.exe"));
        Assert.True(File.Exists("restarted.txt"));
        string info = File.ReadAllText("CurrentVersionInformation.xml");
        Assert.Contains("Number=\"1.1.0.0\"", info);
        Assert.Contains("Name=\"Drivers\" Version=\"1.0.0.0\"", info);
        Assert.False(new Manager().IsUpdateAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
    }

    [Fact]
    public void InstallHelper_FileThatCannotBeCopied_EndsInFailure()
    {
        // A downloaded driver whose folder this install lacks: its copy fails and it stays downloaded.
        string downloads = Path.Combine(InstallDir, "data", "SOLROTIA", "Updates", "Downloads");
        Directory.CreateDirectory(downloads);
        File.WriteAllText(Path.Combine(downloads, "EzDrv.sys"), "new driver");
        File.WriteAllText("Update.xml", "<VersionInformation xmlns=\"http://updates.example/webservices/EzUpdate\"><Product Name=\"" + Product + "\"><Versions><Version Number=\"1.1.0.0\"><Components>" +
            "<Component Name=\"Drivers\" Version=\"1.1.0.0\" InstallerRequired=\"true\"><Files><File Name=\"EzDrv.sys\" RelativeInstallPath=\"Drivers\\\" /></Files></Component></Components></Version></Versions></Product></VersionInformation>");
        // As Installer.StartInstallHelper starts it, with no program to close or restart.
        ProcessStartInfo info = new ProcessStartInfo("mono", "SOLROTIA.InstallHelper.exe True \"Update.xml\" 0 \"\"") { UseShellExecute = false };
        info.EnvironmentVariables["XDG_DATA_HOME"] = Path.Combine(InstallDir, "data");
        info.EnvironmentVariables["MONO_IOMAP"] = "all";
        using (Process helper = Process.Start(info))
        {
            Assert.True(helper.WaitForExit(60000));
            Assert.Equal((int)ErrorCode.FAILURE, helper.ExitCode);
        }
        Assert.True(File.Exists(Path.Combine(downloads, "EzDrv.sys")));
    }

    [Fact]
    public void SameVersion_MeansNoUpdate()
    {
        Offer("1.0.0.0", "Program", "EzMigration.exe", "same program");
        Offer("2.0.0.0", "Program", "EzMigration.exe", "next major version");

        Assert.False(new Manager().IsUpdateAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
        Assert.True(new Manager().IsUpgradeAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
    }

    [Fact]
    public void DownloadRefusedByServer_FailsAndInstallsNothing()
    {
        Offer("1.0.1.0", "Help", "Readme.txt", "new help");
        string gone = Offer("1.0.1.0", "Help", "Manual.txt", "removed before the download");
        Manager manager = new Manager();
        Assert.True(manager.IsUpdateAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
        File.Delete(gone);

        Assert.Equal(ErrorCode.FAILURE, manager.DownloadUpdate());
        Assert.Equal("Error retrieving file: Downloaded file is missing", manager.Status);
        Assert.DoesNotContain("1.0.1.0", File.ReadAllText("CurrentVersionInformation.xml"));
    }

    [Fact]
    public void FilesOtherProgramsMakeInTempMeanwhile_AreLeftAloneAndTheUpdateIsDownloaded()
    {
        Offer("1.0.1.0", "Help", "Readme.txt", "new help");
        Manager manager = new Manager();
        Assert.True(manager.IsUpdateAvailable(Path.Combine(InstallDir, "CurrentVersionInformation.xml")));
        // Another program keeps making files in %TEMP% while the update downloads: none of them takes the download's place.
        string temp = Environment.GetEnvironmentVariable("TEMP");
        bool done = false;
        Thread other = new Thread(() => { for (int i = 0; !done; i++) { File.WriteAllText(Path.Combine(temp, i + ".tmp"), "other program"); Thread.Yield(); } });
        other.Start();

        ErrorCode result = manager.DownloadUpdate();
        done = true;
        other.Join();

        Assert.Equal(ErrorCode.SUCCESS, result);
        Assert.Equal("new help", File.ReadAllText("Readme.txt"));
        Assert.All(Directory.GetFiles(temp), f => Assert.Equal("other program", File.ReadAllText(f)));
    }
}
