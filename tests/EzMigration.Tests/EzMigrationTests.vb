Imports EzMigration.Utilities
Imports Infragistics.Win.Misc
Imports Xunit

' Runs 008's jobs through its own forms as the program starts them, answering the dialogs the way
' a user would. The licence stand-in answers as an unactivated trial throughout.
Public Class EzMigrationTests
    Implements IDisposable
    Const Key As String = "Software\SOLROTIA\EzMigration"
    ' Where the stand-in servers keep what they hand out and what they are sent.
    Const ServerData As String = "/tmp/suite-servers"
    Const All As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    ReadOnly Clicked As New List(Of String)
    ' Texts of the message boxes and notices the program showed, in order.
    ReadOnly Shown As New List(Of String)
    Private Answers As New Queue(Of String)
    WithEvents DialogTimer As New Timer With {.Interval = 200}

    ' Mono keeps HKLM in files: this test domain gets a store of its own, so the keys below
    ' meet no other test's. The Windows-tool stand-ins (devcon: a disk is reloaded after a
    ' partition change) go on PATH, as for a start of the program.
    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), "EzMigration.Tests.registry"))
        Dim tools As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Tools"))
        Environment.SetEnvironmentVariable("PATH", tools & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ' What the installer leaves: the trial licence file in the program folder, the program's key
    ' with its folder and preferences, and a registration that was already submitted.
    Sub New()
        IO.File.WriteAllText(Application.StartupPath & IO.Path.DirectorySeparatorChar & "license_IM.dll", "")
        Dim k As RegistryKey = Registry.LocalMachine.CreateSubKey(Key)
        k.SetValue("INSTALLDIR", Application.StartupPath & IO.Path.DirectorySeparatorChar)
        k.CreateSubKey("Preferences").Close()
        Dim r As RegistryKey = k.CreateSubKey("EzRegistration")
        r.SetValue("Submit", "Yes")
        r.Close()
        k.Close()
        DialogTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogTimer.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Registry.LocalMachine.DeleteSubKeyTree(Key, False)
        ' The full demo a test chose ends with it: the next test starts in demo again.
        If GlobalModule.LicenseSystem IsNot Nothing Then GlobalModule.LicenseSystem.AllowFullDemo = False
    End Sub

    ' Calls a member of any access; Integer arguments become the enum a parameter asks for.
    Shared Function Inv(o As Object, name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = o.GetType.GetMethod(name, All)
        Dim ps() As ParameterInfo = m.GetParameters()
        For i As Integer = 0 To args.Length - 1
            Dim pt As Type = If(ps(i).ParameterType.IsByRef, ps(i).ParameterType.GetElementType(), ps(i).ParameterType)
            If pt.IsEnum AndAlso TypeOf args(i) Is Integer Then args(i) = [Enum].ToObject(pt, args(i))
        Next
        Return m.Invoke(o, args)
    End Function

    Shared Function Mem(o As Object, name As String) As Object
        Dim f As FieldInfo = o.GetType.GetField(name, All)
        If f IsNot Nothing Then Return f.GetValue(o)
        Return o.GetType.GetProperty(name, All).GetValue(o)
    End Function

    Shared Sub SetMem(o As Object, name As String, value As Object)
        o.GetType.GetField(name, All).SetValue(o, value)
    End Sub

    Shared Function Ctl(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ' Closes message boxes with their first button, and presses the next answer's button on
    ' whichever of the program's dialogs is open.
    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name = "MessageBoxForm" Then
                Shown.Add(CStr(Mem(f, "msgbox_text")))
                f.Controls.OfType(Of Button).First().PerformClick()
                Return
            End If
            If TypeOf f Is NoticeDialog AndAlso f.Visible Then
                Shown.Add(Ctl(Of Control)(f, "lblMessage").Text)
                f.BeginInvoke(New Action(AddressOf Ctl(Of Button)(f, "btnOK").PerformClick))
                Return
            End If
        Next
        If Answers.Count = 0 Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso (TypeOf f Is ActivationDialog OrElse TypeOf f Is TechSupportForm OrElse TypeOf f Is RestartDialog) Then
                Dim answer As String = Answers.Dequeue()
                If answer.Contains("=") Then
                    For Each field As String In answer.Split(";"c)
                        Ctl(Of Control)(f, field.Split("="c)(0)).Text = field.Split("="c)(1)
                    Next
                    answer = Answers.Dequeue()
                End If
                Clicked.Add(f.GetType.Name & "." & answer)
                ' Pressed once this tick is over, so the timer goes on answering the dialogs it opens.
                f.BeginInvoke(New Action(AddressOf Ctl(Of Button)(f, answer).PerformClick))
                Return
            End If
        Next
    End Sub

    ' Starts the main window as My.Application does (Load runs the start-up) and answers the
    ' activation dialog with the given buttons.
    Private Function Start(ParamArray buttons() As String) As MainWindow
        For Each b As String In buttons
            Answers.Enqueue(b)
        Next
        Dim w As New MainWindow
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    Private Shared Function NavStates(w As MainWindow) As String
        Return String.Join(",", {"btnBack", "btnCancel", "btnForward"}.Select(Function(n) Ctl(Of Control)(w, n).Enabled.ToString()))
    End Function

#Region "Jobs"
    <Fact>
    Public Sub StartUp_UnactivatedTrial_RefusesTheLicence_DemoGoesOnToTheHomeScreen()
        ' Online: a local answer 200 stands in for www.google.com (local addresses bypass this proxy).
        Dim web As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0), offline As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        web.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & CType(web.LocalEndpoint, Net.IPEndPoint).Port & "/", True)
        Dim ok As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
        Call New Threading.Thread(
            Sub()
                Try
                    Do
                        Using c = web.AcceptTcpClient(), st = c.GetStream()
                            st.Read(New Byte(4095) {}, 0, 4096)
                            st.Write(ok, 0, ok.Length)
                        End Using
                    Loop
                Catch ex As Exception ' the listener stopped
                End Try
            End Sub) With {.IsBackground = True}.Start()
        Dim w As MainWindow
        Try
            w = Start("btnEnterLicense", "btnDemo")
        Finally
            Net.WebRequest.DefaultWebProxy = offline
            web.Stop()
        End Try

        Assert.Equal({"ActivationDialog.btnEnterLicense", "ActivationDialog.btnDemo"}, Clicked)
        Assert.Contains(Shown, Function(t) t.StartsWith("Unable to reach the server"))
        Assert.False(GlobalModule.LicenseSystem.IsActivated)
        Assert.Equal("Yes", Registry.LocalMachine.OpenSubKey(Key).GetValue("Activation Attempt"))
        Assert.Same(Ctl(Of Panel)(w, "PanelHomeScreen"), Mem(w, "_CurrentPanel"))
        Assert.Equal("False,False,False", NavStates(w))
    End Sub

    <Fact>
    Public Sub StartUp_WithoutRegistration_AsksForIt_AndRecordsTheRegistration()
        Registry.LocalMachine.OpenSubKey(Key, True).DeleteSubKeyTree("EzRegistration")
        Start("txtFirstName=Ann;txtLastName=Lee;txtEmailAddress=ann@example.com", "btnOK", "btnDemo")

        Assert.Equal({"TechSupportForm.btnOK", "ActivationDialog.btnDemo"}, Clicked)
        Dim r As RegistryKey = Registry.LocalMachine.OpenSubKey(Key & "\EzRegistration")
        Assert.Equal("Ann Lee", r.GetValue("Name"))
        Assert.Equal("ann@example.com", r.GetValue("Email"))
    End Sub

    ' OK with a name cleared after a valid e-mail keeps the registration open until it is complete.
    <Fact>
    Public Sub StartUp_Registration_OkWithANameCleared_StaysOpen()
        Registry.LocalMachine.OpenSubKey(Key, True).DeleteSubKeyTree("EzRegistration")
        Start("txtFirstName=Ann;txtLastName=Lee;txtEmailAddress=ann@example.com;txtFirstName=", "btnOK", "txtFirstName=Ann", "btnOK", "btnDemo")

        Assert.Equal({"TechSupportForm.btnOK", "TechSupportForm.btnOK", "ActivationDialog.btnDemo"}, Clicked)
        Assert.Contains("Please make sure all fields are completed and the email address is valid.", Shown)
        Assert.Equal("Ann Lee", Registry.LocalMachine.OpenSubKey(Key & "\EzRegistration").GetValue("Name"))
    End Sub

    ' After a copy that needs a reboot the program is set to start again with 0; started so, it
    ' takes that entry away and asks whether to manage the target's partitions now.
    <Fact>
    Public Sub CommandLine0_AfterTheReboot_AsksToManagePartitions()
        Dim w As MainWindow = Start("btnDemo")
        Const runOnce As String = "Software\Microsoft\Windows\CurrentVersion\RunOnce"
        Inv(w, "PromptAtStartup", True)
        Assert.EndsWith(""" 0", CStr(Registry.LocalMachine.OpenSubKey(runOnce).GetValue("EzMigration")))

        Inv(w, "ProcessArgument", 0)
        Assert.Null(Registry.LocalMachine.OpenSubKey(runOnce).GetValue("EzMigration"))
        Assert.True(Ctl(Of Panel)(w, "pnlPromptToProceed").Visible)
        Assert.False(Ctl(Of Panel)(w, "pnlMainMenuItems").Visible)
        Assert.Contains("manage the partitions", Ctl(Of Control)(w, "lblPromptToProceed").Text)

        Ctl(Of Button)(w, "btnPromptToProceedNo").PerformClick()
        Assert.False(Ctl(Of Panel)(w, "pnlPromptToProceed").Visible)
        Assert.True(Ctl(Of Panel)(w, "pnlMainMenuItems").Visible)
    End Sub

    ' A message the message service holds for today shows as a corner toast once the program
    ' has started.
    <Fact>
    Public Sub MessageQueue_TodaysMessageShowsAsAToast()
        Dim id As Integer = New Random().Next(1000, 100000)
        Dim messages As String = IO.Path.Combine(ServerData, "Messages.xml")
        Call <Messages><Message Product="EzMigration" Date=<%= Date.Today.ToString("yyyy-MM-dd") %>>
                 <ID><%= id %></ID><Title>New version</Title><Body>Version 3.1 is out.</Body><URL>http://127.0.0.1:8765/</URL>
             </Message></Messages>.Save(messages)
        Try
            Start("btnDemo")
            Dim deadline As Date = Now.AddSeconds(20)
            Do Until Application.OpenForms.OfType(Of EzMessageQueueForm).Any() OrElse Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Dim toast As EzMessageQueueForm = Application.OpenForms.OfType(Of EzMessageQueueForm).First()
            Assert.Equal("New version", Ctl(Of Control)(toast, "lblHeader").Text)
            Assert.Equal("Version 3.1 is out.", Ctl(Of Control)(toast, "lblBody").Text)
        Finally
            IO.File.Delete(messages)
        End Try
    End Sub

    ' The uninstall survey (its caller is the uninstaller, outside the repo) sends the answers to
    ' the survey service.
    <Fact>
    Public Sub UninstallSurvey_SendsTheAnswersToTheSurveyService()
        Dim f As New UnInstall_Survey
        f.LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(SOLROTIA.DataType.Enums.ProductsType.EzMigration, Nothing)
        Dim answer As String = "Too slow " & Guid.NewGuid().ToString("N")
        Ctl(Of CheckBox)(f, "CBOpertion").Checked = True
        Ctl(Of Control)(f, "textBAneser3").Text = answer
        Inv(f, "SendSurvey")

        Dim sent As String = IO.Directory.GetFiles(IO.Path.Combine(ServerData, "received"), "*-EzSurvey-EmailSurveyResults.xml").
            Select(Function(p) IO.File.ReadAllText(p)).FirstOrDefault(Function(x) x.Contains(answer))
        Assert.NotNull(sent)
        Assert.True(f.LicenseSystem.Survey)
        Assert.Equal("Operation" & vbCrLf & answer, f.LicenseSystem.SurveyInfo)
    End Sub

    ' Help's Check for Updates sends the installed versions to the update service (006) and lists
    ' the components of the newer version it offers.
    <Fact>
    Public Sub Help_CheckForUpdates_ListsTheComponentsOnOffer()
        Dim product As String = "EzMigrationTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim offered As String = IO.Path.Combine(ServerData, "ftp", product)
        IO.Directory.CreateDirectory(IO.Path.Combine(offered, "3.1.0.0", "Program"))
        IO.File.WriteAllText(IO.Path.Combine(offered, "3.1.0.0", "Program", "EzMigration.exe"), "new program")
        Call <VersionInformation xmlns="http://updates.example/webservices/EzUpdate"><Product Name=<%= product %> LatestVersion="3.0.0.0">
                 <Versions><Version Number="3.0.0.0"><Components><Component Name="Program" Version="3.0.0.0"/></Components></Version></Versions>
             </Product></VersionInformation>.Save(IO.Path.Combine(GlobalModule.ApplicationDataPath, "CurrentVersionInformation.xml"))
        Try
            Dim w As MainWindow = Start("btnDemo")
            Inv(w, "btnCheckForUpdates_Click", w, EventArgs.Empty)
            Dim f As UpdateForm = Application.OpenForms.OfType(Of UpdateForm).First()
            Assert.Equal("Program (3.1.0.0)", Ctl(Of Control)(f, "lblUpdate0").Text)
        Finally
            IO.Directory.Delete(offered, True)
        End Try
    End Sub

    ' A download the server no longer holds is reported as an error, not as installed.
    <Fact>
    Public Sub Help_CheckForUpdates_FailedDownloadIsReported()
        Dim product As String = "EzMigrationTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim offered As String = IO.Path.Combine(ServerData, "ftp", product)
        IO.Directory.CreateDirectory(IO.Path.Combine(offered, "3.1.0.0", "Help"))
        IO.File.WriteAllText(IO.Path.Combine(offered, "3.1.0.0", "Help", "Readme.txt"), "new help")
        Call <VersionInformation xmlns="http://updates.example/webservices/EzUpdate"><Product Name=<%= product %> LatestVersion="3.0.0.0">
                 <Versions><Version Number="3.0.0.0"><Components><Component Name="Help" Version="3.0.0.0"/></Components></Version></Versions>
             </Product></VersionInformation>.Save(IO.Path.Combine(GlobalModule.ApplicationDataPath, "CurrentVersionInformation.xml"))
        Try
            Dim w As MainWindow = Start("btnDemo")
            Inv(w, "btnCheckForUpdates_Click", w, EventArgs.Empty)
            Dim f As UpdateForm = Application.OpenForms.OfType(Of UpdateForm).First()
            IO.Directory.Delete(offered, True)
            Ctl(Of Button)(f, "btnInstallUpdates").PerformClick()
            Assert.Contains(Shown, Function(s) s.StartsWith("Error downloading update: "))
            Assert.DoesNotContain("Updates installed successfully.", Shown)
        Finally
            If IO.Directory.Exists(offered) Then IO.Directory.Delete(offered, True)
        End Try
    End Sub

    ' Cancel during the download (once its first file is installed) stops it: the form closes once
    ' the download has stopped, with no error shown, and the files not yet fetched are not installed.
    <Fact>
    Public Sub Help_CheckForUpdates_CancelDuringTheDownloadStopsIt()
        Dim product As String = "EzMigrationTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim offered As String = IO.Path.Combine(ServerData, "ftp", product)
        Dim names() As String = Enumerable.Range(1, 4).Select(Function(i) product & "-" & i & ".txt").ToArray()
        IO.Directory.CreateDirectory(IO.Path.Combine(offered, "3.1.0.0", "Help"))
        For Each n As String In names
            IO.File.WriteAllText(IO.Path.Combine(offered, "3.1.0.0", "Help", n), "new help")
        Next
        Call <VersionInformation xmlns="http://updates.example/webservices/EzUpdate"><Product Name=<%= product %> LatestVersion="3.0.0.0">
                 <Versions><Version Number="3.0.0.0"><Components><Component Name="Help" Version="3.0.0.0"/></Components></Version></Versions>
             </Product></VersionInformation>.Save(IO.Path.Combine(GlobalModule.ApplicationDataPath, "CurrentVersionInformation.xml"))
        ' The downloader lists %TEMP%, which Windows always sets.
        Dim temp As String = Environment.GetEnvironmentVariable("TEMP")
        Environment.SetEnvironmentVariable("TEMP", IO.Path.GetTempPath())
        Try
            Dim w As MainWindow = Start("btnDemo")
            Inv(w, "btnCheckForUpdates_Click", w, EventArgs.Empty)
            Dim f As UpdateForm = Application.OpenForms.OfType(Of UpdateForm).First()
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       If Not IO.File.Exists(names(0)) Then Return
                                       t.Stop()
                                       Ctl(Of Button)(f, "btnCancel").PerformClick()
                                   End Sub
                t.Start()
                Ctl(Of Button)(f, "btnInstallUpdates").PerformClick()
            End Using
            Assert.True(f.IsDisposed)
            Assert.DoesNotContain(Shown, Function(s) s.StartsWith("Error downloading update: "))
            Assert.DoesNotContain("Updates installed successfully.", Shown)
            Assert.False(IO.File.Exists(names.Last()))
        Finally
            Environment.SetEnvironmentVariable("TEMP", temp)
            IO.Directory.Delete(offered, True)
            For Each n As String In names
                IO.File.Delete(n)
            Next
        End Try
    End Sub

    ' Help lists the program and the engine components the EzImage stand-in reports installed.
    <Fact>
    Public Sub Help_ListsTheEngineComponentVersions()
        MakeDisks()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "LoadPanel", Ctl(Of Panel)(w, "PanelHelp"))
        Dim list As ComboBox = Ctl(Of ComboBox)(w, "cmbVersionComponents")
        Assert.Equal({"EzMigration.exe", "EzImage.dll", "EzImage.sys"}, list.Items.Cast(Of Data.DataRowView).Select(Function(r) CStr(r("Name"))))
        list.SelectedIndex = 1
        Assert.Equal("5.0.0.1", Ctl(Of Control)(w, "lblVersion").Text)
    End Sub

    ' A copy of an activated program first installs the disk filter (before PartMgr in the disk
    ' class's upper filters) and asks to restart; No leaves the flag, so it asks again next time.
    <Fact>
    Public Sub InitialReboot_FilterGoesBeforePartMgr_AndTheRestartIsAsked()
        Const diskClass As String = "SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}"
        Registry.LocalMachine.CreateSubKey(diskClass).SetValue("UpperFilters", {"PartMgr"}, RegistryValueKind.MultiString)
        Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services").Close()
        Try
            Dim w As MainWindow = Start("btnDemo")
            Answers.Enqueue("btnNo")
            Assert.Equal("InValid", Inv(w, "CheckForInitialReboot"))
            Assert.Contains("RestartDialog.btnNo", Clicked)
            Assert.Equal({"EzImage", "PartMgr"}, Registry.LocalMachine.OpenSubKey(diskClass).GetValue("UpperFilters"))
            Assert.Equal("1", Registry.LocalMachine.OpenSubKey(Key).GetValue("InitialReboot"))
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(diskClass, False)
            Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\CurrentControlSet\Services\EzImage", False)
        End Try
    End Sub

    ' The boot editor (Help's hidden Boot Editor button) opens on the source and target disks
    ' that the last copy recorded.
    <Fact>
    Public Sub BootEditor_OpensOnTheDisksTheCopyRecorded()
        MakeDisks()
        ' The source volume has a letter, so the editor needs no diskpart to look for its store.
        IO.File.WriteAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("EZIMAGE_DISKS"), "disk0.img.info"), "letter1=E" & vbLf)
        Dim w As MainWindow = Start("btnDemo")
        Dim devices As RegistryKey = Registry.LocalMachine.CreateSubKey(Key & "\Devices")
        devices.SetValue("Source Device", "\\?\ezimage#disk0.img")
        devices.SetValue("Target Device", "\\?\ezimage#disk1.img")
        devices.Close()
        Dim shown As New List(Of String)
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As BCDEdit In Application.OpenForms.OfType(Of BCDEdit).ToList()
                                       shown.AddRange({"CBSourceDevice", "CBTargetDevice"}.Select(Function(n) CType(Ctl(Of ComboBox)(f, n).Tag, SOLROTIA.DataType.DiskDrive).SymbolicName))
                                       f.Close()
                                   Next
                               End Sub
            t.Start()
            Inv(w, "BtnBootEditor_Click", w, EventArgs.Empty)
        End Using
        Assert.Equal({"\\?\ezimage#disk0.img", "\\?\ezimage#disk1.img"}, shown)
    End Sub

    ' Two image disks for the EzImage stand-in: an 8 MB source with one NTFS partition and a mark
    ' at 64 KB, and an empty 16 MB target. Returns what the target holds at the mark.
    Private Shared Function MakeDisks() As Func(Of String)
        Dim disks As String = IO.Path.Combine(IO.Path.GetTempPath(), "EzMigration.Tests.disks" & Process.GetCurrentProcess().Id)
        If IO.Directory.Exists(disks) Then IO.Directory.Delete(disks, True)
        IO.Directory.CreateDirectory(disks)
        Dim source(8 * 1048576 - 1) As Byte
        Text.Encoding.ASCII.GetBytes("EZMIGRATION SOURCE").CopyTo(source, 65536)
        ' One NTFS partition in the MBR: sectors 2048 to 6143.
        source(&H1BE + 4) = 7
        BitConverter.GetBytes(2048).CopyTo(source, &H1BE + 8)
        BitConverter.GetBytes(4096).CopyTo(source, &H1BE + 12)
        source(510) = &H55
        source(511) = &HAA
        IO.File.WriteAllBytes(IO.Path.Combine(disks, "disk0.img"), source)
        IO.File.WriteAllBytes(IO.Path.Combine(disks, "disk1.img"), New Byte(16 * 1048576 - 1) {})
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Return Function() Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(IO.Path.Combine(disks, "disk1.img")), 65536, 18)
    End Function

    ' Copy Drive over two image disks of the EzImage stand-in: a tile dropped on each slot, Next
    ' asks first, and in demo the licence check sends Yes back home without copying.
    <Fact>
    Public Sub CopyDrive_DropBothDisks_NextAsks_DemoLicenceCheckStopsTheCopy()
        Dim copied As Func(Of String) = MakeDisks()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "LoadPanel", Ctl(Of Panel)(w, "PanelCopyDrive"))
        Dim tiles As List(Of Control) = Ctl(Of Control)(w, "pnlDiskDrives").Controls.Cast(Of Control).ToList()
        Assert.Equal(2, tiles.Count)
        Dim slots() As String = {"btnSourceDisk", "btnDestinationDisk"}
        For i As Integer = 0 To 1
            Dim dragged As Control = CType(Mem(w, "_DragControlCopy"), Control)
            dragged.Tag = tiles(i)
            dragged.Location = New Point(-10000, -10000)
            Inv(w, "DiskSlot_MouseEnter", Ctl(Of Control)(w, slots(i)), EventArgs.Empty)
            Assert.Same(tiles(i).Tag, Ctl(Of Control)(w, slots(i)).Tag)
        Next
        Assert.Equal("True,False,True", NavStates(w))

        Ctl(Of Button)(w, "btnForward").PerformClick()
        Assert.True(Ctl(Of Panel)(w, "pnlCopyDriveConfirmation").Visible)
        Answers.Enqueue("BtnFullDemo")
        Answers.Enqueue("Button1")
        Ctl(Of Button)(w, "btnCopyDriveYes").PerformClick()
        Assert.Same(Ctl(Of Panel)(w, "PanelHomeScreen"), Mem(w, "_CurrentPanel"))
        Assert.True(GlobalModule.LicenseSystem.AllowFullDemo)
        Assert.Equal(New String(ChrW(0), 18), copied())

    End Sub

    ' The copy itself: the engine copies the source disk onto the target, reporting through the
    ' window's imaging callback up to 100 percent.
    <Fact>
    Public Sub CopyDrive_CloneDrive_TargetHoldsTheSourceSectors()
        Dim copied As Func(Of String) = MakeDisks()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "LoadPanel", Ctl(Of Panel)(w, "PanelCopyDrive"))
        GlobalModule.SourceDrive = GlobalModule.drivesList(0)
        GlobalModule.targetDrive = GlobalModule.drivesList(1)
        Assert.Equal(0, Inv(w, "CloneDrive"))
        Assert.Equal("EZMIGRATION SOURCE", copied())
        Assert.Equal(100, Mem(w, "ProgressPercent"))
    End Sub

    ' A copy cancelled through the imaging callback ends with the engine's AbortedByUser.
    <Fact>
    Public Sub CopyDrive_CancelledCopy_EndsAsAbortedByUser()
        MakeDisks()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "LoadPanel", Ctl(Of Panel)(w, "PanelCopyDrive"))
        GlobalModule.SourceDrive = GlobalModule.drivesList(0)
        GlobalModule.targetDrive = GlobalModule.drivesList(1)
        Dim copy As Task(Of Object) = Task.Run(Function() Inv(w, "CloneDrive"))
        While Not copy.IsCompleted
            GlobalModule.CancelImageRequest = True
        End While
        Assert.Equal(DiskManagerCodes.AbortedByUser, CType(copy.Result, DiskManagerCodes))
    End Sub

    <Fact>
    Public Sub Progress_CancelAsksFirst_YesStopsTheCopy()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "StartProgressMonitor", 1, True)
        Assert.Same(Ctl(Of Panel)(w, "PanelProgress"), Mem(w, "_CurrentPanel"))
        Assert.Equal("False,True,False", NavStates(w))
        Assert.False(Ctl(Of Control)(w, "ebExplorer").Enabled)

        Ctl(Of Button)(w, "btnCancel").PerformClick()
        Assert.True(Ctl(Of Panel)(w, "pnlConfirmCancel").Visible)
        Ctl(Of Button)(w, "btnCancelYes").PerformClick()

        Assert.False(Ctl(Of Panel)(w, "pnlConfirmCancel").Visible)
        Assert.True(CBool(Mem(w, "_OperationCancelled")))
        Assert.True(GlobalModule.CancelImageRequest)
        Assert.Equal("False,False,False", NavStates(w))
    End Sub

    <Fact>
    Public Sub ExplorerBar_OverviewGroup_ReturnsToTheHomeScreen()
        Dim w As MainWindow = Start("btnDemo")
        Inv(w, "StartProgressMonitor", 1, False)
        Inv(w, "StopProgressMonitor")
        Ctl(Of Control)(w, "ebExplorer").Controls.OfType(Of Button).First(Function(b) b.Text = "Overview").PerformClick()
        Assert.Same(Ctl(Of Panel)(w, "PanelHomeScreen"), Mem(w, "_CurrentPanel"))
        Assert.True(Ctl(Of Panel)(w, "PanelHomeScreen").Visible)
        Assert.False(Ctl(Of Panel)(w, "PanelProgress").Visible)
    End Sub
#End Region

#Region "Manage Partitions"
    ' One 32 MB image disk for the EzImage stand-in: an 8 MB FAT32 volume F: at sector 2048 and
    ' free space after it. Returns the disk's file.
    Private Shared Function MakeFatDisk() As String
        Dim disks As String = IO.Path.Combine(IO.Path.GetTempPath(), "EzMigration.Tests.disks" & Process.GetCurrentProcess().Id)
        If IO.Directory.Exists(disks) Then IO.Directory.Delete(disks, True)
        IO.Directory.CreateDirectory(disks)
        Dim disk(32 * 1048576 - 1) As Byte
        disk(&H1BE + 4) = &HB
        BitConverter.GetBytes(2048).CopyTo(disk, &H1BE + 8)
        BitConverter.GetBytes(16384).CopyTo(disk, &H1BE + 12)
        disk(510) = &H55
        disk(511) = &HAA
        Dim file As String = IO.Path.Combine(disks, "disk0.img")
        IO.File.WriteAllBytes(file, disk)
        IO.File.WriteAllText(file & ".info", "letter1=F" & vbLf)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Return file
    End Function

    ' The MBR entries of an image disk: system ID, start and sector count.
    Private Shared Function Partitions(file As String) As String
        Dim mbr() As Byte = IO.File.ReadAllBytes(file).Take(512).ToArray()
        Return String.Join(";", Enumerable.Range(0, 4).Where(Function(i) mbr(&H1BE + 16 * i + 4) <> 0).Select(
            Function(i) String.Format("{0:X}@{1}+{2}", mbr(&H1BE + 16 * i + 4), BitConverter.ToUInt32(mbr, &H1BE + 16 * i + 8), BitConverter.ToUInt32(mbr, &H1BE + 16 * i + 12))))
    End Function

    ' Opens the disk map as the Manage Partitions tile does and returns the first disk's volume labels.
    Private Shared Function OpenDiskMap(w As MainWindow) As List(Of UltraLabel)
        Inv(w, "LoadPanel", Ctl(Of Panel)(w, "PanelManagePartitions"))
        Return VolumeLabels(w)
    End Function

    Private Shared Function VolumeLabels(w As MainWindow) As List(Of UltraLabel)
        Return Ctl(Of Control)(w, "pnlDiskContainer").Controls.Find("lblVolume0", True).Concat(Ctl(Of Control)(w, "pnlDiskContainer").Controls.Find("lblVolume1", True)).Cast(Of UltraLabel).ToList()
    End Function

    ' Right-clicks a volume: its menu is built as it opens; returns the menu's item texts.
    Private Shared Function OpenVolumeMenu(label As UltraLabel) As ToolStripItemCollection
        label.ContextMenuStrip.Show(label, Point.Empty)
        Return label.ContextMenuStrip.Items
    End Function

    <Fact>
    Public Sub ManagePartitions_DiskMapShowsTheVolumesOfTheImageDisk_WithoutAnError()
        MakeFatDisk()
        Dim w As MainWindow = Start("btnDemo")
        Dim volumes As List(Of UltraLabel) = OpenDiskMap(w)
        Assert.Empty(Shown)
        Assert.Equal(2, volumes.Count)
        Assert.Contains("8.00 MB (FAT32 )", volumes(0).Text)
        Assert.Contains("(Unallocated )", volumes(1).Text)
    End Sub

    ' Expand: the slider takes space from the free space on the right, Next asks, Yes grows the
    ' volume on the disk by what the slider shows.
    <Fact>
    Public Sub ManagePartitions_Expand_GrowsTheVolumeIntoTheFreeSpace()
        Dim file As String = MakeFatDisk()
        Dim w As MainWindow = Start("btnDemo")
        Dim volumes As List(Of UltraLabel) = OpenDiskMap(w)
        OpenVolumeMenu(volumes(0)).Cast(Of ToolStripItem).First(Function(i) i.Text = "Expand Partition").PerformClick()
        Ctl(Of TrackBar)(w, "tbPartitionExpander").Value = 50
        Dim addedMB As Long = CLng(Mem(w, "volumeSizeAdditionMB"))
        Assert.True(addedMB >= 8)
        Ctl(Of Button)(w, "btnForward").PerformClick()
        Assert.True(Ctl(Of Panel)(w, "pnlManagePartitionsConfirmation").Visible)

        GlobalModule.LicenseSystem.AllowFullDemo = True
        ConfirmPartitionChange(w)
        Assert.Equal(AppResources.Messages.VolumeExpansionSuccess, Shown.Last())
        Assert.Equal("B@2048+" & (16384 + addedMB * 2048), Partitions(file))
    End Sub

    ' Yes runs 008's partition worker, which shows its notice and pumps messages on its own thread
    ' while this one pumps too; Mono's X11 driver then races on its one hover timer if the pointer,
    ' which the program put over the slider, moves over a window. The pointer leaves the windows first.
    Private Shared Sub ConfirmPartitionChange(w As MainWindow)
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
        Application.DoEvents()
        Ctl(Of Button)(w, "btnManagePartitionsYes").PerformClick()
    End Sub

    ' Convert: a FAT volume's menu offers it and asks first; in demo the licence check stops it.
    <Fact>
    Public Sub ManagePartitions_ConvertFatVolume_AsksFirst_DemoLicenceCheckStopsIt()
        Dim file As String = MakeFatDisk()
        Dim w As MainWindow = Start("btnDemo")
        Dim volumes As List(Of UltraLabel) = OpenDiskMap(w)
        OpenVolumeMenu(volumes(0)).Cast(Of ToolStripItem).First(Function(i) i.Text = "Convert to NTFS").PerformClick()
        Assert.True(Ctl(Of Panel)(w, "pnlManagePartitionsConfirmation").Visible)

        Answers.Enqueue("btnDemo")
        Ctl(Of Button)(w, "btnManagePartitionsYes").PerformClick()
        Assert.Equal({"ActivationDialog.btnDemo", "ActivationDialog.btnDemo"}, Clicked)
        Assert.Same(Ctl(Of Panel)(w, "PanelHomeScreen"), Mem(w, "_CurrentPanel"))
        Assert.DoesNotContain("fs1=", IO.File.ReadAllText(file & ".info"))
    End Sub

    ' Move: a volume dropped on the free space is shown there at once; Next, Yes moves it on the disk.
    ' Move and expand (the dropped volume then grown by all the slider offers): the notice tells what
    ' became of the expansion.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ManagePartitions_DragVolumeOntoFreeSpace_MovesIt(expand As Boolean)
        Dim file As String = MakeFatDisk()
        Dim w As MainWindow = Start("btnDemo")
        Dim volumes As List(Of UltraLabel) = OpenDiskMap(w)
        Dim dragged As Control = CType(Mem(w, "_DragControlCopy"), Control)
        dragged.Tag = volumes(0)
        dragged.Location = New Point(-10000, -10000)
        Inv(w, "VolumeLabel_MouseEnter", volumes(1), EventArgs.Empty)
        Assert.Contains(VolumeLabels(w), Function(l) l.Text.EndsWith("MB (FAT32)"))
        If expand Then
            OpenVolumeMenu(VolumeLabels(w).First(Function(l) l.Text.EndsWith("MB (FAT32)"))).Cast(Of ToolStripItem).First(Function(i) i.Text = "Expand Partition").PerformClick()
            Ctl(Of TrackBar)(w, "tbPartitionExpander").Value = Ctl(Of TrackBar)(w, "tbPartitionExpander").Maximum
        End If

        GlobalModule.LicenseSystem.AllowFullDemo = True
        Ctl(Of Button)(w, "btnForward").PerformClick()
        ConfirmPartitionChange(w)
        Assert.NotEqual("B@2048+16384", Partitions(file))
        Dim expanded As Boolean = Not Partitions(file).EndsWith("+16384")
        Assert.Equal(If(Not expand, AppResources.Messages.VolumeMoveSuccess, If(expanded, AppResources.Messages.VolumeMoveAndExpandSuccess, AppResources.Messages.VolumeExpansionFailed)), Shown.Last())
        Assert.Matches("^B@[0-9]+\+" & If(expand, "[0-9]+", "16384") & "$", Partitions(file))
    End Sub

    ' Create partition (the button the volume menu keeps disabled): the wizard's Finish makes the
    ' partition in the free space.
    <Fact>
    Public Sub CreatePartition_WizardFinish_MakesThePartitionInTheFreeSpace()
        Dim file As String = MakeFatDisk()
        Dim w As MainWindow = Start("btnDemo")
        Dim free As UltraLabel = OpenDiskMap(w)(1)
        Ctl(Of Control)(w, "btnCreateNewPartition").Tag = free.Tag
        Inv(w, "btnCreateNewPartition_Click", Ctl(Of Control)(w, "btnCreateNewPartition"), EventArgs.Empty)
        Dim wizard As DiskManagerWizard = Application.OpenForms.OfType(Of DiskManagerWizard).First()
        For i As Integer = 1 To 6
            Ctl(Of Button)(wizard, "btnDiskManagerNext").PerformClick()
        Next
        Assert.Equal("New Partition Wizard completed Succssfully", Shown.Last())
        Assert.StartsWith("B@2048+16384;7@18432+", Partitions(file))
    End Sub
#End Region

#Region "Registration checks"
    <Theory>
    <InlineData("Ann", "Lee", "ann@example.com", True)>
    <InlineData("Ann", "Lee", "", False)>
    <InlineData("Ann", "Lee", "ann@example", False)>
    <InlineData("", "Lee", "ann@example.com", False)>
    Public Sub Registration_OkOnlyWithBothNamesAndAValidEmail(first As String, last As String, email As String, ok As Boolean)
        Dim f As New TechSupportForm
        Ctl(Of Control)(f, "txtFirstName").Text = first
        Ctl(Of Control)(f, "txtLastName").Text = last
        Ctl(Of Control)(f, "txtEmailAddress").Text = "x"
        Ctl(Of Control)(f, "txtEmailAddress").Text = email
        Assert.Equal(ok, Ctl(Of Control)(f, "btnOK").Enabled)
        Assert.Equal(ok, CBool(Inv(f, "IsFormValidated")))
        Assert.Equal(If(ok, "Ann Lee", " "), GlobalModule.ResisteredUserName)
    End Sub
#End Region

#Region "Disk map rules"
    ' A volume label as the disk map builds it: label in a layout panel in a container in the disk's
    ' group box, whose Tag is the disk.
    Private Shared Function VolumeLabel(disk As DiskDrive, v As Volume, Optional width As Integer = 100) As UltraLabel
        Dim box As New UltraExpandableGroupBox With {.Tag = disk}
        Dim container As New UltraExpandableGroupBoxPanel
        Dim layout As New Panel With {.Width = 1000}
        Dim lbl As New UltraLabel With {.Tag = v, .Width = width, .Name = "lblVolume" & v.VolumeID}
        box.Controls.Add(container)
        container.Controls.Add(layout)
        layout.Controls.Add(lbl)
        Return lbl
    End Function

    Private Shared Function Vol(id As Integer, format As String, sizeGB As Double, Optional extendedGB As Double = 0) As Volume
        Return New Volume With {.VolumeID = id, .Format = format, .SizeGB = sizeGB, .SizeMB = sizeGB * 1024,
                                .InExtendedPartition = extendedGB > 0, .ExtendedVolumeSizeGB = extendedGB, .DriveLetter = ""}
    End Function

    <Theory>
    <InlineData("NTFS", 10, "Unallocated ", 20, 0, True)>
    <InlineData("NTFS", 10, "Unallocated ", 10, 0, False)>
    <InlineData("NTFS", 10, "NTFS", 20, 0, False)>
    <InlineData("NTFS", 10, "Unallocated", 20, 0, False)>
    <InlineData("NTFS", 10, "Unallocated ", 20, 30, False)>
    Public Sub VolumeDrop_OnlyOntoLargerUnallocatedSpaceOfTheSameDisk(srcFormat As String, srcGB As Double, dstFormat As String, dstGB As Double, srcExtendedGB As Double, accepted As Boolean)
        Dim w As New MainWindow
        Dim disk As New DiskDrive With {.DiskIndex = 0}
        Dim src As UltraLabel = VolumeLabel(disk, Vol(0, srcFormat, srcGB, srcExtendedGB))
        Dim dst As UltraLabel = VolumeLabel(disk, Vol(1, dstFormat, dstGB))
        Assert.Equal(accepted, CBool(Inv(w, "CanAcceptVolumeDrop", src, dst)))
    End Sub

    <Fact>
    Public Sub VolumeDrop_NeverOntoItselfOrAnotherDisk()
        Dim w As New MainWindow
        Dim space As Volume = Vol(1, "Unallocated ", 20)
        Dim src As UltraLabel = VolumeLabel(New DiskDrive With {.DiskIndex = 0}, Vol(1, "NTFS", 10))
        Assert.False(CBool(Inv(w, "CanAcceptVolumeDrop", src, VolumeLabel(New DiskDrive With {.DiskIndex = 0}, space))))
        space.VolumeID = 2
        Assert.False(CBool(Inv(w, "CanAcceptVolumeDrop", src, VolumeLabel(New DiskDrive With {.DiskIndex = 1}, space))))
    End Sub

    ' Expanding by the slider: the left volume gains what the right one loses, in pixels and in
    ' whole 8 MB steps of the right volume's sectors; at the slider's end the pending addition is 0.
    <Fact>
    Public Sub Expand_SliderMovesSizeFromTheRightVolume_InWhole8MBSteps()
        Dim w As New MainWindow
        Dim disk As New DiskDrive With {.DiskIndex = 0, .GUID = "{disk-0}"}
        Dim native As New SOLROTIA.DataType.DiskDrive With {.Guid = "{disk-0}", .BytesPerSector = 512}
        native.m_DeviceLayout = New SOLROTIA.DataType.DeviceLayOut
        native.m_DeviceLayout.m_UnitInfo = New SOLROTIA.DataType.DeviceLayOut.UnitLayOut(1) {}
        native.DeviceLayOut.Size(1) = 2097152UL
        GlobalModule.drivesList = {native}
        Dim left As UltraLabel = VolumeLabel(disk, Vol(0, "NTFS", 2), 200)
        Dim right As UltraLabel = VolumeLabel(disk, Vol(1, "Unallocated ", 1), 300)
        right.Parent.Controls.Remove(right)
        left.Parent.Controls.Add(right)
        SetMem(w, "_LeftVolumeLabel", left)
        SetMem(w, "_RightVolumeLabel", right)
        SetMem(w, "_LeftVolumeBaseWidth", 200)
        SetMem(w, "_RightVolumeBaseWidth", 300)
        Dim slider As TrackBar = Ctl(Of TrackBar)(w, "tbPartitionExpander")
        slider.Tag = "Expend Partition"

        slider.Value = 40
        Assert.Equal(320, left.Width)
        Assert.Equal(180, right.Width)
        Assert.Equal(408L, CLng(Mem(w, "volumeSizeAdditionMB")))
        Assert.Equal(408.0, CDbl(Mem(w, "_VolumeSizeAdditionMB")))
        Assert.StartsWith("2.40 GB", left.Text)

        slider.Value = slider.Maximum
        Assert.Equal(0, right.Width)
        Assert.Equal(1024L, CLng(Mem(w, "volumeSizeAdditionMB")))
        Assert.Equal(0.0, CDbl(Mem(w, "_VolumeSizeAdditionMB")))
    End Sub
#End Region

End Class
