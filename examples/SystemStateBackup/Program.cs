// Runs 005's three jobs, as its host program would:
//   backup <backup folder> <Windows tree>   system state, then the boot files of the tree (%SystemDrive%)
//   restore <backup folder> <target>        system state from the backup folder into the target
using System;
using SOLROTIA.SystemStateBackup;

static class Program
{
    static void Main(string[] args)
    {
        if (args[0] == "restore")
        {
            SystemStateRestore.RestoreSystemState(args[1], args[2]);
            Console.WriteLine("Restore progress: " + new SystemStateRestore().Progress);
            return;
        }
        Environment.SetEnvironmentVariable("SystemDrive", args[2].TrimEnd('/'));
        Environment.SetEnvironmentVariable("WINDIR", args[2].TrimEnd('/') + @"\WINDOWS");
        var backup = new SystemStateBackup();
        backup.BackupSystemState(args[1]);
        Console.WriteLine("System state progress: " + backup.Progress);
        backup.BackupBootFiles(args[1]);
        Console.WriteLine("Boot files: " + backup.FilesProcessed + " of " + backup.FileCount);
    }
}
