Imports Microsoft.Win32
Imports SOLROTIA.DataType
Imports Xunit

' Runs 017's jobs as 008 and 009 call them, against the stand-in servers of stubs/Servers.
Public Class LogsWizardTests
    Const Data As String = "/tmp/suite-servers"
    Shared ReadOnly AppPath As String = Application.StartupPath & Path.DirectorySeparatorChar
    Shared ReadOnly Boxes As New List(Of String)

    Shared Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim here As String = Path.GetDirectoryName(GetType(LogsWizardTests).Assembly.Location)
        Process.Start("sh", Path.GetFullPath(Path.Combine(here, "../../../../../stubs/Servers/start.sh")) & " " & Data).WaitForExit()
        ' The forms first ask http://www.google.com/ whether the machine is online; a local
        ' answer stands in for it (local addresses bypass this proxy).
        Dim web As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        web.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & CType(web.LocalEndpoint, Net.IPEndPoint).Port & "/", True)
        Call New Threading.Thread(
            Sub()
                Do
                    Using c = web.AcceptTcpClient(), s = c.GetStream()
                        s.Read(New Byte(4095) {}, 0, 4096)
                        Dim ok As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
                        s.Write(ok, 0, ok.Length)
                    End Using
                Loop
            End Sub) With {.IsBackground = True}.Start()
        ' What the installer and the program leave: registration, message key, folders, the exes
        ' (the program's faked, EzBackup.exe the stand-in's, which the build puts beside this dll).
        Register()
        Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzBackup 5.0\Messages").Close()
        Directory.CreateDirectory(AppPath & "Logs")
        Directory.CreateDirectory(AppPath & "Boot")
        File.Copy(GetType(SOLROTIA.RegEx.RegExValidator).Assembly.Location, AppPath & "EzMigration.exe", True)
        File.Copy(Path.Combine(here, "EzBackup.exe"), AppPath & "EzBackup.exe", True)
        GlobalModeul.LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(Enums.ProductsType.EzMigration, DupliDisk5.Duplication_ProductsLine.None)
    End Sub

    ' The form writes a typed phone number back here, so the send test registers anew.
    Private Shared Sub Register()
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\SOLROTIA\EzMigration\EzRegistration")
            k.SetValue("Name", "Ann Lee") : k.SetValue("Email", "ann@example.com")
            k.SetValue("Phone Number", "555-123-4567") : k.SetValue("UserID", "U17")
        End Using
    End Sub

    Private Shared Function C(f As Form, name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Received(op As String) As String()
        Dim dir As String = Path.Combine(Data, "received")
        Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*-" & op & ".xml").OrderBy(Function(f) f).ToArray(), New String() {})
    End Function

    ' While a dialog is up: answers every message box with Yes (keeping its text) and posts each
    ' other open form to act (a timer does not tick again while its own tick runs a dialog);
    ' after a minute it closes them, so a test fails instead of hanging.
    Private Shared Function Drive(act As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}, start As Integer = Environment.TickCount
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        Boxes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                        f.DialogResult = DialogResult.Yes
                    ElseIf Environment.TickCount - start > 60000 Then
                        f.Close()
                    Else
                        f.BeginInvoke(act, f)
                    End If
                Next
            End Sub
        Boxes.Clear()
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub SendLogs_ZipsUploadsAndMailsSupport()
        Register()
        Dim before As Integer = Received("Support-SendNotifyEmailToSOLROTIA").Length
        Dim form As New LogsWizard.Support, clicked As Boolean
        Using Drive(Sub(f)
                        If f Is form AndAlso Not clicked Then clicked = True : C(f, "btnOK").PerformClick()
                    End Sub)
            form.Start(Enums.ProductsType.EzMigration)
        End Using
        Dim mails As String() = Received("Support-SendNotifyEmailToSOLROTIA")
        Assert.Equal(before + 1, mails.Length)
        Dim zip As String = XElement.Load(mails.Last()).Descendants().First(Function(e) e.Name.LocalName = "Attachement").Value
        Assert.StartsWith("webservices/LogSupport/EzMigration/Logs_Ann Lee_", zip)
        Using z = IO.Compression.ZipFile.OpenRead(Path.Combine(Data, "ftp", zip.Substring("webservices/".Length)))
            Assert.Contains(z.Entries, Function(e) e.Name = "UserLicenseInformation.txt")
        End Using
        Assert.Contains("EzMigration Logs successfully sent", Boxes)
    End Sub

    ' The hex editor's Send Logs sends as EzDiskEditor, a product with no executable of its own.
    <Fact>
    Public Sub SendLogs_FromTheHexEditorUploadsTheLogs()
        Dim before As Integer = Received("Support-SendNotifyEmailToSOLROTIA").Length
        Dim form As New LogsWizard.Support, clicked As Boolean
        Using Drive(Sub(f)
                        If f IsNot form OrElse clicked Then Return
                        clicked = True
                        C(f, "txtFirstName").Text = "Ann" : C(f, "txtLastName").Text = "Lee"
                        C(f, "txtEmailAddress").Text = "ann@example.com" : C(f, "txtPhoneNumber").Text = "555-123-4567"
                        C(f, "btnOK").PerformClick()
                    End Sub)
            form.Start(Enums.ProductsType.EzDiskEditor)
        End Using
        Assert.Equal(before + 1, Received("Support-SendNotifyEmailToSOLROTIA").Length)
    End Sub

    ' Without the program's Boot folder the collection fails, and the user is told so.
    <Fact>
    Public Sub SendLogs_FailedCollectionIsNotReportedAsSent()
        Register()
        Directory.Delete(AppPath & "Boot", True)
        Dim form As New LogsWizard.Support, clicked As Boolean
        Try
            Using Drive(Sub(f)
                            If f Is form AndAlso Not clicked Then clicked = True : C(f, "btnOK").PerformClick()
                        End Sub)
                form.Start(Enums.ProductsType.EzMigration)
            End Using
        Finally
            Directory.CreateDirectory(AppPath & "Boot")
        End Try
        Assert.Contains("EzMigration Logs could not be sent", Boxes)
    End Sub

    <Theory>
    <InlineData("", "555-123-4567", "ann@example.com")>
    <InlineData("Ann", "12", "ann@example.com")>
    <InlineData("Ann", "555-123-4567", "ann@example")>
    Public Sub SendLogs_RefusesMissingNameOrBadContact(first As String, phone As String, mail As String)
        Dim form As New LogsWizard.Support, ticks As Integer
        Using Drive(Sub(f)
                        If f IsNot form Then Return
                        ticks += 1
                        If ticks = 1 Then
                            C(f, "txtFirstName").Text = first : C(f, "txtEmailAddress").Text = mail
                            C(f, "txtPhoneNumber").Text = phone : C(f, "btnOK").PerformClick()
                        ElseIf ticks = 3 Then
                            f.Close()
                        End If
                    End Sub)
            form.Start(Enums.ProductsType.EzMigration)
        End Using
        Assert.DoesNotContain(Boxes, Function(b) b.Contains("Do you wish to proceed"))
        If phone = "12" Then Assert.Contains("Please enter a valid Phone Number.", Boxes)
    End Sub

    <Fact>
    Public Sub ExceptionReport_SendDepositsAndLogsIt()
        Dim before As Integer = Received("EzBackupUsers-LogException").Length
        Dim dlg As New LogsWizard.GlobalException, report As String = Nothing, id As String = Guid.NewGuid().ToString()
        Using Drive(Sub(f)
                        If f Is dlg AndAlso report Is Nothing Then
                            report = CStr(C(f, "LinkLabel1").Tag) : C(f, "SendGlobalException").PerformClick()
                        End If
                    End Sub)
            dlg.HandleMyException(Me, New Threading.ThreadExceptionEventArgs(New InvalidOperationException(id)), "EzMigration.exe")
        End Using
        Assert.Contains(id, report)
        Dim logged As String() = Received("EzBackupUsers-LogException")
        Assert.Equal(before + 1, logged.Length)
        Assert.Contains(id, File.ReadAllText(logged.Last()))
        Assert.Contains("U17", File.ReadAllText(logged.Last()))
        Assert.Contains("EzBackup.exe - 5.0.0.0", File.ReadAllText(logged.Last()))
        Assert.Contains(id, File.ReadAllText(Directory.GetFiles(Path.Combine(Data, "ftp", "LogSupport", "EzMigration.exe", "Exceptions"), "Ann Lee-U17-????-??-?? ??-??-??-Exception.txt").Max()))
    End Sub

    <Fact>
    Public Sub ExceptionReport_DontSendClosesWithoutLogging()
        Dim before As Integer = Received("EzBackupUsers-LogException").Length
        Dim dlg As New LogsWizard.GlobalException
        Using Drive(Sub(f)
                        If f Is dlg Then C(f, "DoNotSendGlobalException").PerformClick()
                    End Sub)
            dlg.HandleMyException(Me, New Threading.ThreadExceptionEventArgs(New Exception("x")), "EzMigration.exe")
        End Using
        Assert.Equal(DialogResult.Cancel, dlg.DialogResult)
        Assert.Equal(before, Received("EzBackupUsers-LogException").Length)
    End Sub

    Private Shared Function Message(schedule As DataTypes.EcxecutionSchedules) As DataTypes.WebMessages
        Return New DataTypes.WebMessages With {.MessageID = Guid.NewGuid().ToString("N"), .EcxectionTime = schedule,
            .MessageType = DataTypes.MessagesTypes.InformationMessage, .Rtf = "{\rtf1 New version out}", .Time = Now.AddDays(1)}
    End Function

    <Fact>
    Public Sub Message_NewShowsOnceAndNotAgain()
        Dim m As DataTypes.WebMessages = Message(DataTypes.EcxecutionSchedules.Now)
        Dim first As New LogsWizard.EzMessages, again As New LogsWizard.EzMessages
        first.ProcessMesage(m)
        again.ProcessMesage(m)
        Assert.True(first.Visible)
        Assert.Contains("New version out", C(first, "TBMessageBody").Text)
        Assert.False(again.Visible)
        first.Close()
    End Sub

    <Fact>
    Public Sub Message_ScheduledWaitsForItsTime()
        Dim m As DataTypes.WebMessages = Message(DataTypes.EcxecutionSchedules.SchduleIt)
        Dim form As New LogsWizard.EzMessages
        form.ProcessMesage(m)
        Assert.False(form.Visible)
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Messages\" & m.MessageID)
            Assert.Equal("Pendding", k.GetValue("Status"))
            Assert.Equal(m.Time.ToString(), CStr(k.GetValue("Exceution Time")))
        End Using
    End Sub
End Class
