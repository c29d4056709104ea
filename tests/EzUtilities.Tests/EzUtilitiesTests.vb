Imports System.Reflection
Imports DT = SOLROTIA.DataType.DataTypes
Imports Xunit

' The Utility program's jobs as its start list and menus run them (009's General form).
Public Class EzUtilitiesTests

    Const Data As String = "/tmp/suite-servers"

    Shared Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim here As String = Path.GetDirectoryName(GetType(EzUtilitiesTests).Assembly.Location)
        Process.Start("sh", Path.GetFullPath(Path.Combine(here, "../../../../../stubs/Servers/start.sh")) & " " & Data).WaitForExit()
    End Sub

    Private Shared Sub Choose(combo As ComboBox, text As String)
        combo.Items.Add(text)
        combo.SelectedItem = text
    End Sub

    Private Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Runs act; every form it opens, modal or not, is recorded by type name and closed (a few ticks
    ' after it appears, so a dialog is in its modal loop by then).
    Private Shared Function FormsOpenedBy(act As Action) As List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New Dictionary(Of Form, Integer)
        Dim opened As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
                    seen(f) = If(seen.ContainsKey(f), seen(f), 0) + 1
                    If seen(f) = 5 Then opened.Add(f.GetType().Name) : before.Add(f) : f.Close()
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
    <InlineData("EzWatch Wizard", "Watch")>
    <InlineData("Oem License Control", "OemManger")>
    <InlineData("Coupon Editor", "Coupons")>
    <InlineData("Configuration Editor", "Configuration")>
    <InlineData("Updates Wizard", "Updates_Manager")>
    <InlineData("Passthru", "PassTru")>
    <InlineData("Request Feature", "FeatureRequest")>
    <InlineData("Bar Mithva", "BarMithvaBoy")>
    <InlineData("Snap Merger", "SnapFileAnalyzer")>
    <InlineData("Vista Boot Record Wizard", "")>
    <InlineData("Swap Supports", "")>
    Public Sub StartList_EntryOpensItsTool(entry As String, tool As String)
        Using menu As New EzUtilities.General
            menu.Show()
            Dim list As ListBox = CType(Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add(entry)
            list.SelectedItem = entry
            Dim handler As MethodInfo = GetType(EzUtilities.General).GetMethod("ButtonSelectUtilityFunction_Click", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim opened As List(Of String) = FormsOpenedBy(Sub() handler.Invoke(menu, New Object() {Nothing, EventArgs.Empty}))
            If tool = "" Then
                Assert.Empty(opened)
            Else
                Assert.Contains(tool, opened)
            End If
        End Using
    End Sub

    ' Coupon Editor, Verify: the OEM matrix's build, licence type and category are asked of the
    ' coupon service, which answers with the matching coupon.
    <Fact>
    Public Sub CouponEditor_VerifyAsksTheCouponService()
        Dim build As New DT.OemSubAccount With {.Build = "Hex_Editor", .Coupon = New List(Of DT.CouponDetails) From {New DT.CouponDetails With {.Category = "Bundle", .Code = "HX-1"}}}
        Dim licence As New DT.License_Type With {.LicenseSchem = DT.LisenceScheme.SoftwareKey, .BuildType = New List(Of DT.OemSubAccount) From {build}}
        Dim oems As New List(Of DT.OemAccount) From {New DT.OemAccount With {.Name = "SOLROTIA", .License_Type = New List(Of DT.License_Type) From {licence}}}
        Using fs As New FileStream(EzUtilities.GlobalModule.AllowedFeatursList, FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, oems)
        End Using
        File.WriteAllText(Path.Combine(Data, "Coupons.xml"), "<Coupons><Coupon><EzBackupBuild>Hex_Editor</EzBackupBuild><Catagory>Bundle</Catagory><DiscountCode>HX-1</DiscountCode></Coupon></Coupons>")
        Using editor As New EzUtilities.Coupons
            editor.Show()
            Assert.Equal("Bundle", CType(Friendly(editor, "CBCtagory"), ComboBox).Text)
            GetType(EzUtilities.Coupons).GetMethod("BtnVerify_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor, New Object() {Nothing, EventArgs.Empty})
        End Using
        ' What Verify sends, and the service's answer it receives.
        Dim request As New EzUtilities.WebServices.CouponsManager.RequestCoupon With {.EzBackupBuild = "Hex_Editor", .Catagory = "Bundle"}
        Assert.True(New EzUtilities.WebServices.CouponsManager.CouponsManager().QueryCoupon(request))
        Assert.Equal("HX-1", request.DiscountCode)
    End Sub

    ' Functions > File Duplicator, then Compare: a volume is copied file by file to another, and the
    ' compare logs the target's missing file and the file whose bytes differ. The volumes are the
    ' folders "S:/" and "T:/" (a volume root is the path's first three characters).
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
            End Using
            Assert.Contains("a.txt", File.ReadAllText(EzUtilities.GlobalModule.TargetMissingFiles))
            Assert.DoesNotContain("b.bin", File.ReadAllText(EzUtilities.GlobalModule.TargetMissingFiles))
            Assert.Contains("b.bin", File.ReadAllText(EzUtilities.GlobalModule.CompareErrors))
            Assert.DoesNotContain("a.txt", File.ReadAllText(EzUtilities.GlobalModule.CompareErrors))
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

End Class
