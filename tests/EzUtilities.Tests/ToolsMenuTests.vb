Imports System.Reflection
Imports DT = SOLROTIA.DataType.DataTypes
Imports Xunit
Imports T = EzUtilities.Tests.EzUtilitiesTests

' The Utility program's hex editor, DD5 image, properties, Test-menu and service entries, as 009's
' General form and its tools run them.
Public Class ToolsMenuTests

    Private Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function NewFile(size As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "tm" & Guid.NewGuid().ToString("N") & ".bin")
        IO.File.WriteAllBytes(file, Enumerable.Range(0, size).Select(Function(i) CByte((i * 7) Mod 256)).ToArray())
        Return file
    End Function

    ' A hex editor showing the first 512 bytes of file.
    Private Shared Function FileView(hex As EzUtilities.HexEditor, file As String) As DT.VolumeInformation
        Dim view As DT.VolumeInformation = Nothing
        view.DataType = DT.ViewDataTypes.FileData
        view.SymbolicName = file
        view.DataSize = 512 : view.DataSizeToView = 512 : view.MaxCapacity = CULng(New FileInfo(file).Length) : view.MaxColumns = 16
        view.OffsetDisplayMode = DT.DisplayType.HexaDecimalBased
        view.ugr = CType(T.Friendly(hex, "ugrHexEditor"), Infragistics.Win.UltraWinGrid.UltraGrid)
        view.BookMarks = New List(Of DT.Bookmark)
        view.SerachRequest = New List(Of DT.Hex_Serach)
        view.Form = hex
        view.UDSHexData = CType(T.Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource)
        Return view
    End Function

    ' Hex editor, Go to address: block 3 of a file is loaded and its first row marked as the active one;
    ' Go To > Block with Decimal chosen reads the typed 2048 as decimal (offset 2048 * 512).
    <Fact>
    Public Sub HexEditor_GoToABlockLoadsAndMarksIt()
        Dim file As String = NewFile(2049 * 512)
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = FileView(hex, file)
            view.drive = New SOLROTIA.DataType.DiskDrive(0, Path.GetTempPath(), "Physical")
            EzUtilities.HexEditor.ViewInfo = view
            CType(T.Friendly(hex, "GBGoToAddress"), GroupBox).Text = "Go to address"
            CType(T.Friendly(hex, "UosBlockVsOffset"), Infragistics.Win.UltraWinEditors.UltraOptionSet).Value = "Block"
            CType(T.Friendly(hex, "NudGoToAdrressNumber"), NumericUpDown).Value = 3
            Click(hex, "UBGoToAdrress_Click")
            Dim grid = CType(T.Friendly(hex, "ugrHexEditor"), Infragistics.Win.UltraWinGrid.UltraGrid)
            Assert.Equal("0x0000000600", grid.ActiveRow.Cells("Offset").Text)
            Assert.Equal(((1536 + 1) * 7 Mod 256).ToString("X2"), grid.ActiveRow.Cells("1").Text)
            view.drive.m_Capacity = 2049 * 512
            CType(T.Friendly(hex, "DriveToolStripMenuItem"), ToolStripMenuItem).Tag = view.drive
            T.Answering("HexEditor_Functions",
                Sub(f)
                    CType(T.Friendly(f, "UosHex_vs_decimal"), Control).Controls.OfType(Of RadioButton)().Single(Function(b) b.Text = "Decimal").PerformClick()
                    For Each typed In {"2", "20", "204", "2048"}
                        CType(T.Friendly(f, "NudStartOffset"), NumericUpDown).Controls.OfType(Of TextBox)().Single().Text = typed
                    Next
                    CType(T.Friendly(f, "UBGoToAdrress"), Button).PerformClick()
                End Sub,
                Sub() Click(hex, "BlockToolStripMenuItem_Click"))
            Assert.Equal("0x0000100000", grid.ActiveRow.Cells("Offset").Text)
        End Using
    End Sub

    ' Hex editor, Previous on the file's first page: the view stays at the start.
    <Fact>
    Public Sub HexEditor_PreviousOnTheFirstPageStaysAtTheStart()
        Using hex As New EzUtilities.HexEditor
            EzUtilities.HexEditor.ViewInfo = FileView(hex, NewFile(2048))
            Click(hex, "Main_ButtonGoToPrevious_Click")
            Assert.Equal(0UL, EzUtilities.HexEditor.ViewInfo.Offset)
            Assert.Equal("0x0000000000", CType(T.Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows(0)("Offset"))
        End Using
    End Sub

    ' Hex editor, Get Checksum of the complete file: each digest is the file's own.
    <Fact>
    Public Sub HexEditor_ChecksumsOfTheCompleteFile()
        Dim file As String = NewFile(3000)
        Dim data As Byte() = IO.File.ReadAllBytes(file)
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = FileView(hex, file)
            view.DataType = DT.ViewDataTypes.CompletePartition
            EzUtilities.HexEditor.ViewInfo = view
            Click(hex, "Get_CompleteFileChecksum_Click")
            Dim sums As String() = CType(T.Friendly(hex, "LBChecksums"), ListBox).Items.Cast(Of String)().ToArray()
            Assert.Equal(11, sums.Length)
            Assert.Equal("MD5:" & vbTab & BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(data)).Replace("-", ""), sums(2), ignoreCase:=True)
            Assert.Equal("SHA_256:" & vbTab & BitConverter.ToString(Security.Cryptography.SHA256.Create().ComputeHash(data)).Replace("-", ""), sums(4), ignoreCase:=True)
        End Using
    End Sub

    ' Hex editor, Compare: two equal files compare OK, a changed byte fails the compare.
    <Fact>
    Public Sub HexEditor_ComparesTwoFiles()
        Dim a As String = NewFile(5000), b As String = NewFile(5000)
        Using hex As New EzUtilities.HexEditor
            CType(T.Friendly(hex, "CBFile1"), ComboBox).Text = a
            CType(T.Friendly(hex, "CBFile2"), ComboBox).Text = b
            Assert.Equal({"Files Compareed OK"}, T.FormsOpenedBy(Sub() Click(hex, "UBStartCompare_Click")))
            Dim data As Byte() = IO.File.ReadAllBytes(b)
            data(4000) = CByte(data(4000) Xor 1)
            IO.File.WriteAllBytes(b, data)
            Assert.StartsWith("Comparing File Failed", Assert.Single(T.FormsOpenedBy(Sub() Click(hex, "UBStartCompare_Click"))))
        End Using
    End Sub

    ' Hex editor (Editors menu) on a disk image: it opens on the first disk's first sector; Next shows the second;
    ' Drive > Logical Volume shows the first sector of the disk's volume F: (from LBA 2).
    <Fact>
    Public Sub HexEditor_ShowsADiskImage()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "hd" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        Dim image(1048575) As Byte
        image(510) = &H55 : image(511) = &HAA : image(512 + 17) = &H3C
        image(446 + 4) = 7 : image(446 + 8) = 2 : image(446 + 12) = 100 : image(1024 + 3) = &H4E
        IO.File.WriteAllBytes(Path.Combine(disks, "disk0.img"), image)
        IO.File.WriteAllText(Path.Combine(disks, "disk0.img.info"), "letter1=F" & vbLf)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        EzUtilities.HexEditor.ViewInfo = Nothing
        Using menu As New EzUtilities.General
            Dim before = Application.OpenForms.OfType(Of EzUtilities.HexEditor)().ToList()
            Click(menu, "HexEditorToolStripMenuItem_Click")
            Using hex As EzUtilities.HexEditor = Application.OpenForms.OfType(Of EzUtilities.HexEditor)().Except(before).Single()
                Dim rows = CType(T.Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
                Assert.Equal("55", rows(31)("14"))
                Assert.Equal("AA", rows(31)("15"))
                Click(hex, "File_ButtonGoToNext_Click")
                Assert.Equal("0x0000000200", rows(0)("Offset"))
                Assert.Equal("3C", rows(1)("1"))
                Click(hex, "LogicalToolStripMenuItem_Click")
                Assert.Equal("F:\", CType(T.Friendly(hex, "CBDevices"), ComboBox).Text)
                Assert.Equal("4E", rows(0)("3"))
            End Using
        End Using
    End Sub

    ' A start-list entry picked and Start pressed on the General form.
    Private Shared Function Pick(entry As String) As List(Of String)
        Using menu As New EzUtilities.General
            menu.Show()
            Dim list As ListBox = CType(T.Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add(entry)
            list.SelectedItem = entry
            Return T.FormsOpenedBy(Sub() Click(menu, "ButtonSelectUtilityFunction_Click"))
        End Using
    End Function

    <Theory>
    <InlineData("Messages Wizard", "EzMessages")>
    <InlineData("MsgBox", "frmEzbMsgBox")>
    Public Sub StartList_ShowsTheMessage(entry As String, form As String)
        Assert.Contains(form, Pick(entry))
    End Sub

    ' Hex editor, File > Compare > Files, File > Open > First File and Second File: files that differ
    ' at byte 3000 load, and Find First Different shows block 5 with that byte's row marked; equal files compare equal.
    <Fact>
    Public Sub FilesCompare_FindsTheFirstDifferentByte()
        Dim a As String = NewFile(5000), b As String = NewFile(5000), data As Byte() = IO.File.ReadAllBytes(a)
        data(3000) = CByte(data(3000) Xor 1)
        IO.File.WriteAllBytes(b, data)
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\HexEditor\Recent Files").Close()
        Using files As New EzUtilities.FilesOpertaion
            files.FileOpertion("Files Compare")
            Dim load = Sub(name As String, file As String) files.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(files, New Object() {file, "Compare"})
            load("LoadFirstFile", a) : load("LoadSecondFile", b)
            Click(files, "File_ButtonGoToFirst_NotEqual_Click")
            Dim row = CType(T.Friendly(files, "ugrFile1"), Infragistics.Win.UltraWinGrid.UltraGrid).Rows(27)
            Assert.Equal("0x0000000BB0", row.Cells("Offset").Text)
            Assert.Equal(EzUtilities.GlobalModule.GetColor("not equal value backcolor"), row.Cells("8").Appearance.BackColor)
            load("LoadSecondFile", NewFile(5000))
            Assert.Equal("Files data is the same", CType(T.Friendly(files, "TBGlobalInfo"), ToolStripTextBox).Text)
        End Using
    End Sub

    ' Files Compare on a first run, before any recent file is kept: the tool opens with an empty
    ' recent list.
    <Fact>
    Public Sub FilesCompare_OpensBeforeAnyRecentFile()
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\SOLROTIA\HexEditor\Recent Files", False)
        Try
            Using files As New EzUtilities.FilesOpertaion
                files.FileOpertion("Files Compare")
                Assert.Empty(CType(T.Friendly(files, "RecentCompare"), ToolStripMenuItem).DropDownItems)
            End Using
        Finally
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\HexEditor\Recent Files").Close()
        End Try
    End Sub

    ' Files Compare, File > Open > First File: a 24-byte file shows in two rows, the second holding
    ' its last 8 bytes; an empty file opens with nothing to show. The view starts as in a new program.
    <Fact>
    Public Sub FilesCompare_ShowsASmallFileWhole()
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\HexEditor\Recent Files").Close()
        EzUtilities.FilesOpertaion.ViewInfo1 = Nothing
        Using files As New EzUtilities.FilesOpertaion
            files.FileOpertion("Files Compare")
            Dim load = Sub(file As String) files.GetType().GetMethod("LoadFirstFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(files, New Object() {file, "Compare"})
            load(NewFile(24))
            Dim rows = CType(T.Friendly(files, "UDSHexData_1"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
            Assert.Equal(2, rows.Count)
            Assert.Equal((23 * 7).ToString("X2"), rows(1)("7"))
            load(NewFile(0))
        End Using
    End Sub

    ' Hex editor, File > Duplicate > Volumes > File by File, volume "S:/" to "T:/" (No to formatting T:):
    ' Cancel, pressed and confirmed at the format question, stops the copy as it begins, with no success
    ' message; Start again copies every file.
    <Fact>
    Public Sub VolumeDuplication_CancelStopsTheCopy()
        Dim root As String = Path.Combine(Path.GetTempPath(), "vd" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "S:", "data"))
        For i As Integer = 1 To 300
            IO.File.WriteAllText(Path.Combine(root, "S:", "data", i & ".txt"), "file " & i)
        Next
        Dim copied = Function() If(Directory.Exists(Path.Combine(root, "T:", "data")), Directory.GetFiles(Path.Combine(root, "T:", "data")).Length, 0)
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Dim shown As New List(Of String)
        Dim cancel As Integer = 1 ' 1: Cancel is pressed at the format question, 2: it asks, 0: done
        Try
            Using files As New EzUtilities.FilesOpertaion, answer As New Timer With {.Interval = 200}
                files.FileOpertion("Duplicate Volumes (file by file)")
                CType(T.Friendly(files, "CBSourceVolume"), ComboBox).Text = "S:/"
                CType(T.Friendly(files, "CBBackupVolume"), ComboBox).Text = "T:/"
                AddHandler answer.Tick,
                    Sub()
                        Dim box = Application.OpenForms.OfType(Of EzMsgBox.frmEzbMsgBox)().LastOrDefault(Function(f) f.Visible)
                        If box Is Nothing Then Return
                        Dim text As String = box.Controls.Find("lblMessage", True)(0).Text
                        Dim press = Sub(b As String) CType(box.Controls.Find(b, True)(0), IButtonControl).PerformClick()
                        If text.StartsWith("Would you like to cancel") Then
                            cancel = 0 : press("btnYes")
                        ElseIf Not text.StartsWith("Format Volume") Then
                            shown.Add(text) : press("btnOK")
                        ElseIf cancel = 1 Then
                            cancel = 2 : files.BeginInvoke(Sub() Click(files, "UltraButton1_Click"))
                        ElseIf cancel = 0 Then
                            press("BtnNo")
                        End If
                    End Sub
                answer.Start()
                Click(files, "UBStartVolume_DuplicateFileByFileHandler")
                Dim worker = CType(T.Friendly(files, "EzFileCopy"), ComponentModel.BackgroundWorker)
                Dim waited As Stopwatch = Stopwatch.StartNew()
                While worker.IsBusy AndAlso waited.Elapsed.TotalSeconds < 60
                    Application.DoEvents()
                End While
                Assert.True(copied() < 300, copied() & " files copied after Cancel")
                Assert.Empty(shown)
                Click(files, "UBStartVolume_DuplicateFileByFileHandler")
            End Using
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
        Assert.Equal({"Duplication Successfully Completed"}, shown)
        Assert.Equal(300, copied())
    End Sub

    Private Shared Function SaveSchedule(type As String) As DT.Schedule
        Dim schedule As New DT.Schedule With {.ID = Guid.NewGuid().ToString(), .Valid = True, .IsEnabled = True, .Type = type, .Frequency = "Daily", .NextRun = Now.AddDays(1)}
        Using fs As New FileStream(SOLROTIA.DataType.GlobalModeul.AppPath & "EzBackupScheulesList.dat", FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, New List(Of DT.Schedule) From {schedule})
        End Using
        Return schedule
    End Function

    ' Request Feature: the licence's features are offered for request, for the current user.
    <Fact>
    Public Sub RequestFeature_OffersTheLicenceFeatures()
        Dim features As String() = Nothing, user As String = Nothing
        Using menu As New EzUtilities.General
            Dim list As ListBox = CType(T.Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add("Request Feature")
            list.SelectedItem = "Request Feature"
            T.Answering("FeatureRequest",
                Sub(f)
                    features = f.Controls.OfType(Of CheckedListBox)().Single().Items.Cast(Of String)().ToArray()
                    user = f.Controls.OfType(Of TextBox)().First().Text
                    f.Close()
                End Sub,
                Sub() Click(menu, "ButtonSelectUtilityFunction_Click"))
        End Using
        Assert.Contains("DeticatedBackup", features)
        Assert.Contains("FileBackupOption", features)
        Assert.Equal(Environment.UserName, user)
    End Sub

    ' Background Backup: the saved schedules are loaded (a timed one gets its reminder) and the tray icon shows.
    <Fact>
    Public Sub BackgroundBackup_LoadsTheSchedulesAndShowsTheTrayIcon()
        Dim schedule As DT.Schedule = SaveSchedule("File Backup")
        Try
            Assert.Empty(Pick("Background Backup"))
            Assert.Contains(schedule.ID, BackgroundBackup.FormService.Schedules.Select(Function(x) x.ID))
            Dim tray = CType(GetType(BackgroundBackup.FormService).Assembly.GetType("BackgroundBackup.Scheduler").GetProperty("mNotify", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing), NotifyIcon)
            Assert.True(tray.Visible)
        Finally
            IO.File.Delete(SOLROTIA.DataType.GlobalModeul.AppPath & "EzBackupScheulesList.dat")
        End Try
    End Sub

    ' Scheduling Editor: it loads the configuration itself and lists the saved schedules.
    <Fact>
    Public Sub SchedulingEditor_ListsTheSavedSchedules()
        SaveSchedule("Exact Copy")
        Dim types As String() = Nothing
        Try
            Using menu As New EzUtilities.General
                Dim list As ListBox = CType(T.Friendly(menu, "LBUtilityFunctions"), ListBox)
                list.Items.Add("Scheduling Editor")
                list.SelectedItem = "Scheduling Editor"
                T.Answering("Scheduling_Manager",
                    Sub(f)
                        types = CType(T.Friendly(f, "UDScheduls"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Cast(Of Infragistics.Win.UltraWinDataSource.UltraDataRow)().Select(Function(r) CStr(r("Backup Type"))).ToArray()
                        f.Close()
                    End Sub,
                    Sub() Click(menu, "ButtonSelectUtilityFunction_Click"))
            End Using
        Finally
            IO.File.Delete(SOLROTIA.DataType.GlobalModeul.AppPath & "EzBackupScheulesList.dat")
        End Try
        Assert.Equal({"Exact Copy"}, types)
    End Sub

    ' DD5 Image > Creat: the U-Boot, uImage and rootfs build outputs are merged into a 16 MB image
    ' erased to FF, each at its slot. The builder's share keeps them under
    ' "C:\Users\builder\Desktop\Share\OutputFiles\", which Mono reads as a file name in the working directory.
    <Fact>
    Public Sub DD5Image_CreateMergesTheBuildOutputsAtTheirSlots()
        Dim root As String = Path.Combine(Path.GetTempPath(), "dd5" & Guid.NewGuid().ToString("N"))
        Dim share As String = Path.Combine(root, "C:\Users\builder\Desktop\Share\OutputFiles\")
        Directory.CreateDirectory(root)
        ' Written under plain names, then given their Windows names (Mono's file classes would turn the backslashes into folders).
        For Each part In {"u-boot-duplidisk5_200rd_flash.bin", "uImage", "dupli_rootfs_Mix"}
            IO.File.WriteAllBytes(Path.Combine(root, part), Enumerable.Repeat(CByte(Array.IndexOf({"u-boot-duplidisk5_200rd_flash.bin", "uImage", "dupli_rootfs_Mix"}, part) + 1), 3).ToArray())
            Process.Start("mv", String.Format("""{0}"" ""{1}""", Path.Combine(root, part), share & part)).WaitForExit()
        Next
        Dim image As String = Path.Combine(root, "dd5.img")
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Try
            Using menu As New EzUtilities.General
                T.Answering("CreateDD5Image",
                    Sub(f)
                        For Each box In {"CBUbootFile", "CBUimageFile", "CBRootFsFile"}
                            CType(T.Friendly(f, box), ComboBox).Text = box
                        Next
                        CType(T.Friendly(f, "CBDestinationFile"), ComboBox).Text = image
                        Click(f, "UBCreateImage_Click")
                        f.Close()
                    End Sub,
                    Sub() Click(menu, "CreatToolStripMenuItem_Click"))
            End Using
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
        Dim data As Byte() = IO.File.ReadAllBytes(image)
        Assert.Equal(&H1000000, data.Length)
        Assert.Equal(New Byte() {1, 1, 1, &HFF}, data.Take(4))
        Assert.Equal(New Byte() {2, 2, 2, &HFF}, data.Skip(&H100000).Take(4))
        Assert.Equal(New Byte() {3, 3, 3, &HFF}, data.Skip(&H400000).Take(4))
    End Sub

    ' DD5 Image > Creat > Go with file type Base: the three build outputs become Intel hex files at
    ' their flash slots, zipped with the manifest under the builder's share. Under MONO_IOMAP Mono opens
    ' a backslash name as folders and looks names up as they are, so the outputs stand both ways.
    <Fact>
    Public Sub DD5Image_GoZipsTheBaseFilesAsHexFiles()
        Dim root As String = Path.Combine(Path.GetTempPath(), "dd5" & Guid.NewGuid().ToString("N"))
        Dim parts As String() = {"u-boot-duplidisk5_200rd_flash.bin", "uImage", "dupli_rootfs_Mix"}
        Dim share As String = Path.Combine(root, "C:", "Users", "builder", "Desktop", "Share")
        Directory.CreateDirectory(Path.Combine(share, "OutputFiles"))
        Directory.CreateDirectory(Path.Combine(share, "DD5_Base_Files"))
        For Each part In parts
            IO.File.WriteAllBytes(Path.Combine(share, "OutputFiles", part), New Byte(99) {})
            IO.File.Copy(Path.Combine(share, "OutputFiles", part), Path.Combine(root, "x"))
            Process.Start("mv", String.Format("""{0}"" ""{1}""", Path.Combine(root, "x"), Path.Combine(root, "C:\Users\builder\Desktop\Share\OutputFiles\" & part))).WaitForExit()
        Next
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Try
            Using menu As New EzUtilities.General
                T.Answering("CreateDD5Image", Sub(f)
                                                  Click(f, "btnForward_Click")
                                                  f.Close()
                                              End Sub, Sub() Click(menu, "CreatToolStripMenuItem_Click"))
            End Using
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
        Dim zip As String = {Path.Combine(root, "C:\Users\builder\Desktop\Share\DD5_Base_Files\DD5_Base_1.00.0.zip"), Path.Combine(share, "DD5_Base_Files", "DD5_Base_1.00.0.zip")}.First(AddressOf IO.File.Exists)
        Using archive As New IO.Compression.ZipArchive(IO.File.OpenRead(zip))
            Assert.Equal({"DupliDisk-5_uboot_base.hex", "DupliDisk-5_uimage_base.hex", "DupliDisk-5_rootfs_base.hex", "DD5_Base_1.00.0.txt"}, archive.Entries.Select(Function(e) e.Name))
            Using hex As New StreamReader(archive.GetEntry("DupliDisk-5_uimage_base.hex").Open())
                Assert.Equal(":020000040010EA", hex.ReadLine())
            End Using
        End Using
    End Sub

    ' DD5 Image > Show Structures: the DD5 configuration record's members in order, sizes in bytes
    ' (the signature takes the first two).
    <Fact>
    Public Sub DD5Image_ShowStructuresListsTheConfigurationRecord()
        Using menu As New EzUtilities.General
            Dim before = Application.OpenForms.OfType(Of EzUtilities.Structures)().ToList()
            Click(menu, "ShowStructuresToolStripMenuItem_Click")
            Using view As EzUtilities.Structures = Application.OpenForms.OfType(Of EzUtilities.Structures)().Except(before).Single()
                Dim rows = CType(T.Friendly(view, "UDStructuresInfo"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
                Assert.Equal([Enum].GetNames(GetType(SOLROTIA.DataType.DupliDisk5.ConfigurationMemberInfo)), rows.Select(Function(r) CStr(r("Name"))))
                Assert.Equal({"0", "2"}, {CStr(rows(0)("Offset")), CStr(rows(0)("Size"))})
            End Using
        End Using
    End Sub

    ' DD5 Image > Show Drives List Structure: the first disk's fields and values as a tree.
    <Fact>
    Public Sub DrivesListStructure_ShowsTheFirstDisksFields()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "ds" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        IO.File.WriteAllBytes(Path.Combine(disks, "disk0.img"), New Byte(1048575) {})
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Using menu As New EzUtilities.General
            Dim before = Application.OpenForms.OfType(Of EzUtilities.Structures)().ToList()
            Click(menu, "ShwoDrivesListStructureToolStripMenuItem_Click")
            Using view As EzUtilities.Structures = Application.OpenForms.OfType(Of EzUtilities.Structures)().Except(before).Single()
                Dim tree = CType(T.Friendly(view, "UTBuffer_ID"), Infragistics.Win.UltraWinTree.UltraTree)
                Dim symbolic = tree.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode)().Single(Function(n) n.Text = "SymbolicName")
                Assert.Contains("disk0.img", symbolic.Nodes(0).Text)
            End Using
        End Using
    End Sub

    ' Show Drives List Structure with no disk attached: the view opens with an empty tree.
    <Fact>
    Public Sub DrivesListStructure_ShowsAnEmptyTreeWithNoDisk()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "ds" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Using menu As New EzUtilities.General
            Dim before = Application.OpenForms.OfType(Of EzUtilities.Structures)().ToList()
            Click(menu, "ShwoDrivesListStructureToolStripMenuItem_Click")
            Using view As EzUtilities.Structures = Application.OpenForms.OfType(Of EzUtilities.Structures)().Except(before).Single()
                Assert.Equal(0, CType(T.Friendly(view, "UTBuffer_ID"), Infragistics.Win.UltraWinTree.UltraTree).Nodes.Count)
            End Using
        End Using
    End Sub

    ' Partition Tools, Properties of a disk: its signature and each partition's offset, size and type.
    <Fact>
    Public Sub DiskProperties_ShowTheDisksPartitionTable()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "dp" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        Dim image(2097151) As Byte
        BitConverter.GetBytes(&H1234567).CopyTo(image, 440)
        image(446) = &H80 : image(446 + 4) = 7
        BitConverter.GetBytes(2048).CopyTo(image, 446 + 8)
        BitConverter.GetBytes(1024).CopyTo(image, 446 + 12)
        image(510) = &H55 : image(511) = &HAA
        IO.File.WriteAllBytes(Path.Combine(disks, "disk0.img"), image)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Dim disk As SOLROTIA.DataType.DiskDrive = SOLROTIA.DataType.DiskDrive.GetDiskDrives(EzUtilities.AppType, True)(0)
        Dim signature As String = Nothing, table As String() = Nothing
        Using wizard As New EzUtilities.DiskManagerWizard
            T.Answering("Disk_Properties",
                Sub(f)
                    signature = CType(T.Friendly(f, "Disk_Signature"), Control).Text
                    table = CType(T.Friendly(f, "LBPartitions"), ListBox).Items.Cast(Of String)().ToArray()
                    f.Close()
                End Sub,
                Sub() wizard.ShowDiskProperties(New ToolStripMenuItem With {.Tag = disk}, EventArgs.Empty))
        End Using
        Assert.Equal(CStr(&H1234567), signature)
        Assert.Contains("Starting Offset  -  0:100000", table)
        Assert.Contains("Partition Size   -  0:80000", table)
        Assert.Contains("Partition Type   -  7", table)
        Assert.Contains("Boot Indicator   -  True", table)
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' Partition Tools Wizard, a FAT32 volume's Properties: its drive letter, size and place on the disk.
    <Fact>
    Public Sub VolumeProperties_ShowTheVolumesPlace()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "vp" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(disks, "E:"))
        Dim image(4194303) As Byte
        image(446 + 4) = &HC
        BitConverter.GetBytes(2048).CopyTo(image, 446 + 8)
        BitConverter.GetBytes(4096).CopyTo(image, 446 + 12)
        image(510) = &H55 : image(511) = &HAA
        IO.File.WriteAllBytes(Path.Combine(disks, "disk0.img"), image)
        IO.File.WriteAllText(Path.Combine(disks, "disk0.img.info"), "letter1=E" & vbLf & "fs1=FAT32" & vbLf)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(disks)
        Dim shown As New Dictionary(Of String, String)
        Try
            Using menu As New EzUtilities.General
                Dim list As ListBox = CType(T.Friendly(menu, "LBUtilityFunctions"), ListBox)
                list.Items.Add("Partition Tools Wizard")
                list.SelectedItem = "Partition Tools Wizard"
                Dim before = Application.OpenForms.OfType(Of EzUtilities.DiskManagerWizard)().ToList()
                Click(menu, "ButtonSelectUtilityFunction_Click")
                Using wizard As EzUtilities.DiskManagerWizard = Application.OpenForms.OfType(Of EzUtilities.DiskManagerWizard)().Except(before).Single()
                    Dim properties As ToolStripItem = AllControls(wizard).Where(Function(c) c.ContextMenuStrip IsNot Nothing).SelectMany(Function(c) c.ContextMenuStrip.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Text = "Properties")
                    T.Answering("Volume_Properties",
                        Sub(f)
                            For Each name In {"Volume_DriveLetter", "Volume_CapacityInBytes", "Volume_StatrtingOffset", "Volume_EndingOffset"}
                                shown(name) = CType(T.Friendly(f, name), Control).Text
                            Next
                            f.Close()
                        End Sub,
                        Sub() properties.PerformClick())
                End Using
            End Using
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
        Assert.Equal("E:\", shown("Volume_DriveLetter"))
        Assert.Equal(FormatNumber(4096 * 512, 0), shown("Volume_CapacityInBytes"))
        Assert.Equal("1048576 (0x100000)", shown("Volume_StatrtingOffset"))
        Assert.Equal("3145728 (0x300000)", shown("Volume_EndingOffset"))
    End Sub

    ' Test > Notification > Activation: the notice reaches the EzBackupUsers service (016's WebSupport),
    ' with the licence the host program sets up.
    <Fact>
    Public Sub TestMenu_NotificationReachesTheUsersService()
        Dim start As Date = Now.AddSeconds(-1)
        Licensing.LincenseInfo.IndentifyLicenseSchem(SOLROTIA.DataType.Enums.ProductsType.EzBackup, SOLROTIA.DataType.DupliDisk5.Duplication_ProductsLine.None)
        Using menu As New EzUtilities.General
            Click(menu, "ActivationToolStripMenuItem_Click")
        End Using
        Dim users = Directory.GetFiles(Path.Combine(EzUtilitiesTests.Data, "users"), "*.xml").Where(Function(f) IO.File.GetLastWriteTime(f) >= start)
        Assert.Contains(users, Function(f) IO.File.ReadAllText(f).Contains("<Notification Type=""Activation"""))
    End Sub

    ' Test > Reload Disk: disk 1 is restarted through 012's DevCon and the devcon tool; with no disk 1 it says so.
    <Theory>
    <InlineData(2, "")>
    <InlineData(1, "Realod Failed  Disk ->1")>
    Public Sub TestMenu_ReloadDiskRestartsDiskOne(count As Integer, message As String)
        Dim disks As String = Path.Combine(Path.GetTempPath(), "rl" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        For i As Integer = 0 To count - 1
            IO.File.WriteAllBytes(Path.Combine(disks, "disk" & i & ".img"), New Byte(1048575) {})
        Next
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Dim tools As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ToolsMenuTests).Assembly.Location), "../../../../../stubs/Tools"))
        If Not Environment.GetEnvironmentVariable("PATH").Contains(tools) Then Environment.SetEnvironmentVariable("PATH", tools & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Using menu As New EzUtilities.General
            Dim shown As List(Of String) = T.FormsOpenedBy(Sub() Click(menu, "RealoadDiskToolStripMenuItem_Click"))
            Assert.Equal(If(message = "", New String() {}, {message}), shown)
        End Using
    End Sub

End Class
