Imports Microsoft.Win32

Public Class UpadteReminder
    Public _TargetY As Integer
    ''' <summary>
    ''' Staging folder under the user's local application data where downloads land before being
    ''' moved. It ends with a backslash, so file names are appended directly.
    ''' </summary>
    Public Shared APPDATAPATH As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\SOLROTIA\Updates\"
    ''' <summary>
    ''' Install directory. Downloads are moved into its Updates subfolder, and StartUpgrade later
    ''' points the installer at that same folder.
    ''' </summary>
    Public Shared Apppath As String = SOLROTIA.DataType.GlobalFunctions.GetIntallDir()
    Public Const EZBACKUP_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"

    Public Function ShowUpadtes(ByVal UpdateFilesList As List(Of WebServices.EzBackupUpdates.EzFilesVersions)) As DialogResult
        Dim WindowPosition As New Point

        PanelUpdateReminder.BringToFront()

        ' Each entry fills the count label and list box; an empty list shows "There are 0 new
        ' update(s)" and an empty box.
        lblTotalUpdateFiles.Text = String.Format("There are {0} new update(s)", UpdateFilesList.Count)
        ListBoxUpadteFiles.Items.Clear()
        For Each Item As WebServices.EzBackupUpdates.EzFilesVersions In UpdateFilesList
            ListBoxUpadteFiles.Items.Add(Item.Name)
        Next

        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        ' The form is shown modelessly so FadeUp can animate it. It is then hidden because
        ' ShowDialog throws on a form that is already visible, and the modal call reopens it in
        ' place.
        Me.Show()
        FadeUp()

        Me.Visible = False
        ' Any result other than OK, including closing through the control box, is reported as
        ' Cancel.
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If

    End Function

    ''' <summary>
    ''' Shows the inquiry panel with a spinning indicator and returns at once without blocking. With
    ''' Silent set, the panel is prepared but the window stays unshown.
    ''' </summary>
    Public Sub Inquiry(Optional ByVal Silent As Boolean = False)
        Dim WindowPosition As New Point

        PanelUpdatesInquiry.BringToFront()

        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        ActivityIndicator.Image = My.Resources.Rotation
        LabelUpdateType.ForeColor = Color.Red
        LabelUpdateType.Text = "Inquiring...."

        LabelCounter.Text = ""
        LabelFileName.Visible = False

        If Silent = False Then
            Me.Show()
            Me.TopMost = True
            FadeUp()

        End If


    End Sub

    ''' <summary>
    ''' Shows the message panel and blocks until the dialog closes. The dialog result is discarded.
    ''' </summary>
    Public Sub Message()
        Dim WindowPosition As New Point

        PanelUpdateMessage.BringToFront()

        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        ActivityIndicator.Image = My.Resources.Rotation
        LabelUpdateType.ForeColor = Color.Red
        LabelUpdateType.Text = "Inquiring...."

        LabelCounter.Text = ""
        LabelFileName.Visible = False

        Me.Show()
        Me.TopMost = True
        FadeUp()


        Me.Visible = False
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Works like ShowUpadtes for the other service's file type but keeps the form topmost while it
    ''' slides in. Skip is not read.
    ''' </summary>
    Public Function ShowUpadtes_A(ByVal UpdateFilesList As List(Of WebServices.EzUpdates.EzFilesVersions), Optional ByVal Skip As Boolean = False) As DialogResult
        Dim WindowPosition As New Point

        PanelUpdateReminder.BringToFront()

        lblTotalUpdateFiles.Text = String.Format("There are {0} new update(s)", UpdateFilesList.Count)
        ListBoxUpadteFiles.Items.Clear()
        For Each Item As WebServices.EzUpdates.EzFilesVersions In UpdateFilesList
            ListBoxUpadteFiles.Items.Add(Item.Name)
        Next

       
        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        Me.Show()
        Me.TopMost = True

        FadeUp()


        Me.Visible = False
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If


    End Function

    ''' <summary>
    ''' No panel is brought forward here, so whichever panel was last in front is the one displayed.
    ''' </summary>
    Public Function ShowUpgrades(ByVal InstalledVersion As String, ByVal UpgradedVersion As String) As DialogResult
        Dim WindowPosition As New Point

        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        Me.Show()
        
        FadeUp()


        Me.Visible = False
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If


    End Function

    Public Function UpadteUsedFiles(ByVal UseFilesList As List(Of WebServices.EzBackupUpdates.EzFilesVersions)) As DialogResult
        Dim WindowPosition As New Point

        PanelUpdateMessage.BringToFront()
        ' Pumps pending messages so the panel switch repaints before returning; the result is
        ' always OK.
        Application.DoEvents()
        Return Windows.Forms.DialogResult.OK

       
    End Function

    ''' <summary>
    ''' Shared, so every instance of the form uses this single worker and its two handlers.
    ''' </summary>
    Private Shared WithEvents DownLoadFile As New System.ComponentModel.BackgroundWorker
    Public Shared Sub DownLoadFile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DownLoadFile.DoWork
        ' e.Argument is converted implicitly to the file-version item, so any other argument type
        ' fails here, inside the worker.
        Dim File As WebServices.EzBackupUpdates.EzFilesVersions = e.Argument
        Dim FileLocation As String = "/EzBackupUpdates/5.0/" + File.Name
        Dim FTPObj As New EnterpriseDT.Net.Ftp.FTPConnection
        Dim Rto As Boolean

        ' The name is checked before it is joined to the remote path and both local paths; a
        ' rejected name reports False without any network access.
        If Not IsPlainFileName(File.Name) Then
            e.Result = False
            Return
        End If

        ' The file is downloaded into the staging folder and moved into the install Updates folder
        ' only on success. File.Move throws if the target already exists, and that error surfaces
        ' in RunWorkerCompleted.
        Rto = FTPSupport.FTP_Download(FileLocation, APPDATAPATH + File.Name, FTPObj)
        If Rto = True Then
            System.IO.File.Move(APPDATAPATH + File.Name, Apppath + "Updates\" + File.Name)
        End If

        System.Diagnostics.Debug.WriteLine("--> Starting download of " + FileLocation + "...")
        e.Result = Rto
    End Sub

    ''' <summary>
    ''' Accepts only a bare file name. "." and ".." are rejected explicitly because they pass the
    ''' later checks. "..\x.dll" fails on the invalid-character test on Windows. The final
    ''' comparison rejects any name that GetFileName would shorten, meaning one holding a separator
    ''' the current platform recognises.
    ''' </summary>
    Private Shared Function IsPlainFileName(ByVal Name As String) As Boolean
        If String.IsNullOrEmpty(Name) OrElse Name = "." OrElse Name = ".." Then
            Return False
        End If
        If Name.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then
            Return False
        End If
        Return String.Equals(System.IO.Path.GetFileName(Name), Name, StringComparison.Ordinal)
    End Function

   
    Public Shared Sub DownLoadFile_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DownLoadFile.RunWorkerCompleted
        Try
            ' Reading e.Result rethrows if DoWork threw; the empty Catch absorbs that along with
            ' anything else.
            If e.Result = 0 Then
                System.Diagnostics.Debug.WriteLine("--> Download of Recovery Disc completed successfully")

            End If
        Catch ex As Exception

        End Try
       
    End Sub

    ''' <summary>
    ''' Blocks the UI thread, moving 10 pixels every 25 ms until Y is at or above _TargetY. It can
    ''' overshoot by up to 9 pixels. From 1080 to a target of 856 it takes 23 steps, about 575 ms,
    ''' and ends at 850. Refresh repaints each step because no messages are pumped.
    ''' </summary>
    Private Sub FadeUp()
        Dim WindowPosition As New Point

        Do While Location.Y > _TargetY
            WindowPosition.X = Location.X
            WindowPosition.Y = Location.Y - 10
            Location = WindowPosition
            Me.BringToFront()
            Me.Refresh()
            System.Threading.Thread.Sleep(25)

        Loop

    End Sub

    ''' <summary>
    ''' Slides down by the same steps until the top edge reaches the screen bottom. TopMost is
    ''' cleared first so other windows can cover it as it leaves.
    ''' </summary>
    Private Sub FadeDown()
        Dim WindowPosition As New Point

        _TargetY = Screen.PrimaryScreen.Bounds.Height
        Me.TopMost = False
        Do While Location.Y < _TargetY
            WindowPosition.X = Location.X
            WindowPosition.Y = Location.Y + 10
            Location = WindowPosition
            Me.BringToFront()
            System.Threading.Thread.Sleep(25)

        Loop

    End Sub

    ''' <summary>
    ''' Sets the same start point as the callers' inline code, but with a 50-pixel margin instead of
    ''' 24.
    ''' </summary>
    Private Sub PositionWindow()
        Dim WindowPosition As New Point

        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        _TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 50
        Me.Location = WindowPosition

    End Sub

    Private Sub CloseForm()

        _TargetY = Screen.PrimaryScreen.Bounds.Height
        FadeDown()

    End Sub

    Private Sub UBUpadte_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBUpadte_OK.Click
        ' Setting DialogResult closes the modal dialog. "Update now" returns OK; otherwise a
        ' reminder is stored first and Cancel is returned. For example, 3 in the days box stores
        ' Now plus 3 days.
        If RBUpdateNow.Checked = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else

            SetNewTask("Check Updates", Now.AddDays(Convert.ToDouble(NumericUpDownDaysToRemindeMe.Value)))
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub RBUpdateNow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBUpdateNow.CheckedChanged
        ' The days box is editable only while the reminder option is chosen.
        If RBUpdateNow.Checked = False Then
            NumericUpDownDaysToRemindeMe.Enabled = True
        Else
            NumericUpDownDaysToRemindeMe.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes under HKEY_LOCAL_MACHINE, which needs write access there. EZBACKUP_KEY must already
    ''' exist, since only its Tasks child is created. Reusing a task name overwrites that task's
    ''' values rather than adding a second entry.
    ''' </summary>
    Public Sub SetNewTask(ByVal Task As String, ByVal ReminderTime As DateTime)
        Dim LocalMachineReg As RegistryKey = Registry.LocalMachine
        Dim TasksReg As RegistryKey = Registry.LocalMachine
        ' Now.Ticks is converted implicitly to a string, giving an ID that increases with time.
        Dim TaskID As String = Now.Ticks
        Dim TaksRegKey As RegistryKey = Registry.LocalMachine

        If LocalMachineReg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", False) Is Nothing Then
            LocalMachineReg = LocalMachineReg.OpenSubKey(EZBACKUP_KEY, True)
            LocalMachineReg.CreateSubKey("Tasks")
            LocalMachineReg.Close()
        End If

        TasksReg = TasksReg.OpenSubKey("Software\SOLROTIA\EzBackup 5.0\Tasks", True)

        If TasksReg.OpenSubKey(Task, True) Is Nothing Then
            TasksReg.CreateSubKey(Task)
        End If
        TaksRegKey = TasksReg.OpenSubKey(Task, True)

        ' A DateTime is not a native registry type, so SetValue stores its string form.
        TaksRegKey.SetValue("Reminder Time", ReminderTime)
        TaksRegKey.SetValue("Task ID", TaskID)


       

        TaksRegKey.Close()

        TasksReg.Close()


    End Sub

    Public Function StartInstaller() As DialogResult
        Dim WindowPosition As New Point

        ' The tag tells UBUdateOpenFiles_Click which action to take once the dialog is up.
        Me.UBUdateOpenFiles.Tag = ("Installer")

        ' When no process with that name runs, the installer starts immediately and the function
        ' returns Nothing, which for DialogResult is None.
        If Process.GetProcessesByName("EzBackup").Length = 0 Then
            ' No instance RUnning so just start the updater
            Me.RunProcess("Update")
        Else
            ' EzBackup is running so keep the message on the screen until EZbackup closes
            PanelUpdateMessage.BringToFront()

            ' Position window lower right
            WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
            WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
            ControlBox = True
            Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
            Location = WindowPosition

            Me.Show()
            FadeUp()


            Me.Visible = False
            If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return Windows.Forms.DialogResult.OK
            Else
                Return Windows.Forms.DialogResult.Cancel
            End If
        End If
        Return Nothing
    End Function

    Private Sub UBUdateOpenFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBUdateOpenFiles.Click
        ' The tag is compared as a string and is set by StartInstaller or StartUpgrade; any other
        ' value, including Nothing, does nothing.
        Select Case UBUdateOpenFiles.Tag
            Case "Close"
                Me.Close()
            Case "Installer"
                Me.RunProcess("Update")
            Case "Upgarde"
                Me.RunProcess("Upgarde", Me.Tag)
        End Select

    End Sub

    ''' <summary>
    ''' Starts the installer from the install directory without waiting for it. Redirecting standard
    ''' output requires UseShellExecute to be False.
    ''' </summary>
    Public Sub RunProcess(ByVal Type As String, Optional ByVal File As String = "")

        Dim Process As New Diagnostics.Process
        Dim InstallDirectory As String = SOLROTIA.DataType.GlobalFunctions.GetIntallDir

        ' The file goes in quotes: Mono splits the arguments as a shell does, where "\" outside quotes escapes.
        Process.StartInfo.Arguments = String.Format("{0} ""{1}""", Type, File)
        Process.StartInfo.CreateNoWindow = True
        Process.StartInfo.FileName = InstallDirectory + "UpdateFilesInstaller.exe"
        Process.StartInfo.RedirectStandardOutput = True
        Process.StartInfo.UseShellExecute = False
        Process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process.StartInfo.RedirectStandardInput = False
        ' The upgrade file is passed as a relative Updates path, so it is read against this
        ' working directory.
        Process.StartInfo.WorkingDirectory = InstallDirectory
        Process.Start()


    End Sub

    Public Function StartUpgrade(ByVal UpgardeFile As String) As DialogResult
        Dim WindowPosition As New Point

        PanelUpdateMessage.BringToFront()

        ' Position window lower right
        WindowPosition.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        WindowPosition.Y = Screen.PrimaryScreen.Bounds.Height
        ControlBox = True
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Location = WindowPosition

        Me.UBUdateOpenFiles.Tag = ("Upgarde")

        Me.Show()
        FadeUp()


        Me.Visible = False
        ' A relative path into the Updates folder where DoWork places finished downloads, read
        ' later by UBUdateOpenFiles_Click.
        Me.Tag = "Updates\" + UpgardeFile
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If


    End Function

    Private Sub KillEzBackupProcess()
        Dim EzBackupProcesses() As Process
        Dim X As Integer
        ' Failures are swallowed so the upgrade can continue. When no such process exists,
        ' indexing the empty array throws and the Catch absorbs it.
        Try
            EzBackupProcesses = Process.GetProcessesByName("EzBackup")
            For X = 0 To EzBackupProcesses.Length
                EzBackupProcesses(0).Kill()
                Return
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub KillEzGuardProcess()
        Dim EzGuardProcesses() As Process
        Dim X As Integer
        ' Same pattern as KillEzBackupProcess, for the other process name.
        Try
            EzGuardProcesses = Process.GetProcessesByName("EzGuard")
            For X = 0 To EzGuardProcesses.Length
                EzGuardProcesses(0).Kill()
                Return
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ends both processes and then closes the dialog with OK, so StartUpgrade or StartInstaller
    ''' returns OK.
    ''' </summary>
    Private Sub UBContniueUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBContniueUpgrade.Click
        Try
            Me.KillEzGuardProcess()
        Catch ex As Exception

        End Try
       

        Try
            Me.KillEzBackupProcess()

        Catch ex As Exception

        End Try
       

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub UBCancelUpgarde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancelUpgarde.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub UpadteReminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Scales the form's fonts for the system DPI before it is first shown.
        Dim SystemAdjust As New SOLROTIA.DataType.SystemDPI()
        SystemAdjust.FontAdjustSize(Me)
    End Sub

    ' Mono's ShowDialog disables every open form, this one too when it was shown before.
    Private Sub UpadteReminder_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Re-enables the form only while it is the visible modal dialog, undoing the disable that
        ' came from its earlier modeless show.
        If Me.Modal AndAlso Me.Visible Then Me.Enabled = True
    End Sub
End Class
