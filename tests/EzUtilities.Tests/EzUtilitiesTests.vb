Imports System.Reflection
Imports DT = SOLROTIA.DataType.DataTypes
Imports Xunit

' The Utility program's jobs as its start list and menus run them (009's General form).
Public Class EzUtilitiesTests

    Friend Const Data As String = "/tmp/suite-servers"

    Shared Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim here As String = Path.GetDirectoryName(GetType(EzUtilitiesTests).Assembly.Location)
        Process.Start("sh", Path.GetFullPath(Path.Combine(here, "../../../../../stubs/Servers/start.sh")) & " " & Data).WaitForExit()
    End Sub

    Private Shared Sub Choose(combo As ComboBox, text As String)
        combo.Items.Add(text)
        combo.SelectedItem = text
    End Sub

    Friend Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Runs act; every form it opens, modal or not, is recorded by type name and closed (a few ticks
    ' after it appears, so a dialog is in its modal loop by then).
    Friend Shared Function FormsOpenedBy(act As Action) As List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New Dictionary(Of Form, Integer)
        Dim opened As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
                    seen(f) = If(seen.ContainsKey(f), seen(f), 0) + 1
                    If seen(f) = 5 Then opened.Add(If(f.GetType().Name = "MessageBoxForm", CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)), f.GetType().Name)) : before.Add(f) : f.Close()
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
            opened.Add(f.GetType().Name)
            f.Close()
        Next
        Return opened
    End Function

    <Theory>
    <InlineData("Jornaling/Exclude Files", "Journaling")>
    <InlineData("Signature Wizard", "Signature")>
    <InlineData("Partition Tools Wizard", "DiskManagerWizard")>
    <InlineData("Statistic Editor", "Statistics")>
    <InlineData("MIVEZO Support", "DD4Support")>
    <InlineData("Scheduling Editor", "Scheduling_Manager")>
    <InlineData("VHD Support", "VhdWizard")>
    <InlineData("EzWatch Wizard", "Watch")>
    <InlineData("Oem License Control", "OemManger")>
    <InlineData("Coupon Editor", "Coupons")>
    <InlineData("Configuration Editor", "Configuration")>
    <InlineData("Updates Wizard", "Updates_Manager")>
    <InlineData("Passthru", "PassTru")>
    <InlineData("Request Feature", "FeatureRequest")>
    <InlineData("Snap Merger", "SnapFileAnalyzer")>
    Public Sub StartList_EntryOpensItsTool(entry As String, tool As String)
        Using menu As New EzUtilities.General
            menu.Show()
            Dim list As ListBox = CType(Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add(entry)
            list.SelectedItem = entry
            Dim handler As MethodInfo = GetType(EzUtilities.General).GetMethod("ButtonSelectUtilityFunction_Click", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim opened As List(Of String) = FormsOpenedBy(Sub() handler.Invoke(menu, New Object() {Nothing, EventArgs.Empty}))
            Assert.Contains(tool, opened)
        End Using
    End Sub

    ' Coupon Editor, Verify: the coupon service is asked for the coupon of the build, licence type and
    ' category shown (Verify makes nothing of the answer, so the request is what can be seen). The
    ' service's address is pointed at a relay here that keeps the request and passes it to the stand-in.
    <Fact>
    Public Sub CouponEditor_VerifyAsksTheCouponService()
        Dim build As New DT.OemSubAccount With {.Build = "Hex_Editor", .Coupon = New List(Of DT.CouponDetails) From {New DT.CouponDetails With {.Category = "Bundle", .Code = "HX-1"}}}
        Dim licence As New DT.License_Type With {.LicenseSchem = DT.LisenceScheme.SoftwareKey, .BuildType = New List(Of DT.OemSubAccount) From {build}}
        Dim oems As New List(Of DT.OemAccount) From {New DT.OemAccount With {.Name = "SOLROTIA", .License_Type = New List(Of DT.License_Type) From {licence}}}
        Using fs As New FileStream(EzUtilities.GlobalModule.AllowedFeatursList, FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, oems)
        End Using
        Dim settings As System.Configuration.SettingsBase = CType(GetType(EzUtilities.General).Assembly.GetType("EzUtilities.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.SettingsBase)
        Const Key As String = "EzMigration_WebServices_CouponsManager_CouponsManager"
        Dim service As String = CStr(settings(Key))
        Dim port As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        port.Start()
        Dim relay As New Net.HttpListener
        relay.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", CType(port.LocalEndpoint, Net.IPEndPoint).Port))
        port.Stop()
        relay.Start()
        Dim sent As XElement = Nothing
        relay.BeginGetContext(
            Sub(ar)
                Dim ctx As Net.HttpListenerContext = relay.EndGetContext(ar)
                Dim body As Byte() = New BinaryReader(ctx.Request.InputStream).ReadBytes(CInt(ctx.Request.ContentLength64))
                sent = XElement.Load(New MemoryStream(body))
                Using wc As New Net.WebClient
                    wc.Headers("Content-Type") = ctx.Request.ContentType
                    wc.Headers("SOAPAction") = ctx.Request.Headers("SOAPAction")
                    Dim answer As Byte() = wc.UploadData(service, body)
                    ctx.Response.ContentType = wc.ResponseHeaders("Content-Type")
                    ctx.Response.OutputStream.Write(answer, 0, answer.Length)
                End Using
                ctx.Response.Close()
            End Sub, Nothing)
        settings(Key) = relay.Prefixes.Single() & "CouponsManager.asmx"
        Try
            Using editor As New EzUtilities.Coupons
                editor.Show()
                GetType(EzUtilities.Coupons).GetMethod("BtnVerify_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor, New Object() {Nothing, EventArgs.Empty})
            End Using
        Finally
            settings(Key) = service
            relay.Close()
        End Try
        Assert.NotNull(sent)
        Dim asked As XElement = sent.Descendants().Single(Function(x) x.Name.LocalName = "RequestCoupon")
        Assert.Equal(New String() {"Hex_Editor", "SoftwareKey", "Bundle"}, {"EzBackupBuild", "LicenseType", "Catagory"}.Select(Function(n) asked.Elements().Single(Function(x) x.Name.LocalName = n).Value))
    End Sub

    ' Functions > File Duplicator, then Compare: a volume is copied file by file to another, and the
    ' compare logs the target's missing file and the file whose bytes differ. The volumes are the
    ' folders "S:/" and "T:/" (a volume root is the path's first three characters). Compare > Files,
    ' opened first, finds b.bin differing from S:\a.txt; Duplicate > File copies S:\a.txt into the
    ' folder dest, and Compare > Files finds the copy equal.
    <Fact>
    Public Sub FileDuplicatorAndCompare_CopyAVolumeAndLogItsDifferences()
        Dim root As String = Path.Combine(Path.GetTempPath(), "dup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "S:", "docs"))
        File.WriteAllText(Path.Combine(root, "S:", "a.txt"), "alpha")
        File.WriteAllBytes(Path.Combine(root, "S:", "docs", "b.bin"), New Byte() {1, 2, 3, 4})
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Try
            Using menu As New EzUtilities.General
                menu.DuplicateAllFiles("S:/", "T:/")
                Assert.Equal("alpha", File.ReadAllText(Path.Combine(root, "T:", "a.txt")))
                Assert.Equal(New Byte() {1, 2, 3, 4}, File.ReadAllBytes(Path.Combine(root, "T:", "docs", "b.bin")))

                File.Delete(Path.Combine(root, "T:", "a.txt"))
                File.WriteAllBytes(Path.Combine(root, "T:", "docs", "b.bin"), New Byte() {1, 2, 9, 4})
                File.WriteAllText(EzUtilities.GlobalModule.CompareErrors, "")
                menu.ComapreAllFiles("S:/", "T:/")

                Dim press = Sub(handler As String) GetType(EzUtilities.General).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, New Object() {Nothing, EventArgs.Empty})
                ' Compare > Files opened first: File-2's box is the one at its place, over the disabled target volume's.
                press("FilesToolStripMenuItem_Click")
                Dim file2 = CType(Friendly(menu, "CBFile2"), ComboBox)
                Assert.Same(file2, file2.Parent.GetChildAtPoint(New Drawing.Point(file2.Left + 5, file2.Top + 5)))
                Choose(CType(Friendly(menu, "CBFile1"), ComboBox), "S:\a.txt")
                Choose(file2, "S:\docs\b.bin")
                Assert.Equal({"Comparing File Failed with Status -> 38"}, FormsOpenedBy(Sub() press("UBCompareFiles_Click")))
                Directory.CreateDirectory("dest")
                press("FileToolStripMenuItem1_Click")
                Choose(file2, "dest")
                press("UBCompareFiles_Click")
                Assert.Equal("alpha", File.ReadAllText(Path.Combine(root, "dest", "a.txt")))
                press("FilesToolStripMenuItem_Click")
                Choose(file2, "dest\a.txt")
                Assert.Equal({"Files Compareed OK"}, FormsOpenedBy(Sub() press("UBCompareFiles_Click")))
            End Using
            Assert.Contains("a.txt", File.ReadAllText(EzUtilities.GlobalModule.TargetMissingFiles))
            Assert.DoesNotContain("b.bin", File.ReadAllText(EzUtilities.GlobalModule.TargetMissingFiles))
            Assert.Contains("b.bin", File.ReadAllText(EzUtilities.GlobalModule.CompareErrors))
            Assert.DoesNotContain("a.txt", File.ReadAllText(EzUtilities.GlobalModule.CompareErrors))
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
    End Sub

    ' Duplicator > Volume: each file of the volume "S:/" is copied to "T:/" once and counted once, a
    ' hidden file too, so the count ends at the volume's file total and the progress at 100.
    <Fact>
    Public Sub FileDuplicator_CopiesAndCountsEachFileOnce()
        Dim root As String = Path.Combine(Path.GetTempPath(), "dup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "S:", "docs"))
        File.WriteAllText(Path.Combine(root, "S:", "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(root, "S:", ".hidden"), "h")
        File.WriteAllText(Path.Combine(root, "S:", "docs", "b.txt"), "beta")
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Try
            Dim progress, current, total As Integer
            Dim inProgress As String = ""
            Using copier As New EzUtilities.FileDuplicator
                copier.DuplicateAllFiles(progress, inProgress, "S:/", "T:/", False, current, total)
                Assert.Equal(3, copier.FilesCopied)
            End Using
            Assert.Equal({3, 3, 100}, {current, total, progress})
            Assert.Equal("beta", File.ReadAllText(Path.Combine(root, "T:", "docs", "b.txt")))
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
    End Sub

    ' Functions > Volume Compare: a file of a top-level folder that differs, and one that is missing
    ' on the target, are each logged once.
    <Fact>
    Public Sub VolumeCompare_LogsEachFileOfAFolderOnce()
        Dim root As String = Path.Combine(Path.GetTempPath(), "cmp-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "S:", "docs"))
        Directory.CreateDirectory(Path.Combine(root, "T:", "docs"))
        File.WriteAllBytes(Path.Combine(root, "S:", "docs", "b.bin"), New Byte() {1, 2, 3, 4})
        File.WriteAllBytes(Path.Combine(root, "T:", "docs", "b.bin"), New Byte() {1, 2, 9, 4})
        File.WriteAllText(Path.Combine(root, "S:", "docs", "c.txt"), "gamma")
        Dim here As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(root)
        Try
            File.WriteAllText(EzUtilities.GlobalModule.CompareErrors, "")
            Using menu As New EzUtilities.General
                menu.ComapreAllFiles("S:/", "T:/")
            End Using
            Dim count = Function(log As String, name As String) File.ReadAllLines(log).Count(Function(l) l.Contains(name))
            Assert.Equal(1, count(EzUtilities.GlobalModule.CompareErrors, "b.bin"))
            Assert.Equal(1, count(EzUtilities.GlobalModule.TargetMissingFiles, "c.txt"))
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
    End Sub

    ' Hex editor on a file: Next shows the file's second 512-byte block (offset labels and bytes),
    ' and a bookmark set on a byte is kept in the bookmarks file and given back to the file's view.
    <Fact>
    Public Sub HexEditor_PagesAFileAndKeepsItsBookmarks()
        Dim file As String = Path.Combine(Path.GetTempPath(), "hex-" & Guid.NewGuid().ToString("N"), "data.bin")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 7) Mod 256)).ToArray())
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = Nothing
            view.DataType = DT.ViewDataTypes.FileData
            view.SymbolicName = file
            view.DataSize = 512 : view.DataSizeToView = 512 : view.MaxCapacity = 2048 : view.MaxColumns = 16
            view.OffsetDisplayMode = DT.DisplayType.HexaDecimalBased
            view.ugr = CType(Friendly(hex, "ugrHexEditor"), Infragistics.Win.UltraWinGrid.UltraGrid)
            view.BookMarkListBox = CType(Friendly(hex, "LBBookMarks"), ListBox)
            view.BookMarks = New List(Of DT.Bookmark)
            view.SerachRequest = New List(Of DT.Hex_Serach)
            view.Form = hex
            EzUtilities.HexEditor.ViewInfo = view
            hex.DiskDataBuffer = New Byte(511) {}
            GetType(EzUtilities.HexEditor).GetMethod("File_ButtonGoToNext_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(hex, New Object() {Nothing, EventArgs.Empty})

            Dim rows = CType(Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
            Assert.Equal(32, rows.Count)
            Assert.Equal("0x0000000200", rows(0)("Offset"))
            Assert.Equal(((512 + 17) * 7 Mod 256).ToString("X2"), rows(1)("1"))

            Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\HexEditor").SetValue("InstallDir", Path.GetDirectoryName(file) & Path.DirectorySeparatorChar)
            Dim mark As New DT.Bookmark With {.offset = 530, .value = CUInt((530 * 7) Mod 256)}
            view = EzUtilities.HexEditor.ViewInfo
            view.PendingBookmark = mark
            hex.Add_BookMark_Click(New ToolStripMenuItem With {.Tag = view}, EventArgs.Empty)
            hex.Save_BookMark_Click(Nothing, EventArgs.Empty)
        End Using
        Dim reopened As New DT.VolumeInformation With {.SymbolicName = file}
        Dim marks As New DT.HexBookMarks
        EzUtilities.GlobalModule.LoadHexEdittorBookMarks(reopened, marks)
        Assert.Equal(530UL, Assert.Single(reopened.BookMarks).offset)
    End Sub

    ' Updates Wizard, New release: the updates root lists its versions, the next version is named
    ' after the newest, and Build compares the new build with that release (a changed size, a file
    ' the release lacks).
    <Fact>
    Public Sub UpdatesWizard_BuildComparesTheNewBuildWithTheLastRelease()
        Dim root As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        Dim released As String = root & "updates/Versions/5.0.7/Released Files/EzBackup 5.0/"
        Dim build As String = root & "build/EzBackup 5.0/"
        Directory.CreateDirectory(released) : Directory.CreateDirectory(build)
        File.WriteAllText(root & "updates/Versions/5.0.7/Setup.exe", "setup")
        For Each f In {released & "same.cfg", build & "same.cfg", released & "grown.cfg"}
            File.WriteAllText(f, "v1")
        Next
        File.WriteAllText(build & "grown.cfg", "v1 and more")
        File.WriteAllText(build & "added.cfg", "new")
        Using wizard As New EzUtilities.Updates_Manager
            wizard.UpdatesPath = root & "updates/"
            wizard.LocalUpdatePath = root & "build/EzBackup 5.0"
            wizard.Show()
            Assert.Contains(root & "updates/", CType(Friendly(wizard, "CBUpdatesPath"), ComboBox).Items.Cast(Of String)())
            GetType(EzUtilities.Updates_Manager).GetMethod("NewToolStripMenuItem_Click_1", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal("5.0.8", CType(Friendly(wizard, "CBNextVersion"), ComboBox).Text)
            Assert.Equal("5.0.7", CType(Friendly(wizard, "CBPriviousVersions"), ComboBox).Text)
            GetType(EzUtilities.Updates_Manager).GetMethod("btnBuild_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Dim report As String = CType(Friendly(wizard, "TBProcess"), TextBox).Text.Replace("\", "/").Replace("//", "/")
            Assert.Contains("Size -> " & build & "grown.cfg", report)
            Assert.Contains("Missing File -> " & build & "added.cfg", report)
            Assert.DoesNotContain("same.cfg", report)
        End Using
    End Sub

    ' Updates Wizard, New release: Create copies each changed file of the new build into the
    ' release's "Modified Files\Files" folder, whose path it then cuts off to find the file in the build.
    <Fact>
    Public Sub UpdatesWizard_NewReleasePlacesChangedFilesInItsModifiedFilesFolder()
        Dim root As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(root & "updates/Versions/5.0.7")
        Using wizard As New EzUtilities.Updates_Manager
            wizard.UpdatesPath = root & "updates/"
            wizard.LocalUpdatePath = root & "build/EzBackup 5.0"
            wizard.Show()
            GetType(EzUtilities.Updates_Manager).GetMethod("NewToolStripMenuItem_Click_1", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Dim place As Object = GetType(EzUtilities.Updates_Manager).GetMethod("GetNewFilePath", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {root & "build/EzBackup 5.0/grown.cfg"})
            Assert.Equal(root & "updates/Versions/5.0.8/Modified Files/Files", CStr(place).Replace("\", "/").TrimEnd("/"c))
        End Using
    End Sub

    ' Updates Wizard, Compare Versions: with no drive holding the target location it lists the updates
    ' root's versions; Compare goes down the source version's folders to their files and reports each
    ' difference once, however often it runs.
    <Fact>
    Public Sub UpdatesWizard_CompareReportsFilesOfSubfoldersOnce()
        Dim root As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(root & "updates/Versions/5.0.7")
        For Each side In {"new/", "released/"}
            Directory.CreateDirectory(root & side & "EzBackup 5.0/Drivers")
            File.WriteAllText(root & side & "EzBackup 5.0/Drivers/disk.cfg", side)
        Next
        Using wizard As New EzUtilities.Updates_Manager
            wizard.UpdatesPath = root & "updates/"
            wizard.Show()
            GetType(EzUtilities.Updates_Manager).GetMethod("CompareVersionsToolStripMenuItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal("5.0.7", CType(Friendly(wizard, "CB_Comapre_Versions"), ComboBox).Text)
            Dim source = CType(Friendly(wizard, "UTree_Compare_FTP"), Infragistics.Win.UltraWinTree.UltraTree)
            source.Tag = root & "new/"
            CType(Friendly(wizard, "UTree_Compare_Local"), Infragistics.Win.UltraWinTree.UltraTree).Tag = root & "released/"
            wizard.PopulateVestionPath(root & "new/", source)
            For i = 1 To 2
                GetType(EzUtilities.Updates_Manager).GetMethod("BtnCompare_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Next
            Assert.Equal("Size -> " & root & "new/EzBackup 5.0/Drivers/disk.cfg" & vbNewLine, CType(Friendly(wizard, "TBUnComparedFiles"), TextBox).Text)
        End Using
    End Sub

    ' Updates Wizard, Update: releases without EzBackup.exe have no release date; Update says so
    ' and can be pressed again.
    <Fact>
    Public Sub UpdatesWizard_UpdateWithoutReleaseDateSaysSoAndStaysUsable()
        Dim root As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        For Each version In {"5.0.7", "5.0.8"}
            Directory.CreateDirectory(root & "updates/Versions/" & version & "/Released Files/EzBackup 5.0")
        Next
        Using wizard As New EzUtilities.Updates_Manager
            wizard.UpdatesPath = root & "updates/"
            wizard.Show()
            GetType(EzUtilities.Updates_Manager).GetMethod("UpdateToolStripMenuItem_Click_1", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
            Dim opened As List(Of String) = FormsOpenedBy(Sub() GetType(EzUtilities.Updates_Manager).GetMethod("BtnUpdate_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty}))
            Assert.Contains("Date", Assert.Single(opened))
            Assert.True(CType(Friendly(wizard, "BtnUpdate"), Control).Enabled)
        End Using
    End Sub

    ' Updates Wizard, Global File > View and Editors > Modified Files: the global list and a release's
    ' modified-files list as the wizard writes them load; a file of either holding a Hashtable is
    ' refused as it is read, with the reader's message.
    <Fact>
    Public Sub UpdatesWizard_RefusesListsOfAnotherType()
        Dim root As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(root & "other")
        Dim release As New DT.EzUpdatesInfo With {.TotalFiles = 1, .ModifiedFilesList = New List(Of DT.EzFilesVersions) From {New DT.EzFilesVersions With {.Name = "EzBackup.exe", .Version = "5.0.8"}}}
        Dim history As New DT.UpdateHistory With {.CurrentRelease = 508, .Releases = New List(Of DT.EzUpdatesInfo) From {release}}
        Using wizard As New EzUtilities.Updates_Manager
            wizard.Show()
            Dim handler = Function(name As String) CType(Sub() GetType(EzUtilities.Updates_Manager).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty}), Action)
            GetType(EzUtilities.Updates_Manager).GetMethod("SaveGlobalFilesList", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {root, history})
            GetType(EzUtilities.Updates_Manager).GetMethod("SaveModifiedFilesListChanges", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {root & "ModifiedList.dat", release})
            Saved(root & "other/GlobalModifiedList.dat", New Hashtable From {{"CurrentRelease", 508}})
            Saved(root & "other/ModifiedList.dat", New Hashtable From {{"TotalFiles", 1}})
            Assert.Empty(OpeningFile(root & "GlobalModifiedList.dat", handler("ViewToolStripMenuItem1_Click")))
            Assert.Equal({"Unexpected type in data file: System.Collections.Hashtable"}, OpeningFile(root & "other/GlobalModifiedList.dat", handler("ViewToolStripMenuItem1_Click")))
            Assert.Equal({"FileUpdateEditor"}, OpeningFile(root & "ModifiedList.dat", handler("ModifiedFilesToolStripMenuItem_Click")))
            Assert.Equal({"Unexpected type in data file: System.Collections.Hashtable"}, OpeningFile(root & "other/ModifiedList.dat", handler("ModifiedFilesToolStripMenuItem_Click")))
        End Using
    End Sub

    ' The Editors menu opens its tools.
    <Theory>
    <InlineData("HexEditorToolStripMenuItem_Click", "HexEditor")>
    <InlineData("DiskManagerToolStripMenuItem_Click", "DiskManagerWizard")>
    Public Sub EditorsMenu_OpensItsTool(handler As String, tool As String)
        Using menu As New EzUtilities.General
            Dim opened As List(Of String) = FormsOpenedBy(Sub() GetType(EzUtilities.General).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, New Object() {Nothing, EventArgs.Empty}))
            Assert.Contains(tool, opened)
        End Using
    End Sub

    ' Journaling: each snapshot folder ("date time") of the journaling folder is a restore point
    ' on the calendar, which spans the first to the last.
    <Fact>
    Public Sub Journaling_ShowsTheSnapshotFoldersOnTheCalendar()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "jr" & Guid.NewGuid().ToString("N"))
        For Each snapshot In {"2013-05-04 10-30-00", "2013-05-06 08-00-00", "notes"}
            Directory.CreateDirectory(Path.Combine(folder, snapshot))
        Next
        Dim settings As Object = GetType(EzUtilities.Journaling).Assembly.GetType("EzUtilities.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim previous As Object = settings("JournalingFolder")
        settings("JournalingFolder") = folder
        Try
            Using journal As New EzUtilities.Journaling
                journal.Show()
                Assert.Equal({New Date(2013, 5, 4, 10, 30, 0), New Date(2013, 5, 6, 8, 0, 0)}, journal.RestorePoints.Select(Function(p) p.RestoreDate).OrderBy(Function(d) d))
                Dim calendar = CType(Friendly(journal, "UCalendarRestoerPointInfo"), Infragistics.Win.UltraWinSchedule.UltraCalendarInfo)
                Assert.Equal(2, calendar.Appointments.Count)
                Assert.Equal(New Date(2013, 5, 4, 10, 30, 0), calendar.MinDate)
                Assert.Equal(New Date(2013, 5, 6, 8, 0, 0), calendar.MaxDate)
            End Using
        Finally
            settings("JournalingFolder") = previous
        End Try
    End Sub

    Private Shared Function Texts(nodes As Infragistics.Win.UltraWinTree.UltraTreeNodesCollection) As IEnumerable(Of String)
        Return nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode)().SelectMany(Function(n) {n.Text}.Concat(Texts(n.Nodes)))
    End Function

    ' Configuration Editor: a configuration file saved by 004 is shown as a tree of its settings
    ' beside a tree of their values.
    <Fact>
    Public Sub ConfigurationEditor_ShowsAConfigurationFileAsATree()
        Dim folders = {"src", "bak"}.Select(Function(n) Path.Combine(Path.GetTempPath(), "cfg" & Guid.NewGuid().ToString("N"), n) & Path.DirectorySeparatorChar).ToArray()
        Dim src As New SOLROTIA.DataType.DiskDrive(0, folders(0), "Physical") With {.SymbolicName = "\\?\src"}
        Dim bak As New SOLROTIA.DataType.DiskDrive(1, folders(1), "Physical") With {.SymbolicName = "\\?\bak"}
        For Each f In folders
            Directory.CreateDirectory(f)
        Next
        Dim config As New SOLROTIA.DataType.ConfigurationSetting.EzConfiguration With {.SourceDrive = src, .BackupDrive = bak, .Version = "5.0.7", .User = "ann",
            .BackupMode = SOLROTIA.DataType.GlobalModeul.BackupModes.FileBackup, .ImageType = SOLROTIA.DataType.Enums.DedicationModes.DedicatedDrive, .IsValidConfiguration = True}
        SOLROTIA.DataType.ConfigurationSetting.Save(config, New SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, True)
        Dim file As String = src.FirstDriveLetter & SOLROTIA.DataType.GlobalModeul.ConfigurationFile
        Using editor As New EzUtilities.Configuration
            editor.Show()
            Dim files As ComboBox = CType(Friendly(editor, "CBConfigurationFilesList"), ComboBox)
            files.Items.Add(file)
            Dim boxes As List(Of String) = FormsOpenedBy(Sub() files.SelectedItem = file)
            Assert.Empty(boxes)
            Dim names As List(Of String) = Texts(CType(Friendly(editor, "UTConfiguration"), Infragistics.Win.UltraWinTree.UltraTree).Nodes).ToList()
            Dim values As List(Of String) = Texts(CType(Friendly(editor, "UTConfigurationValues"), Infragistics.Win.UltraWinTree.UltraTree).Nodes).ToList()
            Assert.Contains(file, names)
            Assert.Contains("Version", names)
            Assert.Contains("5.0.7", values)
            Assert.Contains("ann", values)
        End Using
    End Sub

    ' Writes value to a new file, as the program's data files are written.
    Private Shared Function Saved(file As String, value As Object) As String
        Using fs As New FileStream(file, FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, value)
        End Using
        Return file
    End Function

    ' A copy of the data file's contents, read back as the program wrote them.
    Private Shared Function Copied(Of T)(file As String) As T
        Using fs As New FileStream(file, FileMode.Open)
            Return CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), T)
        End Using
    End Function

    ' Configuration Editor and the configuration file box of the menu: a configuration of two disks
    ' saved by 004 (its drives with their pictures) loads in both, and one whose drive letters also
    ' hold a Uri is refused as it is read, with each reader's message.
    <Fact>
    Public Sub ConfigurationFile_HoldingAnotherTypeIsRefusedByItsReaders()
        Dim dir As String = DiskToolsTests.NewDisks({64, 32, "E"}, {64, 32, "F"})
        Dim d = SOLROTIA.DataType.GlobalModeul.SystemDisks
        Dim config As New SOLROTIA.DataType.ConfigurationSetting.EzConfiguration With {.SourceDrive = d(0), .BackupDrive = d(1), .User = "ann", .IsValidConfiguration = True}
        SOLROTIA.DataType.ConfigurationSetting.Save(config, New SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, True)
        Dim file As String = dir & "E:/" & SOLROTIA.DataType.GlobalModeul.ConfigurationFile
        Dim other = Copied(Of SOLROTIA.DataType.ConfigurationSetting.EzConfiguration)(file)
        other.SourceDrive.m_DriveLetters.Add(New Uri("http://example.com/"))
        Dim otherFile As String = Saved(dir & "Other.dat", other)
        Using editor As New EzUtilities.Configuration
            editor.Show()
            Dim files As ComboBox = CType(Friendly(editor, "CBConfigurationFilesList"), ComboBox)
            files.Items.AddRange({file, otherFile})
            Assert.Empty(FormsOpenedBy(Sub() files.SelectedItem = file))
            Assert.Equal({"Unexpected type in data file: System.Uri"}, FormsOpenedBy(Sub() files.SelectedItem = otherFile))
        End Using
        Using menu As New EzUtilities.General
            Dim open As Action = Sub() GetType(EzUtilities.General).GetMethod("CBConfigurationFile_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, New Object() {Nothing, EventArgs.Empty})
            Assert.Empty(OpeningFile(file, open))
            Assert.Contains("User Name->ann", CType(Friendly(menu, "LBConfigurationItems"), ListBox).Items.Cast(Of String)())
            Assert.Equal({"Error Reading Configuration File -> Unexpected type in data file: System.Uri"}, OpeningFile(otherFile, open))
        End Using
    End Sub

    ' View User Drives List: a user's drives list (the drives as 017's report writes them) is read,
    ' and one whose drive letters also hold a Uri is refused as it is read.
    <Fact>
    Public Sub ViewUserDrivesList_RefusesAListHoldingAnotherType()
        Dim dir As String = DiskToolsTests.NewDisks({64, 32, "E"})
        Dim file As String = Saved(dir & "DrivesList.dat", SOLROTIA.DataType.GlobalModeul.SystemDisks)
        Dim other = Copied(Of List(Of SOLROTIA.DataType.DiskDrive))(file)
        other(0).m_DriveLetters.Add(New Uri("http://example.com/"))
        Dim otherFile As String = Saved(dir & "Other.dat", other)
        Using menu As New EzUtilities.General
            Dim list As ListBox = CType(Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add("View User Drives List")
            list.SelectedItem = "View User Drives List"
            Dim start As Action = Sub() GetType(EzUtilities.General).GetMethod("ButtonSelectUtilityFunction_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, New Object() {Nothing, EventArgs.Empty})
            Assert.Empty(OpeningFile(file, start))
            Dim refused As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(Sub() OpeningFile(otherFile, start))
            Assert.Equal("Unexpected type in data file: System.Uri", Assert.IsType(Of Runtime.Serialization.SerializationException)(refused.InnerException).Message)
        End Using
    End Sub

    ' Statistic Editor: every user's statistics file of the folder is listed by its user ID, with
    ' the user's details and backups.
    <Fact>
    Public Sub StatisticEditor_ListsTheUsersStatisticsFiles()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "st" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim backup As New LogsWizard.WebServices.EzBackupUsers.Detail With {.Time = New Date(2013, 5, 5, 10, 0, 0), .Type = "Image", .SourceID = "S1", .TargetID = "T1", .Count = 3}
        Dim record As New LogsWizard.WebServices.EzBackupUsers.Statistic With {.UserName = "Ann Lee", .UserEmail = "ann@example.com", .InstallTime = "2013-05-04", .Details = {backup}}
        Using fs As New FileStream(Path.Combine(folder, "U17_statistics.dat"), FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, record)
        End Using
        Using editor As New EzUtilities.Statistics
            Assert.Contains("Statistics", FormsOpenedBy(Sub() editor.ViewAllRecord(folder & Path.DirectorySeparatorChar)))
            Assert.Equal({"U17"}, CType(Friendly(editor, "CBUserID"), ComboBox).Items.Cast(Of String)())
            Assert.Equal("Ann Lee", CType(Friendly(editor, "TBUserName"), TextBox).Text)
            Dim rows = CType(Friendly(editor, "UDSStatistics"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
            Assert.Equal("Image", Assert.Single(rows)("Backup Type"))
        End Using
    End Sub

    ' Statistic Editor: a statistics file holding a Hashtable is refused as it is read, both in the
    ' folder (beside a user's file, which is still listed) and when loaded with Browse.
    <Fact>
    Public Sub StatisticEditor_RefusesAStatisticsFileOfAnotherType()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "st" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Saved(folder & "U17_statistics.dat", New LogsWizard.WebServices.EzBackupUsers.Statistic With {.UserName = "Ann Lee", .Details = {}})
        Dim other As String = Saved(folder & "X9_statistics.dat", New Hashtable From {{"UserName", "Ann Lee"}})
        Using editor As New EzUtilities.Statistics
            Assert.Equal({"The following statistics files could not be read:" & Environment.NewLine & "X9_statistics.dat", "Statistics"}, FormsOpenedBy(Sub() editor.ViewAllRecord(folder)))
            Assert.Equal({"U17"}, CType(Friendly(editor, "CBUserID"), ComboBox).Items.Cast(Of String)())
            Dim browse As Action = Sub() GetType(EzUtilities.Statistics).GetMethod("ButtonLoadStatistic_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal({"The statistics file could not be loaded: Unexpected type in data file: System.Collections.Hashtable"}, OpeningFile(other, browse))
            Assert.Equal({"U17"}, CType(Friendly(editor, "CBUserID"), ComboBox).Items.Cast(Of String)())
        End Using
    End Sub

    ' Oem License Control, first start: with no OEM matrix yet, each OEM gets its builds under both
    ' licence schemes, every build with the features of the setup folder's list and the generic
    ' coupons, and the matrix is saved as AllowedFeaturs.dat, the list 016's licence schemes read; a feature added
    ' below the rows is saved with its build.
    <Fact>
    Public Sub OemLicenseControl_BuildsAndSavesTheDefaultOemMatrix()
        Dim setup As String = Path.Combine(Path.GetTempPath(), "oem" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(setup & "Oem")
        File.WriteAllLines(setup & "Oem/FeaturesList.txt", {"Image Backup", "File Backup"})
        Dim settings As Object = GetType(EzUtilities.OemManger).Assembly.GetType("EzUtilities.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim previous As Object = settings("OemSetupFolder")
        settings("OemSetupFolder") = setup
        File.Delete(EzUtilities.GlobalModule.AllowedFeatursList)
        Try
            Using editor As New EzUtilities.OemManger
                editor.Show()
                Assert.Equal({"SOLROTIA", "DorteRen"}, CType(Friendly(editor, "CBOemName"), ComboBox).Items.Cast(Of String)())
                ' Modify, right-click below the rows, Add Feature "Cloud Backup", Update.
                Dim modify = CType(Friendly(editor, "btnModify"), Button), grid = CType(Friendly(editor, "ugrFeatures"), Infragistics.Win.UltraWinGrid.UltraGrid)
                modify.PerformClick()
                Dim below As New Drawing.Point(grid.Width \ 2, grid.Height - 10)
                Cursor.Position = grid.PointToScreen(below)
                grid.ContextMenuStrip.Show(grid, below)
                Answering("NewFeature", Sub(f)
                                            f.Controls.OfType(Of TextBox)().Single().Text = "Cloud Backup"
                                            CType(f.AcceptButton, Button).PerformClick()
                                        End Sub, Sub() grid.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Add Feature").PerformClick())
                grid.ContextMenuStrip.Close()
                modify.PerformClick()
            End Using
            Dim saved As List(Of DT.OemAccount)
            Using fs As New FileStream(EzUtilities.GlobalModule.AppPath & "AllowedFeaturs.dat", FileMode.Open)
                saved = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), List(Of DT.OemAccount))
            End Using
            Assert.Equal({8, 8, 3, 3}, saved.SelectMany(Function(o) o.License_Type).Select(Function(l) l.BuildType.Count))
            Dim first As DT.OemSubAccount = saved(0).License_Type(0).BuildType(0)
            Assert.Equal("Advanced", first.Build)
            Assert.Equal({"Image Backup", "File Backup", "Cloud Backup"}, first.Features.Select(Function(f) f.Name))
            Assert.NotEmpty(first.Coupon)
        Finally
            settings("OemSetupFolder") = previous
        End Try
    End Sub

    ' Runs act; when a form of the named type shows, answer is run on it once.
    Friend Shared Sub Answering(formType As String, answer As Action(Of Form), act As Action)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = formType AndAlso f.Visible Then t.Stop() : answer(f)
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
    End Sub

    ' Runs act, answering the file dialog it opens with file; gives back what else it opened (as
    ' FormsOpenedBy: message boxes by their text).
    Friend Shared Function OpeningFile(file As String, act As Action) As List(Of String)
        Dim opened As List(Of String) = Nothing
        Answering("DialogForm",
            Sub(f)
                f.Controls.OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                CType(f.AcceptButton, Button).PerformClick()
            End Sub,
            Sub() opened = FormsOpenedBy(act))
        Return opened.Where(Function(name) name <> "DialogForm").ToList()
    End Function

    ' Hex editor, Find Value: a byte value is searched through the whole file; every place it
    ' occurs is kept as the view's newest search.
    <Fact>
    Public Sub HexEditor_FindValueListsEveryOccurrence()
        Dim file As String = Path.Combine(Path.GetTempPath(), "hx" & Guid.NewGuid().ToString("N") & ".bin")
        Dim data(99999) As Byte
        For Each at In {5, 4096, 70000}
            data(at) = &H7E
        Next
        IO.File.WriteAllBytes(file, data)
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = Nothing
            view.DataType = DT.ViewDataTypes.FileData
            view.SymbolicName = file
            view.DataSize = 512 : view.DataSizeToView = 512 : view.MaxCapacity = CULng(data.Length)
            view.SerachRequest = New List(Of DT.Hex_Serach)
            EzUtilities.HexEditor.ViewInfo = view
            Answering("HexEditor_Functions",
                Sub(f)
                    CType(Friendly(f, "NudValueToFind"), NumericUpDown).Value = &H7E
                    CType(Friendly(f, "UosUnSignedNumberType"), Infragistics.Win.UltraWinEditors.UltraOptionSet).CheckedIndex = 0
                    f.DialogResult = DialogResult.OK
                End Sub,
                Sub() GetType(EzUtilities.HexEditor).GetMethod("ValueToolStripMenuItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(hex, New Object() {Nothing, EventArgs.Empty}))
        End Using
        Dim search As DT.Hex_Serach = Assert.Single(EzUtilities.HexEditor.ViewInfo.SerachRequest)
        Assert.Equal({5UL, 4096UL, 70000UL}, search.Items.Select(Function(i) i.offset))
    End Sub

    ' Bar Mithva: the error logs of the duplicate and compare tools, the first shown at once.
    <Fact>
    Public Sub BarMithva_ShowsTheErrorLogs()
        IO.File.WriteAllText(EzUtilities.GlobalModule.DuplicationErrors, "Dupliaction Failed ->(2)S:/a.txt")
        Dim shown As String = Nothing, logs As String() = Nothing
        Using menu As New EzUtilities.General
            Dim list As ListBox = CType(Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add("Bar Mithva")
            list.SelectedItem = "Bar Mithva"
            Answering("BarMithvaBoy",
                Sub(f)
                    logs = f.Controls.OfType(Of ComboBox)().Single().Items.Cast(Of String)().ToArray()
                    shown = f.Controls.OfType(Of TextBox)().Single().Text
                    f.Close()
                End Sub,
                Sub() GetType(EzUtilities.General).GetMethod("ButtonSelectUtilityFunction_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, New Object() {Nothing, EventArgs.Empty}))
        End Using
        Assert.Equal(EzUtilities.GlobalModule.DuplicationErrors, logs(0))
        Assert.Contains(EzUtilities.GlobalModule.CompareErrors, logs)
        Assert.Equal("Dupliaction Failed ->(2)S:/a.txt", shown)
    End Sub

    ' Updates Wizard, loader in upgrade mode: Start uploads the chosen upgrade file to the updates
    ' FTP site's Upgrades folder.
    <Fact>
    Public Sub UpdatesWizard_StartUploadsTheUpgradeFile()
        Dim name As String = "EzBackup_Upgrade_" & Guid.NewGuid().ToString("N") & ".exe"
        Dim upgrade As String = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllText(upgrade, "upgrade 5.0.8")
        Using wizard As New EzUtilities.Updates_Manager
            wizard.Show()
            Dim files As ComboBox = CType(Friendly(wizard, "CBupgradeFile"), ComboBox)
            files.Enabled = True
            files.Text = upgrade
            GetType(EzUtilities.Updates_Manager).GetMethod("BtnStart_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, New Object() {Nothing, EventArgs.Empty})
        End Using
        Assert.Equal("upgrade 5.0.8", IO.File.ReadAllText(Path.Combine(Data, "ftp", "Upgrades", name)))
    End Sub

End Class
