Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports RalreVia
Imports Xunit
Imports DT = SOLROTIA.DataType.DataTypes

' 003's jobs through the dock manager as its host opens it (LoadSwapPanel), on the EzImage
' stand-in's disks: disk0 the source, disk1 in the DD4 dock (its state in disk1.img.dock). A timer
' plays the user: it answers the dialogs and, when the wizard asks, turns the key or inserts the
' drive by changing the dock's state.
Public Class RalreViaTests
    Implements IDisposable
    Shared ReadOnly Disks As String = Path.Combine(Path.GetTempPath(), "ralrevia-disks")
    Shared ReadOnly Dock As String = Path.Combine(Disks, "disk1.img.dock")
    Const FtpSite As String = "/tmp/suite-servers/ftp/Devices/Firmware/"
    ReadOnly Shown As New List(Of String)
    ReadOnly Answers As New Queue(Of String)
    Private FileToPick As String
    Private Swap As EzBackupSwap
    WithEvents User As New Timer With {.Interval = 100}

    Shared Sub New()
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", Disks)
        Dim tools As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(RalreViaTests).Assembly.Location), "../../../../../stubs/Tools"))
        Environment.SetEnvironmentVariable("PATH", tools & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Sub New()
        If Directory.Exists(Disks) Then Directory.Delete(Disks, True)
        Directory.CreateDirectory(Disks)
        MakeDisk("disk0.img", 64)
        MakeDisk("disk1.img", 96)
        File.WriteAllLines(Dock, {"present=1", "keylock=0", "power=1", "security=1"})
        File.Delete(GlobalModeul.AppPath & "EzBackupSwapRotationList.dat")
        User.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        User.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    Shared Sub MakeDisk(name As String, megabytes As Integer)
        Using s As FileStream = File.Create(Path.Combine(Disks, name))
            s.SetLength(megabytes * 1048576L)
        End Using
    End Sub

    Shared Function DockState(key As String) As String
        Return File.ReadAllLines(Dock).Last(Function(l) l.StartsWith(key & "=")).Substring(key.Length + 1)
    End Function

    Shared Sub SetDock(key As String, value As String)
        File.WriteAllLines(Dock, File.ReadAllLines(Dock).Where(Function(l) Not l.StartsWith(key & "=")).Concat({key & "=" & value}).ToArray())
    End Sub

    Const All As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Shared Function Mem(o As Object, name As String) As Object
        Dim p As PropertyInfo = o.GetType.GetProperty(name, All)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType.GetField(name, All).GetValue(o))
    End Function

    Shared Function Inv(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType.GetMethod(name, All).Invoke(o, args)
    End Function

    Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Shared Function Bar(f As EzBackupSwap) As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return Mem(f, "SwapExplorerBar")
    End Function

    ' Mono's Visible also asks the parents; this is the control's own flag.
    Shared Function Marked(c As Control) As Boolean
        Return CBool(GetType(Control).GetField("is_visible", All).GetValue(c))
    End Function

    ' An Intel HEX data record at address 0 with its checksum.
    Shared Function HexRecord(data() As Byte) As String
        Dim bytes = New Byte() {CByte(data.Length), 0, 0, 0}.Concat(data).ToArray()
        Dim sum As Integer = -bytes.Sum(Function(b) CInt(b)) And &HFF
        Return ":" & String.Concat(bytes.Select(Function(b) b.ToString("X2"))) & sum.ToString("X2")
    End Function

    ' The host's part: the disks and a configuration (disk0 the source, the dock's disk the backup).
    Private Function Open(group As String) As EzBackupSwap
        Dim drives() As DiskDrive = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
        Dim config As New ConfigurationSetting.CurrentConfigurationInfo With {.IsValid = True, .SourceDrive = drives(0),
            .BackupDrive = drives.Last, .BackupMode = GlobalModeul.BackupModes.ImageBackup}
        Swap = New EzBackupSwap()
        Swap.LoadSwapPanel(config, group)
        Application.DoEvents()
        Return Swap
    End Function

    Private Sub User_Tick(sender As Object, e As EventArgs) Handles User.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is EzMsgBox.frmEzbMsgBox OrElse f.GetType.Name = "MessageBoxForm" Then
                Shown.Add(String.Join(" ", AllControls(f).OfType(Of Label).Select(Function(l) l.Text).Concat(
                    f.GetType.GetFields(All).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f))))))
                Dim buttons = AllControls(f).OfType(Of Button).Where(Function(b) Marked(b)).ToList()
                Dim answer As String = If(buttons.Count > 1 AndAlso Answers.Count > 0, Answers.Dequeue(), "Yes")
                Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim.Equals(answer, StringComparison.OrdinalIgnoreCase)), buttons.First)
                pick.PerformClick()
            ElseIf f.Text = "Select an upgrade file:" Then
                AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToPick
                AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
            End If
        Next
        If Swap IsNot Nothing AndAlso Not Swap.IsDisposed Then
            Select Case CType(Mem(Swap, "LbRotation_Disconnect"), Label).Text
                Case "Turn key to the unlock position" : SetDock("keylock", "1")
                Case "Insert new disk into EzBackup Swap drive" : SetDock("present", "1")
                Case "Turn key to the lock position" : SetDock("keylock", "0")
            End Select
        End If
    End Sub

    ' The user's double-click on the grid's empty rows, below its last row.
    Shared Sub DoubleClickEmptyRow(grid As UltraGrid)
        GetType(Control).GetMethod("OnMouseDoubleClick", All).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 2, 20, grid.Height - 4, 0)})
    End Sub

    Private Function Saw(text As String) As Boolean
        Return Shown.Any(Function(s) s.Contains(text))
    End Function

    <Fact>
    Public Sub HardwareProperties_ShowTheDock_AndTheToolbarEjectsAndLoadsIt()
        Dim f = Open("Properties")
        Assert.Equal("DOCK0001", CType(Mem(f, "lblSerialNumber_MIVEZO"), Label).Text)
        Assert.Equal("Yes", CType(Mem(f, "lblIsSecuirtySupported"), Label).Text)
        Dim eject As ToolStripItem = Mem(f, "ToolStripEjectDrive"), load As ToolStripItem = Mem(f, "ToolStripLoadDrive")
        Assert.True(eject.Enabled)
        Assert.False(load.Enabled)

        Answers.Enqueue("Yes") : Answers.Enqueue("No")
        eject.PerformClick()
        Assert.True(Saw("Would you like to Eject the drive now?"))
        Assert.Equal("0", DockState("present"))
        Assert.True(load.Enabled)

        load.PerformClick()
        Assert.True(Saw("Drive Successfully loaded"))
        Assert.Equal("1", DockState("present"))
        Assert.Equal("0", DockState("keylock"))
        ' Exit closes the manager after the toolbar's eject, without the Busy box.
        CType(Mem(f, "ToolStripButton1"), ToolStripItem).PerformClick()
        Assert.True(f.IsDisposed)
        Assert.False(Saw("Busy"))
    End Sub

    ' The user picks a day from the Week Day list of a row and clicks its "#" cell to save it.
    Sub PickDayAndSave(grid As UltraGrid, row As Integer, day As String)
        Dim view As DataGridView = grid
        view.CurrentCell = view(view.Columns("Week Day").Index, row)
        view.BeginEdit(True)
        CType(view.EditingControl, ComboBox).SelectedItem = day
        view.EndEdit()
        CType(Mem(Swap, "TBRottionNotes"), TextBox).Text = day & " drive"
        GetType(DataGridView).GetMethod("OnCellClick", All).Invoke(grid, {New DataGridViewCellEventArgs(view.Columns("#").Index, row)})
    End Sub

    <Fact>
    Public Sub RotationEditor_SavesTheDocksDrive_RefusesItTwice_AndDeletes()
        Dim f = Open("Rotation Editor")
        Dim grid As UltraGrid = Mem(f, "ugrRotationDrives")
        DoubleClickEmptyRow(grid)
        Dim row As UltraGridRow = grid.Rows(0)
        row.Cells("Frequency").Value = "Weekly"
        row.Cells("Time").Value = New Date(2030, 1, 7, 9, 0, 0)
        PickDayAndSave(grid, 0, "Friday")
        Assert.True(Saw("Would you like to save current rotation?"))

        Dim saved As New List(Of DT.DayDriveRotation)
        DiskDrive.LoadRotationList(saved)
        Dim r = saved.Single()
        Assert.Equal({"Weekly", "Friday", "Friday drive"}, {r.Frequency, r.WeekDay, r.Notes})
        Assert.Equal(New Date(2030, 1, 7, 9, 0, 0), r.ReminderTime)
        Assert.True(r.IsValid)
        Assert.Equal(CType(Bar(f).Tag, DiskDrive).DD4DeviceInformation.DriveSerialNimber, r.SerialNumber)

        ' The same drive again is refused; No adds a drive to be loaded later, saved for Monday.
        Answers.Enqueue("No")
        DoubleClickEmptyRow(grid)
        Assert.True(Saw("Current Drive has been designated for Friday"))
        PickDayAndSave(grid, 1, "Monday")
        f.Dispose()
        f = Open("Rotation Editor")
        grid = Mem(f, "ugrRotationDrives")
        Assert.Equal({"Friday", "Monday"}, grid.Rows.Cast(Of UltraGridRow).Select(Function(x) x.Cells("Week Day").Text))

        Inv(f, "DeleteRotationDrive_Click", New ToolStripMenuItem With {.Tag = grid.Rows(0)}, EventArgs.Empty)
        DiskDrive.LoadRotationList(saved)
        Assert.Equal("Monday", saved.Single().WeekDay)
    End Sub

    ' Notes edited on a saved rotation are saved, its day and time unchanged.
    <Fact>
    Public Sub RotationEditor_SavesEditedNotesOfASavedRotation()
        Dim f = Open("Rotation Editor")
        Dim grid As UltraGrid = Mem(f, "ugrRotationDrives")
        DoubleClickEmptyRow(grid)
        grid.Rows(0).Cells("Time").Value = New Date(2030, 1, 7, 9, 0, 0)
        PickDayAndSave(grid, 0, "Friday")
        CType(Mem(f, "TBRottionNotes"), TextBox).Text = "Spare drive"
        GetType(DataGridView).GetMethod("OnCellClick", All).Invoke(grid, {New DataGridViewCellEventArgs(CType(grid, DataGridView).Columns("#").Index, 0)})

        Dim saved As New List(Of DT.DayDriveRotation)
        DiskDrive.LoadRotationList(saved)
        Assert.Equal("Spare drive", saved.Single().Notes)
        Assert.False(Saw("should be at least 2 hour later"))
    End Sub

    <Fact>
    Public Sub DueRotation_ShowsTheReminder_AndRotateNowOpensTheEditor()
        ' Two rotations due in 2 s and one due in an hour: both due ones show their reminder, the other none.
        DiskDrive.SaveDriveRotationList(New List(Of DT.DayDriveRotation) From {New DT.DayDriveRotation With {.IsValid = True, .ID = "1", .WeekDay = "Friday", .Frequency = "Weekly", .ReminderTime = Now.AddSeconds(2)},
            New DT.DayDriveRotation With {.IsValid = True, .ID = "2", .WeekDay = "Wednesday", .Frequency = "Weekly", .ReminderTime = Now.AddHours(1)},
            New DT.DayDriveRotation With {.IsValid = True, .ID = "3", .WeekDay = "Monday", .Frequency = "Weekly", .ReminderTime = Now.AddSeconds(2)}})
        Dim f = Open("Properties")
        f.InitializeRotationList()
        Dim limit As Date = Now.AddSeconds(10)
        Do Until Application.OpenForms.OfType(Of ReminderWizard).Count() = 2 OrElse Now > limit
            Application.DoEvents()
        Loop
        Dim texts = Application.OpenForms.OfType(Of ReminderWizard).Select(Function(x) CType(Mem(x, "LBRotationReminder"), Label).Text)
        Assert.Equal({"It is time to rotate your Friday drive", "It is time to rotate your Monday drive"}, texts.OrderBy(Function(t) t))
        Dim toast As ReminderWizard = Application.OpenForms.OfType(Of ReminderWizard).First(Function(x) CType(Mem(x, "LBRotationReminder"), Label).Text.Contains("Friday"))

        ' Remind Me Later: OK does nothing more (the minutes are not read), the reminder stays.
        CType(Mem(toast, "RBRotationReminder"), RadioButton).Checked = True
        CType(Mem(toast, "UBRotationReminderOK"), Button).PerformClick()
        Assert.True(toast.Visible)
        Assert.Single(Application.OpenForms.OfType(Of EzBackupSwap))

        CType(Mem(toast, "RBRotateNow"), RadioButton).Checked = True
        CType(Mem(toast, "UBRotationReminderOK"), Button).PerformClick()
        Dim editor = Application.OpenForms.OfType(Of EzBackupSwap).Single(Function(x) x IsNot f)
        Assert.Equal("Rotation Editor", Bar(editor).ActiveGroup.Key)
    End Sub

    <Fact>
    Public Sub SecurityGuard_MarksShortAndDifferingPasswords_SetsAndRemovesTheDrivePassword()
        Dim f = Open("Security Guard")
        Dim nextButton As Button = Mem(f, "btnDiskManagerNext")
        Dim password As TextBox = Mem(f, "TBUserPassword"), retype As TextBox = Mem(f, "TBRetypeUserPassword")
        Assert.Equal("Set Password", CType(Mem(f, "osSecurityOptions"), Infragistics.Win.UltraWinEditors.UltraOptionSet).Value)
        nextButton.PerformClick()

        password.Text = "Short"
        Assert.True(Marked(Mem(f, "InvalidUserPassword")))
        password.Text = "Secret-pw1"
        retype.Text = "Secret-pw2"
        Assert.True(Marked(Mem(f, "InvalidRetypeUserPassword")))
        Assert.False(nextButton.Enabled)
        retype.Text = "Secret-pw1"
        Assert.True(nextButton.Enabled)

        nextButton.PerformClick()
        Assert.True(Saw("Data Security key succesfully set"))
        Assert.Equal("5365637265742D707731", DockState("password"))

        Bar(f).ActiveGroup = Bar(f).Groups("Security Guard")
        Assert.Equal("Disable Password", CType(Mem(f, "osSecurityOptions"), Infragistics.Win.UltraWinEditors.UltraOptionSet).Value)
        nextButton.PerformClick()
        password.Text = "Secret-pw1"
        retype.Text = "Secret-pw1"
        nextButton.PerformClick()
        Assert.True(Saw("Data Security key succesfully removed"))
        Assert.Equal("1", DockState("security"))
    End Sub

    <Fact>
    Public Sub RotationWizard_EjectsSwapsAndLoadsAsTheDockAnswers()
        Dim f = Open("Rotation Wizard")
        Answers.Enqueue("No")
        CType(Mem(f, "btnDiskManagerNext"), Button).PerformClick()
        Dim steps As String = CType(Mem(f, "TBRotationSteps"), TextBox).Text
        For Each stepDone In {"Eject Completed Successfully!", "Backup drive Unlocked!", "New Backup drive Successfully Inserted!", "New Backup drive Locked!", "New drive initialized!"}
            Assert.Contains(stepDone, steps)
        Next
        Assert.True(Saw("Would you like to start the configuration process?"))
        Assert.Equal({"1", "0"}, {DockState("present"), DockState("keylock")})
    End Sub

    <Fact>
    Public Sub FirmwareUpgrade_FromALocalFile_ShowsProgressAndOffersTheReboot()
        FileToPick = Path.Combine(Disks, "SWap_U.hex")
        File.WriteAllLines(FileToPick, {HexRecord({&H5, &H2, 0, 0}), HexRecord({1, 2, 3, 4}), ":00000001FF"})
        Dim f = Open("Frimware Upgrade")
        CType(Mem(f, "RbUpgradeFromLocalVolume"), RadioButton).Checked = True
        CType(Mem(f, "btnDiskManagerNext"), Button).PerformClick()
        Assert.True(Saw("upgrade the firmware using 'SWap_U.hex'?"))
        Assert.Equal(100, CType(Mem(f, "UltraProgressBar1"), Infragistics.Win.UltraWinProgressBar.UltraProgressBar).Value)
        Assert.True(Saw("Firmware upgrade completed successfully."))
        Assert.Equal(&H205, CInt(DockState("firmware")))
    End Sub

    <Fact>
    Public Sub FirmwareUpgrade_DownloadsTheNamedFileFromTheFtpSite()
        Directory.CreateDirectory(FtpSite)
        File.WriteAllLines(FtpSite & "SWapTxt.txt", {"Version", "2.0.6", "File", "SWap_206_U.hex", "Size", "50", "Date", "12/01/2026"})
        File.WriteAllLines(FtpSite & "SWap_206_U.hex", {HexRecord({&H6, &H2, 0, 0}), ":00000001FF"})
        Dim f = Open("Frimware Upgrade")
        CType(Mem(f, "RbUpgrateFromSolrotiaWebSite"), RadioButton).Checked = True
        CType(Mem(f, "btnDiskManagerNext"), Button).PerformClick()
        Assert.True(Saw("upgrade the firmware using 'SWap_206_U.hex'?"))
        Assert.True(Saw("Firmware upgrade completed successfully."))
        Assert.Equal(&H206, CInt(DockState("firmware")))
    End Sub

    <Fact>
    Public Sub FirmwareUpgrade_OfABadFile_ShowsTheDocksErrorAsText()
        FileToPick = Path.Combine(Disks, "Bad_U.hex")
        File.WriteAllLines(FileToPick, {HexRecord({&H5, &H2}).Remove(3, 1).Insert(3, "7")})
        Dim f = Open("Frimware Upgrade")
        CType(Mem(f, "RbUpgradeFromLocalVolume"), RadioButton).Checked = True
        CType(Mem(f, "btnDiskManagerNext"), Button).PerformClick()
        Assert.True(Saw("Flash upgrade failed"))
        Assert.Contains("Undefine error code", f.GetDD4ErrorType(99))
    End Sub

    <Fact>
    Public Sub Help_OpensTheManualInTheViewer()
        Registry.LocalMachine.CreateSubKey("Software\Adobe\Acrobat Reader").Close()
        File.WriteAllText(GlobalModeul.HelpTopicPath, "%PDF-1.4")
        Dim f = Open("Properties")
        CType(Mem(f, "HelpToolStripButton"), ToolStripItem).PerformClick()
        Dim viewer = Application.OpenForms.Cast(Of Form).SelectMany(Function(x) AllControls(x)).OfType(Of AxAcroPDFLib.AxAcroPDF).Single()
        Assert.NotNull(viewer.OcxState)
    End Sub

    <Fact>
    Public Sub NoDock_OffersARescanThroughDevCon_ThatBringsTheDockBack()
        File.WriteAllLines(Path.Combine(Disks, "disk1.img.info"), {"removed=1"})
        Dim f = Open("Properties")
        Assert.True(Saw("Would You like to scan for a EzBackup Swap drive?"))
        Assert.False(f.Visible)
        Assert.True(Open("Properties").Visible)

        ' The host loads its shown manager again once the dock is gone and the user declines the scan:
        ' Security Guard and Properties then open with no drive, and neither Eject nor Load is offered.
        File.WriteAllLines(Path.Combine(Disks, "disk1.img.info"), {"removed=1"})
        DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
        Answers.Enqueue("No")
        Swap.LoadSwapPanel(New ConfigurationSetting.CurrentConfigurationInfo, "Properties")
        Assert.Null(Bar(Swap).Tag)
        Bar(Swap).ActiveGroup = Bar(Swap).Groups("Security Guard")
        Bar(Swap).ActiveGroup = Bar(Swap).Groups("Properties")
        Assert.False(CType(Mem(Swap, "ToolStripEjectDrive"), ToolStripItem).Enabled)
        Assert.False(CType(Mem(Swap, "ToolStripLoadDrive"), ToolStripItem).Enabled)
    End Sub

    ' Rules of the rotation editor: capacity against the backup mode, and reminder conflicts.
    <Fact>
    Public Sub RotationDrive_SmallerThanTheSource_IsRefusedWhateverTheUserAnswers()
        MakeDisk("disk0.img", 128)
        Dim f = Open("Rotation Editor")
        Dim drive As DiskDrive = Bar(f).Tag
        Answers.Enqueue("No")
        Assert.False(Inv(f, "IsCurrentRotationSettingValid", drive))
        Assert.True(Saw("Your EzBackup configuration set for Image Backup mode."))
        ' Yes to loading another drive adds no rotation for this one either.
        Answers.Enqueue("Yes")
        DoubleClickEmptyRow(Mem(f, "ugrRotationDrives"))
        Assert.True(Saw("Would you like to load another drive?"))
        Assert.Equal(0, CType(Mem(f, "ugrRotationDrives"), UltraGrid).Rows.Count)
    End Sub

    <Fact>
    Public Sub RotationConflicts_SameKindAndDayNeedTwoHours()
        Dim f = Open("Properties")
        Dim list = CType(GetType(EzBackupSwap).Assembly.GetType("RalreVia.Globals").GetField("RotationDrivesList").GetValue(Nothing), List(Of DT.DayDriveRotation))
        list.Clear()
        list.Add(New DT.DayDriveRotation With {.Frequency = "Weekly", .WeekDay = "Monday", .ReminderTime = #1/7/2030 9:00:00 AM#})
        Dim conflicts = Function(freq As String, day As String, time As Date) Not CBool(Inv(f, "CheckForRotationConflicts", New DT.DayDriveRotation With {.Frequency = freq, .WeekDay = day, .ReminderTime = time}))
        Assert.True(conflicts("Weekly", "Monday", #1/7/2030 10:30:00 AM#))
        Assert.True(Saw("should be at least 2 hour later"))
        Assert.False(conflicts("Weekly", "Monday", #1/7/2030 11:00:00 AM#))
        Assert.False(conflicts("Weekly", "Tuesday", #1/8/2030 9:00:00 AM#))
        Assert.False(conflicts("Monthly", "Monday", #1/7/2030 9:00:00 AM#))
    End Sub
End Class
