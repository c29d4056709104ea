' The host's part of EzBackup for the EzBackup-Swap dock manager (003): it reads the disks and the
' configuration through 004, puts the saved rotations on the reminder calendar and opens the dock manager at
' the group named on the command line ("Properties", "Rotation Editor", "Security Guard", "Rotation Wizard",
' "Frimware Upgrade").
' With "--configure" it first saves a configuration: the first disk is the source, the dock's
' disk the backup (Image Backup).
Module Program
    <STAThread>
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim disks() As DiskDrive = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
        If args.Contains("--configure") Then
            Dim dock As DiskDrive = disks.Last(Function(d) d.IsDD4Device)
            Dim cfg As New ConfigurationSetting.EzConfiguration With {.SourceDrive = disks(0), .BackupDrive = dock,
                .SourceDriveSymbolicName = disks(0).SymbolicName, .BackupDriveSymbolicName = dock.SymbolicName,
                .BackupMode = GlobalModeul.BackupModes.ImageBackup, .IsValidConfiguration = True}
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzBackup 5.0\").Close()
            ConfigurationSetting.Save(cfg, New ConfigurationSetting.CurrentConfigurationInfo, True)
            GlobalFunctions.SaveConfigurationPath(disks(0).FirstDriveLetter & GlobalModeul.ConfigurationFile)
        End If
        Dim config As New ConfigurationSetting.CurrentConfigurationInfo
        ConfigurationSetting.Load(config)
        Dim swap As New RalreVia.EzBackupSwap()
        swap.InitializeRotationList()
        swap.LoadSwapPanel(config, If(args.FirstOrDefault(Function(a) Not a.StartsWith("--")), "Properties"))
        If swap.Visible Then Application.Run(swap)
    End Sub
End Module
