Imports System.Reflection
Imports Xunit

' The test classes share the working directory and the disk folder (EZIMAGE_DISKS): one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The Utility program's disk tools (Signature, Partition Tools, MIVEZO, Passthru, VHD, Snap Merger)
' on image-file disks of the EzImage stand-in.
Public Class DiskToolsTests

    ' A folder of image disks, made the working directory so that "X:\" is its folder "X:". Each
    ' disk: (size MB, partition MB or 0, letter or "").
    Friend Shared Function NewDisks(ParamArray disks As Object()()) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "disktools-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", dir)
        Environment.CurrentDirectory = dir
        For i As Integer = 0 To disks.Length - 1
            Dim img As String = dir & "disk" & i & ".img"
            Using fs As New FileStream(img, FileMode.Create)
                fs.SetLength(CLng(disks(i)(0)) * 1048576)
                Dim mbr(511) As Byte
                BitConverter.GetBytes(&H1234500 + i).CopyTo(mbr, 440)
                If CInt(disks(i)(1)) > 0 Then
                    mbr(446 + 4) = 7
                    BitConverter.GetBytes(2048).CopyTo(mbr, 446 + 8)
                    BitConverter.GetBytes(CInt(disks(i)(1)) * 2048).CopyTo(mbr, 446 + 12)
                End If
                mbr(510) = &H55 : mbr(511) = &HAA
                fs.Write(mbr, 0, 512)
            End Using
            If CStr(disks(i)(2)) <> "" Then
                File.WriteAllText(img & ".info", "letter1=" & CStr(disks(i)(2)) & vbLf & "fs1=NTFS" & vbLf)
                Directory.CreateDirectory(dir & CStr(disks(i)(2)) & ":")
            End If
        Next
        ' The disks changed: 004's cached drive list is read again, as on a device arrival.
        SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.All, True)
        Return dir
    End Function

    Private Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Private Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ' Runs act while every form it opens (message boxes too) is closed a few ticks after it appears.
    Private Shared Sub ClosingDialogs(act As Action)
        EzUtilitiesTests.FormsOpenedBy(act)
    End Sub

    ' The MBR entries of a disk image: (type, start sector, sectors) per slot.
    Private Shared Function Slots(img As String) As Tuple(Of Integer, Integer, Integer)()
        Dim mbr As Byte() = File.ReadAllBytes(img).Take(512).ToArray()
        Return Enumerable.Range(0, 4).Select(Function(i) Tuple.Create(CInt(mbr(446 + 16 * i + 4)), BitConverter.ToInt32(mbr, 446 + 16 * i + 8), BitConverter.ToInt32(mbr, 446 + 16 * i + 12))).ToArray()
    End Function

    ' The volume labels of the wizard's disk map.
    Private Shared Function VolumeLabels(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) If(TypeOf x.Tag Is EzUtilities.Utilities.Volume, {x}, VolumeLabels(x)))
    End Function

    ' Signature Wizard, Recovery: the backup volume holding incremental files but no signature gets
    ' a recovered one, which the signature list then shows.
    <Fact>
    Public Sub SignatureWizard_RecoversABackupVolumesSignature()
        Dim dir As String = NewDisks({16, 8, "E"}, {16, 8, "F"})
        Directory.CreateDirectory("F:\EzBackup_Incremental_Backup_Files")
        Using wizard As New EzUtilities.Signature
            wizard.Show()
            Assert.Empty(CType(Friendly(wizard, "CBSignaturesList"), ComboBox).Items)
            Click(wizard, "RecoveyToolStripMenuItem_Click")
            Assert.Equal("F:\", CType(Friendly(wizard, "CBVolumesList"), ComboBox).Text)
            Click(wizard, "RecoverSignature_Click")
            Assert.Contains("Recovered Signature", CType(Friendly(wizard, "TBRecoveryGeneral"), TextBox).Text)
            Click(wizard, "SignaturesToolStripMenuItem_Click")
            Assert.Equal("F:\", CType(Friendly(wizard, "CBSignaturesList"), ComboBox).Text)
            Assert.Contains("Recovered Signature", CType(Friendly(wizard, "TBGeneral"), TextBox).Text)
        End Using
    End Sub

    ' Signature Wizard, Modify: the physical drive picked in the drive list gets a new disk signature.
    <Fact>
    Public Sub SignatureWizard_ModifiesADrivesSignature()
        Dim dir As String = NewDisks({16, 8, "E"})
        Dim tools As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(DiskToolsTests).Assembly.Location), "../../../../../stubs/Tools"))
        If Not Environment.GetEnvironmentVariable("PATH").Contains(tools) Then Environment.SetEnvironmentVariable("PATH", tools & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Using wizard As New EzUtilities.Signature
            wizard.Show()
            Friendly(wizard, "osUtilityDriveType").Value = "Virtual"
            Friendly(wizard, "osUtilityDriveType").Value = "Physical"
            Assert.Equal("E:\", CType(Friendly(wizard, "CBUtilityDriveList"), ComboBox).Text)
            ClosingDialogs(Sub() Click(wizard, "UBModify_Click"))
        End Using
        Assert.NotEqual(&H1234500, BitConverter.ToInt32(File.ReadAllBytes(dir & "disk0.img"), 440))
    End Sub

    ' Partition Tools Wizard: the map shows the disk's partition and free space; New Partition on the
    ' free space walks the wizard to Finish and the disk gets an NTFS partition after the first;
    ' deleting the first volume clears its MBR entry and its drive letter.
    <Fact>
    Public Sub PartitionTools_CreatesAndDeletesPartitions()
        Dim dir As String = NewDisks({16, 8, "E"})
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim labels = VolumeLabels(wizard).ToList()
            Dim free = labels.Single(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).PartionFormat = "Unallocated")
            Dim e = labels.Single(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).DriveLetter = "E:\")
            Assert.Contains("Delete Partition", e.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            free.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "New Partition").PerformClick()
            For n As Integer = 1 To 5
                Click(wizard, "btnDiskManagerNext_Click")
            Next
            ClosingDialogs(Sub() Click(wizard, "btnDiskManagerNext_Click"))
            Dim made = Slots(dir & "disk0.img")
            Assert.Equal(7, made(1).Item1)
            Assert.True(made(1).Item2 >= 2048 + 8 * 2048)

            wizard.DeleteRequestedPartition(CType(e.Tag, EzUtilities.Utilities.Volume))
        End Using
        Assert.Equal(0, Slots(dir & "disk0.img")(0).Item1)
        Assert.DoesNotContain("letter1=", File.ReadAllText(dir & "disk0.img.info"))
    End Sub

    ' Partition Tools Wizard, Change Drive Letter: OK with no letter picked assigns none, so the
    ' volume keeps its letter E (the dialog stays for another choice, here Cancel).
    <Fact>
    Public Sub PartitionTools_ChangeDriveLetterWithNoLetterKeepsTheOldOne()
        Dim dir As String = NewDisks({16, 8, "E"})
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim e = VolumeLabels(wizard).Single(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).DriveLetter = "E:\")
            e.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Change Drive Letter").PerformClick()
            EzUtilitiesTests.Answering("DLEdit",
                Sub(f)
                    CType(Friendly(f, "CBAvalibleDriveLetters"), ComboBox).Text = ""
                    ClosingDialogs(Sub() CType(Friendly(f, "BOk"), Button).PerformClick())
                    If f.Visible Then CType(Friendly(f, "BCancel"), Button).PerformClick()
                End Sub,
                Sub() Click(wizard, "BChangeDriveLetter_Click"))
        End Using
        Assert.Contains("letter1=E", File.ReadAllText(dir & "disk0.img.info"))
    End Sub

    ' Partition Tools Wizard: a disk box rebuilt from its disk (as Cancel of a pending move does)
    ' shows the disk's volumes again.
    <Fact>
    Public Sub PartitionTools_RebuiltDiskBoxShowsItsVolumes()
        NewDisks({16, 8, "E"})
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim formats = Function() VolumeLabels(wizard).Select(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).PartionFormat).ToList()
            Dim shown = formats()
            Dim disk As Object = wizard.GetType().GetField("_DiskGroupBoxes", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(wizard)(0).GroupBox.Tag
            wizard.GetType().GetMethod("RebuildDiskGroupBox", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, {disk})
            Assert.Equal({"NTFS", "Unallocated"}, shown)
            Assert.Equal(shown, formats())
        End Using
    End Sub

    ' Partition Tools Wizard, Extend: Extened Partition on a volume puts the slider over the free
    ' space after it; at 50 % Next grows the partition by half of that space (3 of 7 MB, whole MB).
    <Fact>
    Public Sub PartitionTools_ExtendsAVolumeIntoTheFreeSpaceAfterIt()
        Dim dir As String = NewDisks({16, 8, "E"})
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim e = VolumeLabels(wizard).Single(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).DriveLetter = "E:\")
            e.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Extened Partition").PerformClick()
            CType(Friendly(wizard, "tbPartitionExpander"), TrackBar).Value = 50
            Click(wizard, "btnDiskManagerNext_Click")
        End Using
        Assert.Equal((8 + 3) * 2048, Slots(dir & "disk0.img")(0).Item3)
    End Sub

    ' Partition Tools Wizard, Host Protected Area: Create on the disk picture's menu hides the last
    ' 5 GB of a 6 GB disk; the map then shows them as an HPA unit, whose Remove shows the disk whole.
    <Fact>
    Public Sub PartitionTools_CreatesAndRemovesAHostProtectedArea()
        Dim dir As String = NewDisks({6144, 8, "E"})
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim menu = CType(Friendly(wizard, "picDisk0"), Control).ContextMenuStrip
            CType(menu.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Create").PerformClick()
        End Using
        Assert.Contains("hpa=" & 1024 * 2048, File.ReadAllText(dir & "disk0.img.info"))
        Using wizard As New EzUtilities.DiskManagerWizard
            wizard.ShowDiskManager(True, New Button)
            Dim hpa = VolumeLabels(wizard).Single(Function(l) CType(l.Tag, EzUtilities.Utilities.Volume).PartionFormat = "HPA")
            CType(hpa.ContextMenuStrip.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Remove").PerformClick()
        End Using
        Assert.DoesNotContain("hpa=", File.ReadAllText(dir & "disk0.img.info"))
    End Sub

    ' MIVEZO Support, EzMount protocol: Dis Mount and Mount Backup Device reach the DD5 unit of the
    ' backup volume E: (a disk in a dock), which ejects and loads its drive; Initilization and Reboot
    ' (no sub-commands) start the unit over, which loads it again. "upload the device descriptor" writes
    ' its sector at the LBA with nothing checked (LBA 8) and with SATA and PIO (LBA 9).
    <Fact>
    Public Sub MivezoSupport_DismountsAndMountsTheBackupDevice()
        Dim dir As String = NewDisks({16, 8, "E"})
        File.WriteAllText(dir & "disk0.img.dock", "present=1" & vbLf & "keylock=0" & vbLf)
        Using tool As New EzUtilities.DD4Support
            tool.ExecuteCommand()
            Dim utility = CType(Friendly(tool, "CBUtilityCommand"), ComboBox)
            utility.SelectedItem = "Dis Mount Backup Device"
            Click(tool, "SendCommand_Click")
            Assert.Contains("present=0", File.ReadAllText(dir & "disk0.img.dock"))
            utility.SelectedItem = "Mount Backup Device"
            Click(tool, "SendCommand_Click")
            Assert.Contains("present=1", File.ReadAllText(dir & "disk0.img.dock"))
            For Each command As String In {"Initilization", "Reboot"}
                utility.SelectedItem = "Dis Mount Backup Device"
                Click(tool, "SendCommand_Click")
                utility.SelectedItem = command
                Click(tool, "SendCommand_Click")
                Assert.Contains("present=1", File.ReadAllText(dir & "disk0.img.dock"))
            Next
            utility.SelectedItem = "upload the device descriptor"
            For Each index As Integer In {-1, 0}
                Friendly(tool, "os_Backup_Device_Type").CheckedIndex = index
                Friendly(tool, "os_Backup_Xfr_Mode").CheckedIndex = index
                CType(Friendly(tool, "NupDownLba"), NumericUpDown).Value = 9 + index
                Click(tool, "SendCommand_Click")
            Next
            Assert.Equal(Enumerable.Repeat(CByte(&H55), 1024), File.ReadAllBytes(dir & "disk0.img").Skip(8 * 512).Take(1024))
        End Using
    End Sub

    ' Passthru, ATA Identify Device: the drive's identify data, decoded (model and serial number); on
    ' this USB drive SCSI is offered, and its command goes to no ElteRa device and back to the form.
    <Fact>
    Public Sub Passthru_IdentifiesTheDrive()
        Dim dir As String = NewDisks({16, 8, "E"})
        File.AppendAllText(dir & "disk0.img.info", "product=Test Model 1" & vbLf & "serial=SN-42" & vbLf & "bus=7" & vbLf)
        SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.All, True)
        Using tool As New EzUtilities.PassTru
            tool.Show()
            Assert.Equal("Identify Device", CType(Friendly(tool, "CBCommands"), ComboBox).Text)
            Click(tool, "SendCommand_Click")
            Dim lines = CType(Friendly(tool, "LBInformation"), ListBox).Items.Cast(Of String)()
            Assert.Contains(lines, Function(l) l.StartsWith("Model Number") AndAlso l.Contains("Test Model 1"))
            Assert.Contains(lines, Function(l) l.Contains("SN-42"))
            Friendly(tool, "OsCommandType").Value = "SCSI"
            Click(tool, "SendCommand_Click")
            Assert.Equal("SCSI", Friendly(tool, "OsCommandType").Value)
        End Using
    End Sub

    ' Product Selector: Configure of a product sends its selection to no EzDuplicator USB device.
    <Fact>
    Public Sub ProductSelector_ConfiguresAProductWithNoDeviceAttached()
        Using selector As New EzUtilities.DupliDisk5_Products_Selector
            selector.Show()
            CType(Friendly(selector, "CBProductLine"), ComboBox).SelectedItem = "Raid-1"
            CType(Friendly(selector, "LBProducts"), ListBox).SelectedItem = "DD5B5K - MicroRaid"
            Assert.True(CType(Friendly(selector, "BtnConfigure"), Control).Enabled)
            Click(selector, "BtnConfigure_Click")
        End Using
    End Sub

    ' Product Selector: with the Backup category, whose product lines start unselected, Configure
    ' sends nothing until a line is picked (and does not fail).
    <Fact>
    Public Sub ProductSelector_ConfigureWaitsForAProductLine()
        Using selector As New EzUtilities.DupliDisk5_Products_Selector
            selector.Show()
            CType(Friendly(selector, "CBCategory"), ComboBox).SelectedItem = "Backup"
            Assert.Equal(-1, CType(Friendly(selector, "CBProductLine"), ComboBox).SelectedIndex)
            Click(selector, "BtnConfigure_Click")
        End Using
    End Sub

    ' VHD Support: the restore point of the registry's last image path lists its image C.vhd (a fixed
    ' VHD of one partition) as volume C:; Mount Image on its row's menu gives its volume the next free
    ' letter and the row's UnMount takes the disk away again; so do EzMount and its UnMount entry.
    <Fact>
    Public Sub VhdSupport_ListsMountsAndUnmountsAnImage()
        Dim dir As String = NewDisks({16, 8, "E"})
        Dim point As String = dir & "imgs/Images/User1/2026-12-15 10-00-00"
        Directory.CreateDirectory(point)
        Dim vhd(8 * 1048576 + 511) As Byte
        vhd(446 + 4) = 7
        BitConverter.GetBytes(2048).CopyTo(vhd, 446 + 8)
        BitConverter.GetBytes(4096).CopyTo(vhd, 446 + 12)
        vhd(510) = &H55 : vhd(511) = &HAA
        Text.Encoding.ASCII.GetBytes("conectix").CopyTo(vhd, 8 * 1048576)
        vhd(8 * 1048576 + 63) = 2
        File.WriteAllBytes(point & "/C.vhd", vhd)
        Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzBackup\VHD").SetValue("Last.Image.Backup.Path", point)
        ' A Windows 6.x (Mono reports the kernel's version) takes EzImage's MountVhd while UAC is off.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System").SetValue("EnableLUA", 0)
        Using wizard As New EzUtilities.VhdWizard
            wizard.Show()
            Assert.Equal(1, wizard.RestorePoints.TotalDevices)
            Assert.Equal("C", wizard.RestorePoints.Devices(0).UserID(0).UserRestorePoints(0).Volume(0).Volume)
            Dim grid As Object = Friendly(wizard, "ugrdImageSnapHistory")
            Dim row As Object = CType(grid.Rows.GetRowEnumerator(0, grid.DisplayLayout.Bands("Image Backups"), Nothing), IEnumerable).Cast(Of Object)().Single()
            Dim menu = CType(Friendly(wizard, "cmuUgrdImageSnapHistory"), ContextMenuStrip)
            wizard.cmuUgrdImageSnapHistory_RowPopup(row, New ComponentModel.CancelEventArgs)
            ClosingDialogs(Sub() menu.Items(0).PerformClick())
            Assert.Contains("letter1=D", File.ReadAllText(dir & "vhd-C.vhd.img.info"))
            wizard.cmuUgrdImageSnapHistory_RowPopup(row, New ComponentModel.CancelEventArgs)
            Assert.Equal("UnMount  (D:)", menu.Items(0).Text)
            ClosingDialogs(Sub() menu.Items(0).PerformClick())
            Assert.False(File.Exists(dir & "vhd-C.vhd.img"))
            ' EzMount: the file picked in the dialog is mounted and listed under UnMount, which takes it away.
            EzUtilitiesTests.Answering("DialogForm",
                Sub(f)
                    CType(f.ActiveControl, ComboBox).Text = point & "/C.vhd"
                    f.AcceptButton.PerformClick()
                End Sub,
                Sub() Click(wizard, "EzMountToolStripMenuItem_Click"))
            Dim unmount As ToolStripMenuItem = CType(Friendly(wizard, "UnMountVhdFiles"), ToolStripMenuItem)
            Assert.Equal("D:\", Assert.Single(unmount.DropDownItems.Cast(Of ToolStripItem)()).Text)
            unmount.DropDownItems(0).PerformClick()
        End Using
        Assert.False(File.Exists(dir & "vhd-C.vhd.img"))
    End Sub

    ' Snap Merger: the snapshot C.snp (a dynamic VHD of 2 MB blocks, block 1 with sectors 0 and 5
    ' changed) lists its one used block with 2 modified sectors (and in brackets the 1 write its log
    ' records there), and Merge writes them into C.vhd.
    <Fact>
    Public Sub SnapMerger_ListsModifiedBlocksAndMerges()
        Dim dir As String = NewDisks({16, 8, "E"})
        Dim vhd(4 * 1048576 + 511) As Byte
        Text.Encoding.ASCII.GetBytes("conectix").CopyTo(vhd, 4 * 1048576)
        vhd(4 * 1048576 + 63) = 2
        File.WriteAllBytes(dir & "C.vhd", vhd)
        Dim be = Sub(buf As Byte(), at As Integer, v As Long, n As Integer)
                     For k As Integer = 0 To n - 1
                         buf(at + k) = CByte((v >> (8 * (n - 1 - k))) And 255)
                     Next
                 End Sub
        Dim snp(2048 + 512 + 2 * 1048576 + 511) As Byte
        Text.Encoding.ASCII.GetBytes("conectix").CopyTo(snp, 0)
        be(snp, 16, 512, 8)
        Text.Encoding.ASCII.GetBytes("cxsparse").CopyTo(snp, 512)
        be(snp, 512 + 16, 1536, 8) : be(snp, 512 + 28, 2, 4) : be(snp, 512 + 32, 2 * 1048576, 4)
        be(snp, 1536, &HFFFFFFFFL, 4) : be(snp, 1540, 4, 4)
        snp(2048) = &H84
        snp(2560) = &HAB : snp(2560 + 5 * 512) = &HCD
        File.WriteAllBytes(dir & "C.snp", snp)
        ' Its log C.ezlog: a header counting 300 new blocks, and one write into the block at sector 4.
        Dim log(512 + 67) As Byte
        BitConverter.GetBytes(1).CopyTo(log, 24)
        BitConverter.GetBytes(300).CopyTo(log, 50)
        BitConverter.GetBytes(4).CopyTo(log, 512 + 20)
        File.WriteAllBytes(dir & "C.ezlog", log)
        Using merger As New EzUtilities.SnapFileAnalyzer
            merger.Show()
            CType(Friendly(merger, "CBSnapFile"), ComboBox).Text = dir & "C.snp"
            ClosingDialogs(Sub() Click(merger, "CBSnapFile_Click"))
            Assert.Equal(dir & "C.vhd", CType(Friendly(merger, "CBVhdFile"), ComboBox).Text)
            Dim row = Assert.Single(CType(Friendly(merger, "UDSSnapData"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Cast(Of Infragistics.Win.UltraWinDataSource.UltraDataRow)())
            Assert.Equal(1, CInt(row("BAT")))
            Assert.Equal("2(1)", row("Modified Blocks"))
            ClosingDialogs(Sub() Click(merger, "MergeToolStripMenuItem_Click"))
        End Using
        Dim merged As Byte() = File.ReadAllBytes(dir & "C.vhd")
        Assert.Equal(&HAB, merged(2 * 1048576))
        Assert.Equal(&HCD, merged(2 * 1048576 + 5 * 512))
        Assert.Equal(0, merged(2 * 1048576 + 512))
    End Sub

    ' Hex editor, File > Volumes > Analyze: the bit-map grid holds one byte column per byte of the view size
    ' picked (8 when it opens, then 16), beside the offset column.
    <Fact>
    Public Sub VolumeAnalyze_ShowsOneColumnPerByteOfTheViewSize()
        NewDisks({16, 8, "E"})
        Using analyze As New EzUtilities.Volumes
            analyze.Show()
            Dim columns = CType(Friendly(analyze, "UDSBitMap"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Band.Columns
            Assert.Equal(9, columns.Count)
            CType(Friendly(analyze, "CBViewSize"), ToolStripComboBox).SelectedIndex = 1
            Assert.Equal(17, columns.Count)
        End Using
    End Sub

    ' Boot preparation after a disk copy (PrepareVistaBootManager) on a target whose volume holds no
    ' boot store: nothing is dumped, and it reports Failed. So too when an earlier run's dump is still in
    ' the Boot folder: no target volume has a store path for its /set commands.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub BootPreparation_FailsWhenTheTargetHoldsNoStore(earlierDump As Boolean)
        Dim dir As String = NewDisks({16, 8, "E"}, {16, 8, "F"})
        Dim drives = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.All, False)
        Dim store As New EzUtilities.bcd With {.AppPath = dir}
        If earlierDump Then File.WriteAllText(dir & "SourceBcdData.txt", vbCrLf & "Windows Boot Manager" & vbCrLf & "--------------------" & vbCrLf & "identifier              {bootmgr}" & vbCrLf & "device                  partition=E:" & vbCrLf)
        Assert.Equal(SOLROTIA.DataType.Enums.BcdDataReturnCods.Failed, store.PrepareVistaBootManager(drives(0), drives(1)))
        Assert.False(File.Exists(dir & "ChangeVistaBootSettings.bat"))
    End Sub

End Class
