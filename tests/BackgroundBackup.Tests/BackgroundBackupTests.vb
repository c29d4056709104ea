Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports BackgroundBackup
Imports Xunit
Imports DT = SOLROTIA.DataType.DataTypes

' The Background Backup service as 009's Utility menu starts it. All tests share the service's
' and the library's global state (schedules file, registry, tray), so they sit in one class.
Public Class BackgroundBackupTests
    Implements IDisposable

    Private ReadOnly SchedulesFile As String = GlobalModeul.AppPath & "EzBackupScheulesList.dat"
    Private ReadOnly PreviousConfiguration As String = GlobalFunctions.GetConfigurationPath()
    Private ReadOnly PreviousDirectory As String = Environment.CurrentDirectory

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(SchedulesFile)
        GlobalFunctions.SaveConfigurationPath(PreviousConfiguration)
        Environment.CurrentDirectory = PreviousDirectory
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", Nothing)
    End Sub

    Private Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "bb-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' A disk folder of the EzImage stand-in (EZIMAGE_DISKS, the working directory) whose one image
    ' has volume F: with the label; returns the folder "F:" that Mono reads "F:\" as.
    Private Shared Function NewVolumeF(label As String) As String
        Dim disks As String = NewFolder()
        File.WriteAllBytes(disks & "disk0.img", New Byte(1048575) {})
        File.WriteAllText(disks & "disk0.img.info", "letter1=F" & vbLf & "fs1=NTFS" & vbLf & "label1=" & label & vbLf)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Environment.CurrentDirectory = disks
        Return Directory.CreateDirectory(disks & "F:").FullName
    End Function

    ' A saved configuration whose source and backup drives are the two folders.
    Private Shared Sub Configure(src As String, target As String, mode As GlobalModeul.BackupModes)
        Dim source As New DiskDrive(0, src, "Physical") With {.SymbolicName = "\\?\bb-src"}
        Dim backup As New DiskDrive(1, target, "Physical") With {.SymbolicName = "\\?\bb-bak"}
        GlobalModeul.SystemDisks.Clear()
        GlobalModeul.SystemDisks.Add(source) : GlobalModeul.SystemDisks.Add(backup)
        Dim cfg As New ConfigurationSetting.EzConfiguration With {.SourceDrive = source, .BackupDrive = backup,
            .SourceDriveSymbolicName = source.SymbolicName, .BackupDriveSymbolicName = backup.SymbolicName,
            .BackupMode = mode, .IsValidConfiguration = True}
        Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzBackup 5.0\").Close()
        ConfigurationSetting.Save(cfg, New ConfigurationSetting.CurrentConfigurationInfo, True)
        GlobalFunctions.SaveConfigurationPath(src & GlobalModeul.ConfigurationFile)
    End Sub

    ' One daily schedule of the job list, due now, saved as the Scheduling Editor saves it.
    Private Function SaveDueSchedule(jobList As String) As DT.Schedule
        Dim s As New DT.Schedule With {.ID = Guid.NewGuid().ToString(), .Valid = True, .IsEnabled = True,
            .Type = "New/Modified Files", .Frequency = "Daily", .NextRun = Now, .Status = "Ready", .JobList = jobList}
        Using fs As New FileStream(SchedulesFile, FileMode.Create)
            Call New BinaryFormatter().Serialize(fs, New List(Of DT.Schedule) From {s})
        End Using
        Return s
    End Function

    Private Function SavedSchedule() As DT.Schedule
        Using fs As New FileStream(SchedulesFile, FileMode.Open)
            Return CType(New BinaryFormatter().Deserialize(fs), List(Of DT.Schedule)).Single()
        End Using
    End Function

    ' Starts the service as the Utility menu does and lets its calendar run until done is true.
    Private Shared Sub StartServiceUntil(done As Func(Of Boolean))
        FormService.InitializeHardware(False)
        FormService.InitializeSystemTray()
        FormService.LoadSchedulesAppointments()
        Dim limit As Date = Now.AddSeconds(15)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ' The latest start on the service's calendar: a schedule that has run waits there for its next run.
    Private Shared Function NextReminder() As Date
        Dim calendar = GetType(FormService).GetProperty("ScheduleCalendar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(calendar, Infragistics.Win.UltraWinSchedule.UltraCalendarInfo).Appointments.Select(Function(a) a.StartDateTime).DefaultIfEmpty().Max()
    End Function

    Private Shared Function TrayText() As String
        Dim tray = GetType(FormService).Assembly.GetType("BackgroundBackup.Scheduler").
            GetProperty("mNotify", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Return CType(tray.GetValue(Nothing), NotifyIcon).Text
    End Function

    ' New/Modified into drive F:, twice: the second run copies only the edited and the added file.
    <Fact>
    Public Sub DueSchedule_CopiesTheJobFiles_SavesItsStatus_ShowsProgressInTheTray()
        Dim src As String = NewFolder(), volume As String = NewVolumeF("Data")
        Directory.CreateDirectory(src & "docs")
        File.WriteAllText(src & "docs/a.txt", "A")
        File.WriteAllText(src & "docs/b.txt", "B")
        File.WriteAllLines(src & "job.ezbjoblist", {src & "docs"})
        Configure(src, "F:\", GlobalModeul.BackupModes.FileBackup)
        Dim due As DT.Schedule = SaveDueSchedule(src & "job.ezbjoblist")

        StartServiceUntil(Function() SavedSchedule().Status <> "Ready")

        Dim copy As String = volume & src & "docs/"
        Assert.Equal("A", File.ReadAllText(copy & "a.txt"))
        Assert.Equal("B", File.ReadAllText(copy & "b.txt"))
        Dim saved As DT.Schedule = SavedSchedule()
        Assert.Equal("Success", saved.Status)
        Assert.InRange(saved.LastRun, due.NextRun, Now)
        Assert.Equal(due.NextRun.AddDays(1), saved.NextRun)
        Assert.Equal("EzGuard" & vbCrLf & "Backup in Progress 100%", TrayText())
        Assert.Empty(FormService.RunningTasks)

        ' a's copy gets a later time of its own; copied again, it would take its source's time.
        Dim kept As Date = Today.AddDays(1)
        File.SetLastWriteTime(copy & "a.txt", kept)
        File.WriteAllText(src & "docs/b.txt", "B2")
        File.SetLastWriteTime(src & "docs/b.txt", Now.AddMinutes(1))
        File.WriteAllText(src & "docs/c.txt", "C")
        SaveDueSchedule(src & "job.ezbjoblist")

        StartServiceUntil(Function() SavedSchedule().Status <> "Ready")

        Assert.Equal(kept, File.GetLastWriteTime(copy & "a.txt"))
        Assert.Equal("B2", File.ReadAllText(copy & "b.txt"))
        Assert.Equal("C", File.ReadAllText(copy & "c.txt"))
    End Sub

    ' Hard-disk mode backs up only to a volume labelled "EzBackup".
    <Fact>
    Public Sub HardDiskTarget_LabelledEzBackup_GetsTheFiles_AnotherLabelIsRefused()
        Dim src As String = NewFolder(), volume As String = NewVolumeF("EzBackup")
        File.WriteAllText(src & "a.txt", "A")
        File.WriteAllLines(src & "job.ezbjoblist", {src & "a.txt"})
        Configure(src, "F:\", GlobalModeul.BackupModes.BackupToHardDiskDrive)
        SaveDueSchedule(src & "job.ezbjoblist")

        StartServiceUntil(Function() SavedSchedule().Status <> "Ready")

        Assert.Equal("A", File.ReadAllText(volume & src & "a.txt"))
        Assert.Equal("Success", SavedSchedule().Status)

        ' Relabelled: a refused task leaves the running list; nothing is copied or saved.
        File.WriteAllText("disk0.img.info", "letter1=F" & vbLf & "label1=Other" & vbLf)
        File.Delete(volume & src & "a.txt")
        SaveDueSchedule(src & "job.ezbjoblist")
        FormService.RunningTasks.Clear()

        StartServiceUntil(Function() NextReminder() > Now)

        Assert.Empty(FormService.RunningTasks)
        Assert.False(File.Exists(volume & src & "a.txt"))
        Assert.Equal("Ready", SavedSchedule().Status)
        FormService.RunningTasks.Clear()
    End Sub

    ' A "*--Documents" line copies the source volume's documents, saved web archives (.mhtml) too.
    <Fact>
    Public Sub DocumentsLine_CopiesWebArchives()
        Dim src As String = NewFolder(), target As String = NewFolder()
        File.WriteAllText(src & "page.mhtml", "M")
        File.WriteAllLines(src & "job.ezbjoblist", {"*--Documents"})
        Dim task As DT.EzBackupTask = FormService.CreateBackupTask("Test", Nothing, DT.CopyType.NewAndModifiedFiles, New DiskDrive(0, src), New DiskDrive(1, target))
        task.SelectedFileList = src & "job.ezbjoblist"
        FormService.StartBackupTask(task)
        FormService.RunningTasks.Clear()

        Assert.Equal("M", File.ReadAllText(target & src.Substring(1) & "page.mhtml"))
    End Sub

    ' Guest volumes: the first run copies every file, the next only the new and the modified ones.
    <Fact>
    Public Sub GuestVolumes_CopyOnlyNewOrModifiedFiles()
        Dim src As String = NewFolder(), target As String = NewFolder(), guest As String = NewFolder()
        File.WriteAllText(guest & "a.txt", "A")
        File.WriteAllText(guest & "b.txt", "B")
        File.WriteAllLines(src & "job.ezbjoblist", {"*--GuestVolumes Start:", guest.TrimEnd("/"c), "*--GuestVolumes End:"})
        Dim run = Function()
                      Dim task As DT.EzBackupTask = FormService.CreateBackupTask("Test", Nothing, DT.CopyType.NewAndModifiedFiles,
                                                                                New DiskDrive(0, src), New DiskDrive(1, target))
                      task.SelectedFileList = src & "job.ezbjoblist"
                      task.lblHeader = New Label
                      FormService.StartBackupTask(task)
                      FormService.RunningTasks.Clear()
                      Return task
                  End Function

        Assert.Equal(2, run().ToatalFilesBackutup)
        File.WriteAllText(guest & "b.txt", "B2")
        File.SetLastWriteTime(guest & "b.txt", Now.AddMinutes(1))
        File.WriteAllText(guest & "c.txt", "C")
        Dim second As DT.EzBackupTask = run()

        Assert.Equal(2, second.ToatalFilesBackutup)
        Assert.Equal("Success", second.Log.Status)
        Assert.Equal(New String() {"b.txt", "c.txt"}, File.ReadAllLines("GestFileList.txt").Where(Function(l) l <> "").
                     Select(Function(l) Path.GetFileName(l)).OrderBy(Function(n) n).ToArray())
    End Sub

End Class
