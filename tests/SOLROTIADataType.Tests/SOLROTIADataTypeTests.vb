Imports System.Runtime.Serialization.Formatters.Binary
Imports Xunit
Imports DT = SOLROTIA.DataType.DataTypes

' The jobs of 004 as its callers use them. All share the library's global state (GlobalModeul,
' the registry), so they sit in one class and run one after another.
Public Class SOLROTIADataTypeTests

    Private Const ProductKey As String = "Software\SOLROTIA\EzBackup 5.0\"

    Private Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "dt-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' The keys the installer creates.
    Private Shared Function ProductRegKey() As RegistryKey
        Registry.LocalMachine.CreateSubKey(ProductKey & "EzRegistration").Close()
        Registry.LocalMachine.CreateSubKey(ProductKey & "Messages").Close()
        Return Registry.LocalMachine.CreateSubKey(ProductKey)
    End Function

    ' Closes the message boxes that are open and gives their texts.
    Private Shared Function CloseMessageBoxes() As List(Of String)
        Dim texts As New List(Of String)
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            box.Close()
        Next
        Return texts
    End Function

    Private Shared Function ReadFile(Of T)(file As String) As T
        Using fs As New FileStream(file, FileMode.Open)
            Return CType(New BinaryFormatter().Deserialize(fs), T)
        End Using
    End Function

    Private Shared Sub WriteFile(file As String, value As Object)
        Using fs As New FileStream(file, FileMode.Create)
            Call New BinaryFormatter().Serialize(fs, value)
        End Using
    End Sub

    <Fact>
    Public Sub Configuration_SaveLoadUpdateDelete()
        Dim src As New DiskDrive(0, NewFolder(), "Physical")
        Dim bak As New DiskDrive(1, NewFolder(), "Physical")
        src.SymbolicName = "\\?\src" : bak.SymbolicName = "\\?\bak"
        GlobalModeul.SystemDisks.Clear()
        GlobalModeul.SystemDisks.Add(src) : GlobalModeul.SystemDisks.Add(bak)
        Dim cfg As New ConfigurationSetting.EzConfiguration
        cfg.SourceDrive = src : cfg.BackupDrive = bak
        cfg.SourceDriveSymbolicName = src.SymbolicName : cfg.BackupDriveSymbolicName = bak.SymbolicName
        cfg.ImageType = Enums.DedicationModes.DedicatedDrive
        cfg.BackupMode = GlobalModeul.BackupModes.FileBackup
        cfg.IsValidConfiguration = True
        Dim current As New ConfigurationSetting.CurrentConfigurationInfo

        Assert.Equal(GlobalModeul.ReturnCodes.SUCCESS, ConfigurationSetting.Save(cfg, current, True))
        Dim srcFile As String = src.FirstDriveLetter & GlobalModeul.ConfigurationFile
        Assert.True(File.Exists(srcFile))
        Assert.True(File.Exists(bak.FirstDriveLetter & GlobalModeul.ConfigurationFile))

        ProductRegKey().Close()
        GlobalFunctions.SaveConfigurationPath(srcFile)
        Dim loaded As New ConfigurationSetting.CurrentConfigurationInfo
        ConfigurationSetting.Load(loaded)
        Assert.True(loaded.IsValid)
        Assert.Same(src, loaded.SourceDrive)
        Assert.Equal(GlobalModeul.BackupModes.FileBackup, loaded.BackupMode)

        loaded.ContainsValidImage = True
        ConfigurationSetting.Update(loaded)
        Dim reread As ConfigurationSetting.EzConfiguration
        Assert.Equal(GlobalModeul.ReturnCodes.SUCCESS, ConfigurationSetting.ReadSpecificConfigurationFile(srcFile, reread))
        Assert.True(reread.ContainsValidImage)

        ConfigurationSetting.Delete(src.FirstDriveLetter)
        Assert.False(File.Exists(srcFile))
    End Sub

    <Fact>
    Public Sub RotationList_SaveReadReload()
        Dim file As String = GlobalModeul.AppPath & "EzBackupSwapRotationList.dat"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim list As New List(Of DT.DayDriveRotation)
        DiskDrive.LoadRotationList(list)
        Assert.True(IO.File.Exists(file))
        Assert.Empty(list)

        Dim day As New DT.DayDriveRotation
        day.WeekDay = "Monday" : day.SerialNumber = "S1" : day.Modified = True
        list.Add(day)
        DiskDrive.SaveDriveRotationList(list)
        Dim read As New List(Of DT.DayDriveRotation)
        DiskDrive.ReadRotationList(read)
        Assert.Equal("S1", Assert.Single(read).SerialNumber)
        Assert.False(read(0).Modified)

        Dim reloaded As New List(Of DT.DayDriveRotation)
        DiskDrive.LoadRotationList(reloaded)
        Assert.Equal("Monday", Assert.Single(reloaded).WeekDay)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub Accounts_AddRemoveLoad()
        CCAcountManager.FTPAccountsPath = NewFolder() & "FTPAcounts.dat"
        Dim a, b As DT.CCAccount
        a.Volume = "X:\" : a.SiteName = "first"
        b.Volume = "Y:\" : b.SiteName = "second"
        CCAcountManager.Add(a)
        CCAcountManager.Add(b)
        a.SiteName = "again"
        CCAcountManager.Add(a)
        Assert.Equal(2, ReadFile(Of List(Of DT.CCAccount))(CCAcountManager.FTPAccountsPath).Count)

        CCAcountManager.Remove(a)
        CCAcountManager.LoadAccounts()
        Dim left As DT.CCAccount = Assert.Single(ReadFile(Of List(Of DT.CCAccount))(CCAcountManager.FTPAccountsPath))
        Assert.Equal("second", left.SiteName)

        ' A save that cannot open the file (its folder is gone) shows why.
        CCAcountManager.FTPAccountsPath = NewFolder() & "gone/FTPAcounts.dat"
        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub() shown.AddRange(CloseMessageBoxes())
        timer.Start()
        CCAcountManager.Add(a)
        timer.Stop()
        Assert.Contains("FTPAcounts.dat", Assert.Single(shown))
    End Sub

    <Fact>
    Public Sub Accounts_AddOverAnUnreadableFile_SavesTheAccount()
        CCAcountManager.FTPAccountsPath = NewFolder() & "FTPAcounts.dat"
        File.WriteAllText(CCAcountManager.FTPAccountsPath, "not a list of accounts")
        Dim a As DT.CCAccount
        a.Volume = "X:\" : a.SiteName = "first"
        CCAcountManager.Add(a)
        Assert.Equal("first", Assert.Single(ReadFile(Of List(Of DT.CCAccount))(CCAcountManager.FTPAccountsPath)).SiteName)
    End Sub

    <Fact>
    Public Sub Statistics_CreateAddSaveRead()
        GlobalModeul.StatsticsFile = NewFolder() & "Statistics.dat"
        Using reg As RegistryKey = ProductRegKey().CreateSubKey("EzRegistration")
            reg.SetValue("UserID", "U-42")
        End Using
        Dim stats As New Statistics
        stats.Create()
        stats.AddUserInfo()
        Dim cfg As New ConfigurationSetting.EzConfiguration
        cfg.SourceDrive = New DiskDrive With {.ModelNumber = "SRC"}
        cfg.BackupDrive = New DiskDrive With {.ModelNumber = "BAK"}
        Assert.Equal(GlobalModeul.ReturnCodes.SUCCESS, stats.AddConfiguration(cfg))
        Assert.Equal(GlobalModeul.ReturnCodes.SUCCESS, stats.AddConfiguration(cfg))

        Dim read As Statistics.Statistic = ReadFile(Of Statistics.Statistic)(GlobalModeul.StatsticsFile)
        Assert.Equal("U-42", read.UserId)
        Dim detail As Statistics.Detail = Assert.Single(read.Details)
        Assert.Equal(2, detail.Count)
        Assert.Equal("SRC", detail.SourceID)
    End Sub

    <Fact>
    Public Sub Registry_RegistrationMessagesScheduler()
        ProductRegKey().Close()
        GlobalFunctions.SetRegistrationInfo(Enums.ProductsType.EzBackup50, "Name", "Ann")
        Assert.Equal("Ann", GlobalFunctions.GetRegistrationInfo(Enums.ProductsType.EzBackup50, "Name"))
        Assert.Equal("Ann", GlobalFunctions.GetUserName(Enums.ProductsType.EzBackup50))

        Dim msg As New DT.WebMessages
        msg.MessageID = "M" & Guid.NewGuid().ToString("N")
        msg.MessageType = DT.MessagesTypes.Advisory
        msg.EcxectionTime = DT.EcxecutionSchedules.SchduleIt
        msg.Time = New Date(2030, 1, 2)
        Assert.False(GlobalFunctions.IsMessageWasRecived(msg.MessageID))
        GlobalFunctions.RegisterMessage(msg)
        Assert.True(GlobalFunctions.IsMessageWasRecived(msg.MessageID))

        GlobalFunctions.MessageSechduler(msg)
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(ProductKey & "Messages\" & msg.MessageID)
            Assert.Equal("Pendding", key.GetValue("Status"))
            Assert.Equal("Advisory", key.GetValue("Type"))
            Assert.NotNull(key.GetValue("Exceution Time"))
        End Using
    End Sub

    <Fact>
    Public Sub Schedules_CouponsAndTaskLogs_FromFiles()
        Dim dir As String = NewFolder()
        Using reg As RegistryKey = ProductRegKey()
            reg.SetValue("InstallDir", dir)
        End Using
        Dim schedules As New List(Of DT.Schedule)
        For Each freq As String In {"System Shutdown", "System Shutdown", GlobalFunctions.EzTouchButtonPressed, GlobalFunctions.EzTouchButtonPressed, "Daily"}
            schedules.Add(New DT.Schedule With {.ID = Guid.NewGuid().ToString(), .Frequency = freq})
        Next
        WriteFile(dir & "EzBackupScheulesList.dat", schedules)
        Dim current As ConfigurationSetting.CurrentConfigurationInfo = GlobalModeul.Current_Configuration
        current.BackupMode = GlobalModeul.BackupModes.FileBackup
        GlobalModeul.Current_Configuration = current
        Dim loaded As New List(Of DT.Schedule)
        GlobalFunctions.LoadAllScheduls(loaded)
        Assert.Equal(3, loaded.Count)
        Assert.Single(loaded, Function(s) s.Frequency = "System Shutdown")

        Dim coupons As New List(Of DT.Coupons) From {New DT.Coupons With {.ProductID = "P1"}}
        WriteFile(dir & GlobalFunctions.EzBackupCouponsList, coupons)
        Dim readCoupons As New List(Of DT.Coupons)
        GlobalFunctions.LoadCouponsValue(dir & GlobalFunctions.EzBackupCouponsList, readCoupons)
        Assert.Equal("P1", Assert.Single(readCoupons).ProductID)

        GlobalFunctions.TaskLogsPath = dir & "TasksLog.dat"
        WriteFile(GlobalFunctions.TaskLogsPath, New List(Of DT.TaskLog) From {New DT.TaskLog With {.ID = "T1"}})
        GlobalFunctions.ClearTaskInfoLogs()
        Assert.Empty(ReadFile(Of List(Of DT.TaskLog))(GlobalFunctions.TaskLogsPath))
    End Sub

    <Fact>
    Public Sub MessageBox_ShowsButtonsAndReturnsThePressedOne()
        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 300}
        Dim ticks As Integer
        AddHandler timer.Tick,
            Sub()
                ticks += 1
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is EzMsgBox.frmEzbMsgBox Then
                        For Each name As String In {"btnOK", "btnCancel", "btnYes", "BtnNo"}
                            If f.Controls.Find(name, True)(0).Visible Then shown.Add(name)
                        Next
                        timer.Stop()
                        CType(f.Controls.Find("BtnNo", True)(0), IButtonControl).PerformClick()
                    ElseIf ticks > 30 Then
                        f.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Dim result = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Replace the file?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Test", Nothing)
        timer.Stop()
        Assert.Equal(EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.No, result)
        Assert.Equal({"btnYes", "BtnNo"}, shown)
    End Sub

    <Fact>
    Public Sub MessageBox_WithAnOwner_ShowsOverTheOwner()
        Dim box As Drawing.Rectangle
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is EzMsgBox.frmEzbMsgBox Then
                        timer.Stop()
                        box = f.Bounds
                        CType(f.Controls.Find("btnOK", True)(0), IButtonControl).PerformClick()
                    End If
                Next
            End Sub
        Using owner As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = New Drawing.Rectangle(500, 400, 300, 200)}
            owner.Show()
            timer.Start()
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Done.", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Test", owner)
            timer.Stop()
            Assert.True(owner.Bounds.Contains(box.X + box.Width \ 2, box.Y + box.Height \ 2), box.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub SystemDPI_FontAdjustSize_RunsOnAForm()
        Using f As New Form
            Dim label As New Label With {.Font = New Drawing.Font("Verdana", 9.0!)}
            f.Controls.Add(label)
            Dim dpi As New SystemDPI
            dpi.FontAdjustSize(f)
            Assert.True(SystemDPI.scalex > 0)
            Dim expected As Double = If(SystemDPI.scalex = 1, 9.0, 9.0 / SystemDPI.scalex)
            Assert.Equal(expected, label.Font.Size, 2)
        End Using
    End Sub

    ' A folder of image disks for the EzImage stand-in (EZIMAGE_DISKS), made the working directory
    ' so that a drive letter "X:\" names its folder "X:". Each disk is given as (size in MB,
    ' partition size in MB or 0 for none, letter or "").
    Private Shared Function NewDisks(ParamArray disks As Object()()) As String
        Dim dir As String = NewFolder()
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", dir)
        Environment.CurrentDirectory = dir
        For i As Integer = 0 To disks.Length - 1
            Dim img As String = dir & "disk" & i & ".img"
            Using fs As New FileStream(img, FileMode.Create)
                fs.SetLength(CLng(disks(i)(0)) * 1048576)
                If CInt(disks(i)(1)) > 0 Then
                    Dim mbr(511) As Byte
                    BitConverter.GetBytes(&H1234500 + i).CopyTo(mbr, 440)
                    mbr(446 + 4) = 7
                    BitConverter.GetBytes(2048).CopyTo(mbr, 446 + 8)
                    BitConverter.GetBytes(CInt(disks(i)(1)) * 2048).CopyTo(mbr, 446 + 12)
                    mbr(510) = &H55 : mbr(511) = &HAA
                    fs.Write(mbr, 0, 512)
                End If
            End Using
            If CStr(disks(i)(2)) <> "" Then
                File.WriteAllText(img & ".info", "letter1=" & CStr(disks(i)(2)) & vbLf)
                Directory.CreateDirectory(dir & CStr(disks(i)(2)) & ":")
            End If
        Next
        Return dir
    End Function

    <Fact>
    Public Sub GetDiskDrives_ListsTheImageDisksWithSizesAndPartitions()
        NewDisks({8, 4, ""}, {6, 0, ""})
        Dim disks() As DiskDrive = DiskDrive.GetDiskDrives(Enums.ProductsType.EzMigration, True)
        Assert.Equal(2, disks.Length)
        Assert.Equal(8UL * 1048576, CULng(disks(0).Capacity))
        Assert.Single(disks(0).Partitions)
        Assert.Equal(6UL * 1048576, CULng(disks(1).Capacity))
        Assert.Empty(disks(1).Partitions)
        Assert.Equal("disk1.img", disks(1).SymbolicName.Substring(disks(1).SymbolicName.LastIndexOf("#"c) + 1))
    End Sub

    <Fact>
    Public Sub RemoveVolume_OfTheBackupDrive_RebuildsItsLayout()
        NewDisks({8, 4, "E"}, {8, 4, "F"})
        Dim disks() As DiskDrive = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
        Dim current As New ConfigurationSetting.CurrentConfigurationInfo With {.IsValid = True,
            .SourceDrive = disks(0), .BackupDrive = disks(1),
            .SourceDriveSymbolicName = disks(0).SymbolicName.ToLower, .BackupDriveSymbolicName = disks(1).SymbolicName.ToLower}
        GlobalModeul.Current_Configuration = current
        GlobalModeul.SystemDisks.Clear()
        GlobalModeul.SystemDisks.Add(disks(1)) : GlobalModeul.SystemDisks.Add(disks(0))
        Dim layout As DeviceLayOut = disks(1).DeviceLayOut

        DiskDrive.RemoveVolume(layout.SymbolicName(0).ToLower)
        Assert.Equal({disks(0), disks(1)}, GlobalModeul.SystemDisks)
        Assert.NotSame(layout, disks(1).DeviceLayOut)
    End Sub

    ' A target volume holds boot\bcd, and Mono cannot run the batch files that dump a store. On
    ' Windows 6.x FixVistaBootManager dumps the running system's store where it then reads it,
    ' under AppPath, and with no dump it reports FAILURE. PrepareVistaBootManager_A, with no entry
    ' read, rewrites nothing and the copy that called it goes on. PrepareVistaBootManager reports
    ' FAILURE when no entry was read and SUCCESS once it has rewritten what it read.
    <Fact>
    Public Sub BootStores_OfATargetThatHoldsOne()
        Dim target As New DiskDrive(1, NewFolder(), "Physical")
        Directory.CreateDirectory(target.FirstDriveLetter & "boot")
        File.WriteAllText(target.FirstDriveLetter & "boot/bcd", "")
        Environment.CurrentDirectory = NewFolder()
        Dim version As Version = GlobalModeul.windowsVersion
        Dim fixed As GlobalModeul.ReturnCodes
        GlobalModeul.windowsVersion = New Version(6, 1)
        Try
            fixed = New BCD().FixVistaBootManager(New DiskDrive(0, NewFolder(), "Physical"), target)
        Finally
            GlobalModeul.windowsVersion = version
        End Try
        Assert.Contains("""" & GlobalModeul.AppPath & "SourceBcdData.txt""", File.ReadAllText("ReadVistaBCDData.bat"))
        Assert.Equal(GlobalModeul.ReturnCodes.FAILURE, fixed)

        File.Delete(GlobalModeul.AppPath & "SourceBcdData.txt")
        Assert.Equal(0, New BCD().PrepareVistaBootManager_A(New DiskDrive(0, NewFolder(), "Physical"), target))
        Assert.Equal(GlobalModeul.ReturnCodes.FAILURE, New BCD().PrepareVistaBootManager(New DiskDrive(0, NewFolder(), "Physical"), target, "Backup"))
        File.WriteAllText(GlobalModeul.AppPath & "SourceBcdData.txt", "identifier              {bootmgr}" & vbLf & "device                  partition=C:" & vbLf)
        Assert.Equal(GlobalModeul.ReturnCodes.SUCCESS, New BCD().PrepareVistaBootManager(New DiskDrive(0, NewFolder(), "Physical"), target, "Backup"))
        File.Delete(GlobalModeul.AppPath & "SourceBcdData.txt")
    End Sub

    <Fact>
    Public Sub ConfigurationCreate_OnImageDisks_SavesAndLoadsBack()
        Dim dir As String = NewDisks({8, 4, "E"}, {8, 4, "F"})
        ProductRegKey().Close()
        Dim disks() As DiskDrive = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)
        Assert.Equal("E:\", disks(0).FirstDriveLetter)
        GlobalModeul.LicenseSystem = New With {.EzBackupBuild = "Standard"}
        Dim info As New ConfigurationSetting.ConfigurationInfo With {.Source = disks(0), .Backup = disks(1),
            .BackupMode = GlobalModeul.BackupModes.ImageBackup, .ImageType = Enums.DedicationModes.DedicatedDrive}
        Dim current As New ConfigurationSetting.CurrentConfigurationInfo

        ConfigurationSetting.Create(info, current)
        Assert.True(File.Exists(dir & "E:/EzConfiguration.dat"))
        Assert.True(File.Exists(dir & "F:/EzConfiguration.dat"))
        Dim loaded As New ConfigurationSetting.CurrentConfigurationInfo
        ConfigurationSetting.Load(loaded)
        Assert.True(loaded.IsValid)
        Assert.Same(disks(0), loaded.SourceDrive)
        Assert.Same(disks(1), loaded.BackupDrive)
        Assert.Equal(GlobalModeul.BackupModes.ImageBackup, loaded.BackupMode)
    End Sub

    <Fact>
    Public Sub DockCommands_EjectThenLoad()
        Dim dir As String = NewDisks({4, 0, ""})
        File.WriteAllText(dir & "disk0.img.dock", "present=1" & vbLf)
        Dim state(1024) As Byte
        Const MountDisMount As Byte = Enums.MIVEZO_Commands.MIVEZO_MountDisMount
        Assert.Equal(0, DupliDisk5.SendNew_DD4Command("E"c, 0, MountDisMount, 1, Nothing, state(0)))
        DupliDisk5.SendNew_DD4Command("E"c, 0, MountDisMount, 2, Nothing, state(0))
        Assert.Equal(1, state(0))
        Assert.Empty(DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True))

        Assert.Equal(0, DupliDisk5.SendNew_DD4Command("E"c, 0, MountDisMount, 0, Nothing, state(0)))
        DupliDisk5.SendNew_DD4Command("E"c, 0, MountDisMount, 2, Nothing, state(0))
        Assert.Equal(0, state(0))
        Assert.True(Assert.Single(DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)).IsDD4Device)
    End Sub

    ' A signature written to a volume and read back keeps both drives' bus types and the image
    ' phase (the backup drive's bus type has its own byte, 62, beside its capacity).
    <Fact>
    Public Sub Signature_WriteToDriveThenRead_KeepsTheBusTypes()
        Dim volume As String = NewFolder()
        Dim sig As New Signature.EzBackupSignature
        sig.Initialize()
        sig.BackupDrive_InterfaceType = " USB" : sig.BackupDrive_Capacity_MB = 500
        sig.SourceDrive_InterfaceType = " ATA"
        Assert.Equal(0, sig.WriteToDrive(volume))
        Dim block As Byte() = File.ReadAllBytes(volume & Signature.SignatureFile)
        Assert.Equal({7, 0, 3}, {CInt(block(62)), block(84), block(174)})
        Dim read As New Signature.EzBackupSignature
        Assert.Equal(0, read.ReadFromDrive(volume))
        Assert.True(read.IsValidSignature)
        Assert.Equal(" USB", read.BackupDrive_InterfaceType)
        Assert.Equal(" ATA", read.SourceDrive_InterfaceType)
        Assert.Equal(500, read.BackupDrive_Capacity_MB)
    End Sub

    ' The shared-volume dialog (NetDrive.ConnectSharedVolume) on a connection call that throws (here
    ' Mono cannot pass the Nothing user and password to mpr's WNetAddConnection2W): the failure is
    ' shown, after the share's own error for a folder (no WMI here), the dialog stays open, and
    ' Cancel then adds no account and leaves the caller's account as it was.
    <Theory>
    <InlineData("Shared Folder")>
    <InlineData("Shared Network")>
    Public Sub NetDrive_AFailedConnection_AddsNoAccount(mappingType As String)
        CCAcountManager.FTPAccountsPath = NewFolder() & "FTPAcounts.dat"
        GlobalModeul.LicenseSystem = New With {.Features = New With {.AllowCarbonCopy = True}}
        Dim shown As New List(Of String)
        Dim cancelled As Boolean
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim boxes = CloseMessageBoxes()
                shown.AddRange(boxes)
                Dim dialog As NetDrive = Application.OpenForms.OfType(Of NetDrive).FirstOrDefault(Function(f) f.Visible)
                If boxes.Count > 0 OrElse dialog Is Nothing Then Return
                Dim location As Control = dialog.Controls.Find("TBSharedLocation", True)(0)
                If location.Text = "" Then
                    Dim options As Control = dialog.Controls.Find("osMappingType", True)(0)
                    options.GetType().GetProperty("Value").SetValue(options, mappingType)
                    location.Text = If(mappingType = "Shared Folder", NewFolder(), "\\server\share")
                    dialog.BeginInvoke(New Action(AddressOf CType(dialog.Controls.Find("UBNext", True)(0), Button).PerformClick))
                ElseIf dialog.Controls.Find("PanelButtons", True)(0).Enabled Then
                    cancelled = True
                    CType(dialog.Controls.Find("UBCancle", True)(0), Button).PerformClick()
                End If
            End Sub
        Dim account As New DT.CCAccount With {.SiteName = "share"}
        timer.Start()
        Using dialog As New NetDrive
            dialog.ConnectSharedVolume(account)
        End Using
        timer.Stop()
        Assert.True(cancelled)
        Assert.Equal(If(mappingType = "Shared Folder", 2, 1), shown.Count)
        Assert.False(File.Exists(CCAcountManager.FTPAccountsPath))
        Assert.Null(account.SharedVolumePath)
    End Sub

End Class
