using System;
using System.IO;
using System.Text;
using Microsoft.Win32;
using SOLROTIA.SystemStateBackup;
using Xunit;

// All tests share one process-wide registry and environment, so they stay in this one class (run in turn).
public class SystemStateBackupTests
{
    static readonly string Root = Path.Combine(Path.GetTempPath(), "ssb-tests-" + Guid.NewGuid().ToString("N"));

    static SystemStateBackupTests()
    {
        // A registry of the tests' own (Regback/Regrest inherit it), describing the running OS.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Root, "registry"));
        Set(@"Software\Microsoft\Windows NT\CurrentVersion", "ProductName", "Test OS");
        Set(@"Software\Microsoft\Windows NT\CurrentVersion", "CSDVersion", "SP1");
    }

    // Mono writes registry changes to its files some seconds later; the jobs' tools read the files now.
    static void Set(string key, string name, object value)
    {
        using (var k = Registry.LocalMachine.CreateSubKey(key)) { k.SetValue(name, value); k.Flush(); }
    }

    static string NewDir(string name) { return Directory.CreateDirectory(Path.Combine(Root, name)).FullName; }

    [Fact]
    public void BackupSystemStateSavesHivesComDatabaseAndOsVersion()
    {
        string dir = NewDir("state");
        var backup = new SystemStateBackup();
        backup.BackupSystemState(dir);

        Assert.Equal(100, backup.Progress);
        foreach (string hive in new[] { "software", "sam", "system" })
            Assert.True(File.Exists(Path.Combine(dir, "Registry Backup", hive + ".bku")), hive);
        Assert.True(File.Exists(Path.Combine(dir, "COM+ Database", "backup.dat")));
        Assert.Equal(new[] { "Test OS", "SP1" }, File.ReadAllLines(Path.Combine(dir, "OSVersion.txt")));
        Assert.False(File.Exists(Path.Combine(dir, "Regback.exe")));
    }

    [Fact]
    public void BackupBootFilesCopiesTheFilesOfAWindowsTree()
    {
        // The drive folder is named "C:" so the protected-file paths hold the "C:\" the list keeps.
        string drive = NewDir(@"tree/C:"), sys32 = Path.Combine(drive, "WINDOWS", "system32");
        string catalog = Directory.CreateDirectory(Path.Combine(sys32, "CatRoot", "{F750E6C3-38EE-11D1-85E5-00C04FC295EE}")).FullName;
        foreach (string f in new[] { Path.Combine(drive, "ntldr"), Path.Combine(drive, "boot.ini"), Path.Combine(drive, "ntdetect.com"),
                                     Path.Combine(catalog, "nt5.cat"), Path.Combine(sys32, "perfc009.dat"), Path.Combine(sys32, "hal.dll"), Path.Combine(sys32, "ntoskrnl.exe") })
            File.WriteAllText(f, Path.GetFileName(f));
        // Names as the parser reads them: UTF-16 strings ending in a zero; the last and the first sorted one drop out.
        File.WriteAllBytes(Path.Combine(sys32, "sfcfiles.dll"), Encoding.Unicode.GetBytes(string.Join("\0",
            "head", @"%systemroot%\system32\a.sys", @"%systemroot%\system32\hal.dll", @"%systemroot%\system32\ntoskrnl.exe", "tail")));
        Environment.SetEnvironmentVariable("SystemDrive", drive);
        Environment.SetEnvironmentVariable("WINDIR", drive + @"\WINDOWS");
        string dir = NewDir("boot");

        var backup = new SystemStateBackup();
        Assert.Equal(0, backup.BackupBootFiles(dir));

        Assert.Equal(2, backup.FileCount);
        Assert.Equal(backup.FileCount, backup.FilesProcessed);
        foreach (string f in new[] { @"Root Files\ntldr", @"Root Files\boot.ini", @"Root Files\ntdetect.com", @"SFP Service Catalog\nt5.cat", @"Performance Counter Files\perfc009.dat" })
            Assert.True(File.Exists(Path.Combine(dir, f.Replace('\\', '/'))), f);
        string saved = Path.Combine(dir, "System Protected Files") + sys32;
        Assert.Equal("hal.dll", File.ReadAllText(Path.Combine(saved, "hal.dll")));
        Assert.Equal("ntoskrnl.exe", File.ReadAllText(Path.Combine(saved, "ntoskrnl.exe")));
    }

    [Fact]
    public void RestoreSystemStateBringsBackTheRegistryTree()
    {
        string dir = NewDir("restore"), target = Path.Combine(Root, "target");
        Set(@"Software\Kept", "Value", new[] { "a", "b" });
        new SystemStateBackup().BackupSystemState(dir);
        Set(@"Software\Kept", "Value", "changed");
        Set(@"Software\Added", "Value", 1);

        SystemStateRestore.RestoreSystemState(dir, target);

        Assert.Equal(100, new SystemStateRestore().Progress);
        Assert.Equal(new[] { "a", "b" }, Registry.GetValue(@"HKEY_LOCAL_MACHINE\Software\Kept", "Value", null));
        Assert.Null(Registry.LocalMachine.OpenSubKey(@"Software\Added"));
        Assert.Equal(File.ReadAllBytes(Path.Combine(dir, "Registry Backup", "software.bku")), File.ReadAllBytes(Path.Combine(target, "software")));
    }

    [Fact]
    public void RestoreRefusesABackupOfAnotherOsVersion()
    {
        string dir = NewDir("other-os");
        new SystemStateBackup().BackupSystemState(dir);
        File.WriteAllLines(Path.Combine(dir, "OSVersion.txt"), new[] { "Other OS", "SP1" });
        Set(@"Software\Later", "Value", 1);

        SystemStateRestore.RestoreSystemState(dir, Path.Combine(Root, "other-target"));

        Assert.Equal(5, new SystemStateRestore().Progress);
        Assert.NotNull(Registry.LocalMachine.OpenSubKey(@"Software\Later"));
    }
}
