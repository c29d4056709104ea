Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Scheduling_Editor
Imports SOLROTIA.DataType.DataTypes
Imports Xunit

' Runs 018's jobs through the Scheduling Editor as 009 opens it (New, then shown), answering the
' dialogs it shows the way a user would.
Public Class SchedulingEditorTests
    Implements IDisposable
    Shared ReadOnly AppPath As String = Application.StartupPath & Path.DirectorySeparatorChar
    Shared ReadOnly GlobalModule As Type = GetType(Scheduling_Manager).Assembly.GetType("Scheduling_Editor.GlobalModule")
    ReadOnly Shown As New List(Of String)
    Private SitePassword As String = "<FTP_PASSWORD>"
    WithEvents DialogTimer As New Timer With {.Interval = 200}

    Sub New()
        File.Delete(AppPath & "EzBackupScheulesList.dat")
        File.Delete(AppPath & "FTPAcounts.dat")
        If Directory.Exists(AppPath & "JobLists") Then Directory.Delete(AppPath & "JobLists", True)
        DialogTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogTimer.Dispose()
    End Sub

    Shared Function Inv(o As Object, name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf o Is Type, DirectCast(o, Type), o.GetType())
        Return t.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(If(TypeOf o Is Type, Nothing, o), args)
    End Function

    Shared Function Mem(o As Object, name As String) As Object
        Dim t As Type = If(TypeOf o Is Type, DirectCast(o, Type), o.GetType())
        Const all As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
        Dim p As PropertyInfo = t.GetProperty(name, all)
        Dim target As Object = If(TypeOf o Is Type, Nothing, o)
        Return If(p IsNot Nothing, p.GetValue(target), t.GetField(name, all).GetValue(target))
    End Function

    ' Answers each dialog: message boxes with Yes (or their only button), the location wizard with
    ' an FTP site, the print dialog with OK; message texts and a preview's report go to Shown.
    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case f.GetType.Name
                Case "MessageBoxForm", "frmEzbMsgBox"
                    Shown.Add(String.Join(" ", f.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f))) &
                              String.Join(" ", f.Controls.Find("lblMessage", True).Select(Function(c) c.Text)))
                    Dim buttons = AllControls(f).OfType(Of IButtonControl).Cast(Of Control).Where(Function(b) b.Visible).ToList()
                    CType(If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim = "Yes"), buttons.First), IButtonControl).PerformClick()
                Case "FTPAccountWizard"
                    Dim v = {"TBSiteName", "Updates Site", "TBSiteIP", "ftp.updates.example", "TBUserName", "updatesvc", "TBPassword", SitePassword}
                    For i As Integer = 0 To v.Length - 1 Step 2
                        CType(Mem(f, v(i)), Control).Text = v(i + 1)
                    Next
                    CType(Mem(f, "BtnOK"), Button).PerformClick()
                Case "DialogForm"
                    AllControls(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Select
            Dim report = TryCast(f.Tag, CPrintReportString.ReportDocument)
            If report IsNot Nothing Then
                Shown.Add(report.Title & vbLf & String.Join(vbLf, report.Headers.Concat(report.Lines)))
                Shown.Add("pages " & AllControls(f).OfType(Of PictureBox).Count)
                f.Close()
            End If
        Next
    End Sub

    Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Shared Function Open() As Scheduling_Manager
        Dim f As New Scheduling_Manager
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' What a user does for a new schedule: Schedule > Create, pick the type and the next run.
    Shared Function AddSchedule(f As Scheduling_Manager, type As String, nextRun As Date) As UltraGridRow
        CType(Mem(f, "CreateNewScheduleToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Dim row As UltraGridRow = f.Controls.Find("ugrScheduls", True).Cast(Of UltraGrid).First.ActiveRow
        row.Cells("Backup Type").Value = type
        row.Cells("Next Run").Value = nextRun
        Return row
    End Function

    Shared Function Saved() As List(Of Schedule)
        Using s As New FileStream(AppPath & "EzBackupScheulesList.dat", FileMode.Open)
            Return CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(s), List(Of Schedule))
        End Using
    End Function

    <Fact>
    Public Sub Schedules_AreAddedListedDisabledEnabledAndDeleted()
        Dim f = Open()
        Dim first = AddSchedule(f, "Image Backup", Now.AddHours(3))
        Assert.True(Inv(f, "SaveCurrentSchedule", first, False))
        Dim second = AddSchedule(f, "Image Backup", Now.AddHours(5))
        Assert.True(Inv(f, "SaveCurrentSchedule", second, False))
        f.Close()
        Assert.Equal(2, Saved.Count)

        f = Open()
        Dim grid As UltraGrid = f.Controls.Find("ugrScheduls", True)(0)
        Assert.Equal(2, grid.Rows.Count)
        Assert.Equal("Image Backup", grid.Rows(1).Cells("Backup Type").Text)
        ' Listed disabled: their location is neither the backup device nor a saved account.
        Assert.Equal("Disabled", grid.Rows(1).Cells("Details").Text)
        Inv(f, "EnableSchedule_Click", New ToolStripMenuItem With {.Tag = grid.Rows(0)}, EventArgs.Empty)
        Assert.Equal({"Ready", "Disabled"}, Saved.Select(Function(s) s.Status))
        Inv(f, "DisableSchedule_Click", New ToolStripMenuItem With {.Tag = grid.Rows(0)}, EventArgs.Empty)
        Assert.False(Saved(0).IsEnabled)
        Inv(f, "DeleteSchedule_Click", New ToolStripMenuItem With {.Tag = grid.Rows(0)}, EventArgs.Empty)
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal(1, Saved.Count)
        CType(Mem(f, "DeleteAllSchedulesToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Empty(Saved)
        f.Close()
    End Sub

    <Fact>
    Public Sub Schedules_OfOneTypeLessThanAnHourApartAreRefused()
        Dim f = Open()
        Dim at As Date = Now.AddHours(3)
        Assert.True(Inv(f, "SaveCurrentSchedule", AddSchedule(f, "Image Backup", at), False))
        Assert.False(Inv(f, "SaveCurrentSchedule", AddSchedule(f, "Image Backup", at.AddMinutes(40)), False))
        Assert.Contains(Shown, Function(s) s.Contains("run time should be at least 1 hour later than Schedule Number 1"))
        Assert.False(Inv(f, "SaveCurrentSchedule", AddSchedule(f, "Selected Files", at.AddMinutes(40)), False)) ' no job list named yet
        Assert.Single(Saved)
        ' A day and 20 minutes apart is more than an hour, though the hour parts are the same.
        Assert.True(Inv(f, "SaveCurrentSchedule", AddSchedule(f, "Image Backup", at.AddDays(1).AddMinutes(20)), False))
        Assert.Equal(2, Saved.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EventTriggers_KeepOneScheduleEach_AndTheTimedRunsFollowTheirFrequency()
        Dim f = Open()
        Dim list As List(Of Schedule) = Mem(GlobalModule, "Schedules")
        list.Clear()
        For Each id As String In {"1", "2", "3"}
            list.Add(New Schedule With {.ID = id, .Type = "Image Backup", .Frequency = "EzTouch Button Pressed", .Valid = True, .IsEnabled = True, .FTPAccount = New CCAccount With {.AccoutType = SOLROTIA.DataType.Enums.BackupLocations.BackupDevice}})
        Next
        Inv(f, "VerifySchedulesIntegrity")
        Assert.Equal("3", list.Single.ID)
        Dim trigger = GetType(Scheduling_Manager).Assembly.GetType("Scheduling_Editor.Scheduling")
        Assert.Equal("3", CType(Inv(trigger, "CheckForPushButtonEventSchedule"), Schedule).ID)

        Dim at As New Date(2026, 3, 2, 14, 30, 0)
        Dim daily As New Schedule With {.Frequency = "Daily", .Time = at}
        Assert.Equal(at, Inv(trigger, "NextRunTime", daily, at.Date.AddHours(9)))
        Assert.Equal(at.AddDays(1), Inv(trigger, "NextRunTime", daily, at.AddHours(1)))
        Assert.Equal(at.AddHours(1), Inv(trigger, "NextRunTime", New Schedule With {.Frequency = "Hourly", .Time = at}, at))
        Assert.Equal(at.AddDays(7), Inv(trigger, "NextRunTime", New Schedule With {.Frequency = "Weekly", .Time = at}, at))
        Assert.Equal(at, f.CalulateNextRun("Weekly", at.AddMilliseconds(700)))
        Assert.Equal(Date.MinValue, f.CalulateNextRun("System Shutdown", at))
        ' The Frequency list offers System Shutdown while no other row uses it.
        Inv(f, "ShouldweRemovedAnyEvnetOptionFromList", AddSchedule(f, "Image Backup", Now.AddHours(3)))
        Dim values As Infragistics.Win.ValueList = Mem(f, "FrequencyValues")
        Assert.Contains("System Shutdown", values.ValueListItems.Cast(Of Infragistics.Win.ValueListItem).Select(Function(v) v.DisplayText))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub JobLists_AreSavedLoadedAndDeleted()
        Dim f = Open()
        Dim row = AddSchedule(f, "Selected Files", Now.AddHours(3))
        Dim types = CType(row.Cells("Backup Type").Tag, Infragistics.Win.UltraWinTree.UltraTree).Nodes("Selected Files").Nodes("Specific File types")
        types.Nodes("*--Documents").CheckedState = CheckState.Checked
        types.Nodes("*--Music").CheckedState = CheckState.Checked
        CType(Mem(f, "TBJobListName"), TextBox).Text = "Weekly"
        Assert.True(Inv(f, "SaveCurrentSchedule", row, False))
        Dim list As String = AppPath & "JobLists" & Path.DirectorySeparatorChar & "Weekly.ezbjoblist"
        Assert.Equal({"*--Documents", "*--Music"}, File.ReadAllLines(list))
        f.Close()

        f = Open()
        Dim files As ComboBox = Mem(f, "TaskFilesList")
        Assert.Equal({"Create..", "Weekly"}, files.Items.Cast(Of String))
        row = f.Controls.Find("ugrScheduls", True).Cast(Of UltraGrid).First.Rows(0)
        types = CType(row.Cells("Backup Type").Tag, Infragistics.Win.UltraWinTree.UltraTree).Nodes("Selected Files").Nodes("Specific File types")
        Assert.Equal({"Documents", "Music"}, types.Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode).Where(Function(n) n.CheckedState = CheckState.Checked).Select(Function(n) n.Text))
        files.SelectedIndex = 1
        Inv(f, "DeleteCurrentJobList")
        Assert.False(File.Exists(list))
        Assert.Empty(Saved)
        Assert.Contains(Shown, Function(s) s.Contains("Joblist - 'Weekly' is been used by schedules (1)"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BackupLocations_AreEditedListedAndAnOffsiteOneNeedsAnFTPLogin()
        Dim f = Open()
        f.AlllowCarbonCopy = True
        Dim row = AddSchedule(f, "Selected Files", Now.AddHours(3))
        Inv(f, "BtnMore_Click", Mem(f, "BtnEdit"), EventArgs.Empty)
        Dim sites As Infragistics.Win.UltraWinTree.UltraTree = Mem(f, "UTreeSites")
        Assert.Equal("Updates Site", sites.Nodes("Sites").Nodes(0).Text)
        Assert.Equal("ftp.updates.example", CType(Mem(f, "TBSiteIP"), TextBox).Text)
        row.Cells("Backup To..").Value = "Offsite_Account"
        Assert.False(Inv(f, "CheckForBackupLocation", row))

        SitePassword = "wrong"
        Inv(f, "BtnMore_Click", Mem(f, "BtnEdit"), EventArgs.Empty)
        Assert.True(Inv(f, "CheckForBackupLocation", row))
        Assert.Contains("Invalid Offsite account", Shown.Last)

        ' Delete All leaves no active row: Edit still opens the wizard and is enabled again after it.
        CType(Mem(f, "DeleteAllSchedulesToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Null(CType(Mem(f, "ugrScheduls"), UltraGrid).ActiveRow)
        SitePassword = "renewed"
        Inv(f, "BtnMore_Click", Mem(f, "BtnEdit"), EventArgs.Empty)
        Using s As New FileStream(AppPath & "FTPAcounts.dat", FileMode.Open)
            Assert.Contains(CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(s), List(Of CCAccount)), Function(a) a.Password = "renewed")
        End Using
        ' The button's own flag: Enabled also asks its panel, which no row enables here.
        Assert.True(CBool(GetType(Control).GetField("is_enabled", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Mem(f, "BtnEdit"))))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PrintSchedules_PreviewsTheScheduleReport()
        Dim f = Open()
        Dim at As New Date(2031, 5, 6, 7, 30, 0)
        Assert.True(Inv(f, "SaveCurrentSchedule", AddSchedule(f, "Image Backup", at), False))
        CType(Mem(f, "PrintSchedules"), ToolStripMenuItem).PerformClick()
        Assert.Equal("pages 1", Shown.Last)
        Dim report() As String = Shown(Shown.Count - 2).Split(ChrW(10))
        Assert.Equal("My EzBackup Schedules Report", report(0))
        Assert.StartsWith("#   Backup Type         Frequency      Days      Next Run", report(1))
        Assert.Equal("1  Image Backup        Daily          Every Day " & (at.ToShortDateString & " " & at.ToShortTimeString).PadRight(20) & "Ready", report(2).TrimEnd)
        f.Dispose()
    End Sub
End Class
