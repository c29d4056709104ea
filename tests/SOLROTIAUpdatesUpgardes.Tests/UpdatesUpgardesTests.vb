Imports System.Reflection
Imports Xunit

' Runs 007's update jobs as the EzBackup program and 009 call them, against the stand-in servers
' of stubs/Servers (EzUpdate web service, FTP site) and 015's UpdateFilesInstaller.
Public Class UpdatesUpgardesTests
    Implements IDisposable
    Const Data As String = "/tmp/suite-servers"
    Const ProductKey As String = "Software\SOLROTIA\EzBackup 5.0\"
    Shared ReadOnly Boxes As New List(Of String)
    ReadOnly Offered As New List(Of String)

    Shared Sub New()
        ' Mono's registry of this run alone: other test runs set InstallDir too.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "u007-registry-" & Guid.NewGuid().ToString("N")))
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim here As String = Path.GetDirectoryName(GetType(UpdatesUpgardesTests).Assembly.Location)
        Process.Start("sh", Path.GetFullPath(Path.Combine(here, "../../../../../stubs/Servers/start.sh")) & " " & Data).WaitForExit()
        ' What the EzBackup program sets up before it checks for updates.
        SOLROTIA.DataType.GlobalModeul.LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(SOLROTIA.DataType.Enums.ProductsType.EzBackup, SOLROTIA.DataType.DupliDisk5.Duplication_ProductsLine.None)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each folder As String In Offered
            Directory.Delete(folder, True)
        Next
    End Sub

    ' A new install folder, named in the registry, with what setup leaves there: the Updates
    ' folder and 015's installer.
    Private Shared Function NewInstall() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "u007-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir & "Updates")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateFilesInstaller.exe"), dir & "UpdateFilesInstaller.exe")
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(ProductKey)
            k.SetValue("InstallDir", dir)
        End Using
        FTPSupport.Apppath = dir
        Return dir
    End Function

    ' Puts files (name, text, ...) of version ver on the FTP root where the update service offers
    ' them for install: Updates/<ver>/<install folder without its first three characters>/.
    Private Function Offer(ver As String, install As String, ParamArray files As String()) As String
        Dim folder As String = Path.Combine(Data, "ftp", "Updates", ver)
        Offered.Add(folder)
        Dim target As String = Path.Combine(folder, install.Substring(3))
        Directory.CreateDirectory(target)
        For i As Integer = 0 To files.Length - 1 Step 2
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(target, files(i))))
            File.WriteAllText(Path.Combine(target, files(i)), files(i + 1))
        Next
        Return target
    End Function

    Private Shared Function C(f As Form, name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ' A shell script standing in for a program: it leaves the file mark when started.
    Private Shared Sub WriteStarter(file As String, mark As String)
        System.IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "touch '" & mark & "'" & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
    End Sub

    Private Shared Function WaitFor(file As String) As Boolean
        For i As Integer = 1 To 100
            If System.IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ' While the code runs: answers each message box (keeping its text) and hands each window shown
    ' as a dialog to act once per front panel, with that panel's name; after a minute it closes
    ' them, so a test fails instead of hanging.
    Private Shared Function Drive(act As Action(Of Form, String)) As Timer
        Dim t As New Timer With {.Interval = 100}, start As Integer = Environment.TickCount, done As New Dictionary(Of Form, Control)
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not f.Modal Then
                        done.Remove(f)
                    ElseIf Environment.TickCount - start > 60000 Then
                        f.Close()
                    ElseIf Not done.ContainsKey(f) OrElse done(f) IsNot f.Controls(0) Then
                        done(f) = f.Controls(0)
                        If f.GetType().Name = "MessageBoxForm" Then
                            Boxes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                            f.DialogResult = DialogResult.OK
                        Else
                            f.BeginInvoke(act, f, f.Controls(0).Name)
                        End If
                    End If
                Next
            End Sub
        Boxes.Clear()
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub UpdateNow_ReplacesNewerFilesAndHandsTheBusyOneTo015()
        Dim install As String = NewInstall()
        File.WriteAllText(install & "Same.txt", "same")
        File.WriteAllText(install & "Notes.txt", "old notes")
        File.WriteAllText(install & "Engine.dll", "old engine")
        WriteStarter(install & "EzBackup.exe", install & "started")
        Directory.CreateDirectory(install & "system32/x86")
        FTPSupport.SystemPath = install & "drivers/"
        Directory.CreateDirectory(FTPSupport.SystemPath)
        Offer("90.0.0.1", install, "Same.txt", "same", "Notes.txt", "newer notes", "Engine.dll", "newer engine", "system32/x86/EzTest.sys", "driver")
        Dim listed As New List(Of String)
        ' The running program holds Engine.dll, so it cannot be replaced now.
        Using running As New FileStream(install & "Engine.dll", FileMode.Open, FileAccess.Read, FileShare.Read),
              d = Drive(Sub(f, panel)
                            If panel <> "PanelUpdateReminder" Then Return
                            listed.AddRange(CType(C(f, "ListBoxUpadteFiles"), ListBox).Items.Cast(Of String))
                            C(f, "UBUpadte_OK").PerformClick()
                        End Sub)
            Assert.True(FTPSupport.GetLatestUpdate("EzBackup", "90.0.0.0"))
        End Using
        Assert.Equal({"Engine.dll", "Notes.txt", "EzTest.sys"}, listed)
        Assert.Equal("newer notes", File.ReadAllText(install & "Notes.txt"))
        Assert.Equal("driver", File.ReadAllText(install & "drivers/EzTest.sys"))
        Assert.Equal("driver", File.ReadAllText(install & "system32/x86/EzTest.sys"))
        Assert.Equal({"Engine.dll@" & install.Substring(0, 3) & install.Substring(3).TrimEnd("/"c).Replace("/"c, "\"c)}, File.ReadAllLines(install & "UpdateFiles.txt"))
        ' 015 copies it from Updates and starts EzBackup again.
        Assert.True(WaitFor(install & "started"))
        Assert.Equal("newer engine", File.ReadAllText(install & "Engine.dll"))
    End Sub

    <Fact>
    Public Sub RemindMeLater_WritesTheTaskAndDownloadsNothing()
        Dim install As String = NewInstall()
        Offer("90.0.0.2", install, "Notes.txt", "new notes")
        Using Drive(Sub(f, panel)
                        CType(C(f, "RBRemindeMe"), RadioButton).Checked = True
                        CType(C(f, "NumericUpDownDaysToRemindeMe"), NumericUpDown).Value = 3
                        C(f, "UBUpadte_OK").PerformClick()
                    End Sub)
            Assert.True(FTPSupport.AnyAvalibleUpdates("EzBackup", "90.0.0.0"))
        End Using
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(ProductKey & "Tasks\Check Updates")
            Assert.Equal(Now.AddDays(3).Date, CDate(k.GetValue("Reminder Time")).Date)
        End Using
        Assert.False(File.Exists(install & "Notes.txt"))
        Assert.Empty(Directory.GetFiles(install & "Updates"))
    End Sub

    <Fact>
    Public Sub UpdateNow_FileTheServerNoLongerHasIsLeftTo015()
        Dim install As String = NewInstall()
        Dim site As String = Offer("90.0.0.3", install, "Notes.txt", "new notes")
        Using Drive(Sub(f, panel)
                        If panel <> "PanelUpdateReminder" Then Return
                        File.Delete(Path.Combine(site, "Notes.txt"))
                        C(f, "UBUpadte_OK").PerformClick()
                    End Sub)
            FTPSupport.GetLatestUpdate("EzBackup", "90.0.0.0")
        End Using
        Assert.Contains(Boxes, Function(b) b.StartsWith("FTP_Download ->"))
        Assert.False(File.Exists(install & "Notes.txt"))
        Assert.Empty(Directory.GetFiles(install & "Updates"))
        Assert.StartsWith("Notes.txt@", File.ReadAllText(install & "UpdateFiles.txt"))
    End Sub

    ' The minor update of an EzBackupUpdates list: OK downloads each file over FTP into Updates and
    ' copies it to its folder.
    <Fact>
    Public Sub StartMinorUpdate_DownloadsAndCopiesTheFiles()
        Dim install As String = NewInstall()
        Offer("90.0.0.4", install, "Notes.txt", "newer notes")
        Dim notes As New WebServices.EzBackupUpdates.EzFilesVersions With {.Name = "Notes.txt", .Size = "11", .RelativeInstallPath = install.TrimEnd("/"c),
            .PhysicalPath = "d:\inetpub\updateserver\webservices\Updates\90.0.0.4\" & install.Substring(3).Replace("/"c, "\"c) & "Notes.txt"}
        Using Drive(Sub(f, panel) If panel = "PanelUpdateReminder" Then C(f, "UBUpadte_OK").PerformClick())
            Assert.True(New FTPSupport().StartMinorUpdate(New List(Of WebServices.EzBackupUpdates.EzFilesVersions) From {notes}))
        End Using
        Assert.Equal("newer notes", File.ReadAllText(install & "Notes.txt"))
    End Sub

    ' The upload of Updates Wizard's UpLoad (009): one that fails, here of a file that is gone,
    ' says why and returns False.
    <Fact>
    Public Sub FTP_UpLoad_AFailedUploadReturnsFalse()
        Dim connection As EnterpriseDT.Net.Ftp.FTPConnection = Nothing
        Using Drive(Sub(f, panel) f.Close())
            Assert.False(FTPSupport.FTP_UpLoad("Upgrades/Gone.exe", Path.Combine(Path.GetTempPath(), "u007-" & Guid.NewGuid().ToString("N") & ".exe"), connection))
        End Using
        Assert.Contains(Boxes, Function(b) b.StartsWith("FTP_UpLoad ->"))
    End Sub

    <Fact>
    Public Sub UpgradeNow_DownloadsTheInstallerAnd015StartsIt()
        Dim install As String = NewInstall()
        Offer("91.0.0.0", install, "Setup.exe", "#!/bin/sh" & vbLf & "touch '" & install & "installed'" & vbLf)
        Dim title As String = Nothing
        Using Drive(Sub(f, panel)
                        If panel = "PanelUpdateReminder" Then
                            title = f.Text
                            C(f, "UBUpadte_OK").PerformClick()
                        ElseIf panel = "PanelUpdateMessage" Then
                            ' The installer stand-in is a script, which needs leave to run here.
                            Process.Start("chmod", "+x """ & install & "Updates/Setup.exe""").WaitForExit()
                            C(f, "UBUdateOpenFiles").PerformClick()
                        End If
                    End Sub)
            FTPSupport.GetLatestUpdate("EzBackup", "90.0.0.0")
        End Using
        Assert.Equal("EzBackup Upgarde Wizard", title)
        Assert.True(WaitFor(install & "installed"))
    End Sub

    ' An offered file replaces the installed one when it is missing, of a higher version, or of
    ' another size unless the installed file is newer. FluentFTP.dll (installed from the test's
    ' folder) is version 55.1.0.0: 100.0.0.0 is higher, 9.0.0.0 lower.
    <Theory>
    <InlineData("Missing.exe", "0.0.0.0", 0, 0, True)>
    <InlineData("UpdateFilesInstaller.exe", "5.0.0.1", 0, 0, True)>
    <InlineData("UpdateFilesInstaller.exe", "0.0.0.0", 0, 0, False)>
    <InlineData("UpdateFilesInstaller.exe", "0.0.0.0", 0, 1, True)>
    <InlineData("UpdateFilesInstaller.exe", "0.0.0.0", -1, 1, False)>
    <InlineData("FluentFTP.dll", "100.0.0.0", -1, 0, True)>
    <InlineData("FluentFTP.dll", "9.0.0.0", 0, 0, False)>
    Public Sub IsInstalledFileShouldBeReplaced_ComparesVersionDateAndSize(name As String, version As String, days As Integer, sizeDelta As Integer, expected As Boolean)
        Dim install As String = NewInstall()
        If name = "FluentFTP.dll" Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), install & name)
        Dim installed As New FileInfo(install & If(name = "FluentFTP.dll", name, "UpdateFilesInstaller.exe"))
        Dim offered As New WebServices.EzUpdates.EzFilesVersions With {
            .Name = name, .Version = version, .Size = CStr(installed.Length + sizeDelta), .RelativeInstallPath = "C:\" & install.Substring(3).TrimEnd("/"c),
            .LastWriteTime = installed.LastWriteTime.AddDays(days), .LastWriteTimeUtc = installed.LastWriteTimeUtc.AddDays(days)}
        Assert.Equal(expected, FTPSupport.IsInstalledFileShouldBeReplaced(offered))
    End Sub

    ' The unpacked upgrade is the folder the running program starts from (AppPath), as 009 runs it.
    <Fact>
    Public Sub Upgarde_CopiesTheUnpackedFolderOverTheInstallAndItsDrivers()
        Dim install As String = NewInstall()
        Dim unpacked As String = SOLROTIA.DataType.GlobalModeul.AppPath
        Dim drivers As String = install & "drivers" & Path.DirectorySeparatorChar
        Directory.CreateDirectory(drivers)
        File.Copy(install & "UpdateFilesInstaller.exe", install & "EzBackup.exe")
        If Not File.Exists(unpacked & "EzBackup.exe") Then File.Copy(GetType(FTPSupport).Assembly.Location, unpacked & "EzBackup.exe")
        Directory.CreateDirectory(Path.Combine(unpacked, "system32", "x86"))
        File.WriteAllText(Path.Combine(unpacked, "system32", "x86", "EzTest.sys"), "driver")
        Dim expected As String = String.Format("Upgrading {0} to {1} Version", Reflection.AssemblyName.GetAssemblyName(install & "EzBackup.exe").Version, Reflection.AssemblyName.GetAssemblyName(unpacked & "EzBackup.exe").Version)
        Dim title As String = Nothing
        Try
            Using Drive(Sub(f, panel)
                            If panel = "PanelStartUpgarde" Then
                                title = f.Text
                                C(f, "UBContniueUpgrade").PerformClick()
                            Else
                                C(f, "UBUdateOpenFiles").PerformClick()
                            End If
                        End Sub)
                Call New UpgradeWizard With {.SystemPath = drivers}.Upgarde()
            End Using
        Finally
            Directory.Delete(Path.Combine(unpacked, "system32"), True)
        End Try
        Assert.Equal(expected, title)
        Assert.Equal("", String.Join("|", Boxes))
        Assert.True(File.Exists(install & Path.GetFileName(Application.ExecutablePath)))
        Assert.Equal("driver", File.ReadAllText(Path.Combine(install, "system32", "x86", "EzTest.sys")))
        Assert.Equal("driver", File.ReadAllText(drivers & "EzTest.sys"))
    End Sub

    <Fact>
    Public Sub CreateFileVersionList_WritesTheVersionsOfTheFolder()
        Dim dir As String = NewInstall()
        Directory.CreateDirectory(dir & "Help")
        File.Copy(GetType(FTPSupport).Assembly.Location, dir & "Updates.dll")
        File.WriteAllText(dir & "Help" & Path.DirectorySeparatorChar & "Manual.pdf", "%PDF")
        FTPSupport.CreateFileVersionList(dir)
        Dim lines As String() = File.ReadAllLines(dir & "FilesVersions.txt")
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("UpdateFilesInstaller.exe" & vbTab, lines(0))
        Assert.StartsWith("Updates.dll" & vbTab, lines(1))
        Assert.StartsWith("Manual.pdf" & vbTab, lines(2))
        Using fs As FileStream = File.OpenRead(dir & "FilesVersions.dat")
            Dim list = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), List(Of WebServices.EzBackupUpdates.EzFilesVersions))
            Assert.Equal(FileVersionInfo.GetVersionInfo(dir & "Updates.dll").FileVersion, list(1).Version)
        End Using
        Dim xml As XElement = XElement.Load(dir & "CurrentVerstions.xml")
        Assert.Equal({"UpdateFilesInstaller.exe", "Updates.dll", "Manual.pdf"}, xml.Descendants("Component").Select(Function(c) CStr(c.Attribute("Name"))).Where(Function(n) n IsNot Nothing))
    End Sub

    <Fact>
    Public Sub CreateFileVersionList_ListsTheAviFiles()
        Dim dir As String = NewInstall()
        Directory.CreateDirectory(dir & "Avi Files")
        File.WriteAllText(dir & "Avi Files" & Path.DirectorySeparatorChar & "Intro.avi", "RIFF")
        FTPSupport.CreateFileVersionList(dir)
        Assert.Contains(File.ReadAllLines(dir & "FilesVersions.txt"), Function(l) l.StartsWith("Intro.avi" & vbTab))
    End Sub

    ' Updates Wizard's Update (009) lists the files of a release that the earlier release lacks, or
    ' holds with another size or last-write date; each goes under the release's "Modified Files".
    <Fact>
    Public Sub CollectModifiedFile_ListsTheFilesTheEarlierReleaseLacksOrHoldsChanged()
        Dim versions As String = Path.Combine(Path.GetTempPath(), "u007-" & Guid.NewGuid().ToString("N"), "Versions")
        Dim newer As String = Path.Combine(versions, "5.0.2", "Released Files") & Path.DirectorySeparatorChar
        Dim older As String = Path.Combine(versions, "5.0.1", "Released Files") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(newer, "EzBackup 5.0", "Help"))
        Directory.CreateDirectory(Path.Combine(older, "EzBackup 5.0"))
        Dim day As Date = Date.Today.AddDays(-5)
        For Each f In {"Same.txt", "Bigger.txt", "Older.txt", "New.txt", Path.Combine("Help", "Manual.pdf")}
            File.WriteAllText(Path.Combine(newer, "EzBackup 5.0", f), "12345")
            File.SetLastWriteTime(Path.Combine(newer, "EzBackup 5.0", f), day)
        Next
        For Each f In {"Same.txt", "Bigger.txt", "Older.txt"}
            File.WriteAllText(Path.Combine(older, "EzBackup 5.0", f), If(f = "Bigger.txt", "123", "12345"))
            File.SetLastWriteTime(Path.Combine(older, "EzBackup 5.0", f), If(f = "Older.txt", day.AddDays(-2), day))
        Next
        Dim info As New SOLROTIA.DataType.DataTypes.EzUpdatesInfo
        Call New UpgradeWizard().CollectModifiedFile(newer, older, info)
        Assert.Equal({"Bigger.txt", "Manual.pdf", "New.txt", "Older.txt"}, info.ModifiedFilesList.Select(Function(v) v.Name).OrderBy(Function(n) n, StringComparer.Ordinal))
        Assert.Equal(4, info.TotalFiles)
        Dim modified As String = Path.Combine(versions, "5.0.2", "Modified Files") & Path.DirectorySeparatorChar
        Assert.Equal(modified, info.ModifiedFilesList.Single(Function(v) v.Name = "New.txt").CurrentFilePath)
        Assert.Equal(modified & "\Help", info.ModifiedFilesList.Single(Function(v) v.Name = "Manual.pdf").CurrentFilePath)
    End Sub
End Class
