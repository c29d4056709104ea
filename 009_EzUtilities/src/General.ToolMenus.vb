' Menu handlers of the General form that act as a developer toolbox: many items open another form
' or wizard, send a support notification, or run a one-off disk, file or service action and report
' through message boxes. CopyList and LoadList together compare two text files line by line, and
' GetTotalFilesCountInSubDirectories recursively counts files for the C and program-files items.
' Several handlers share the form-level drivesList: CCopyAccount and BCDEdit refill it, while
' RemovalPolicy and VolumeAssigments read it and need it filled first. The nested
' ThreadExceptionHandler lets unhandled UI-thread exceptions go to LogsWizard.GlobalException.
Imports System.IO
Imports Infragistics.Win
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums
Imports LogsWizard.WebServices.EzBackupUsers
Imports DiskDrive = SOLROTIA.DataType.DiskDrive
Imports NotificationType = LogsWizard.WebServices.EzBackupUsers.NotificationType

Partial Public Class General
    Inherits System.Windows.Forms.Form

#Region " Declare Variables "

#End Region

#Region " Methods "

    ''' <summary>
    ''' Compares two text files chosen one after the other. It shows each line of the first file
    ''' that the second lacks in ListBoxFailedFiles_ and writes the same lines to Diffrance.txt.
    ''' Example: first file a, b, c and second file b gives a and c.
    ''' </summary>
    Private Sub CopyListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyListToolStripMenuItem.Click
        Dim wFile As IO.StreamWriter
        Dim Source As String
        ' Filled by LoadList, one Collection item per line in file order, so duplicate lines stay
        ' and are each reported.
        Dim SourceList = New Collection

        Dim Target As String
        Dim TargetList = New Collection

        '**************************************************************************
        ' Show the OpenFile dialog 
        '**************************************************************************
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.txt)|*.txt"

        ' Cancelling either dialog leaves before any file is read or written, so the list box and
        ' Diffrance.txt are untouched.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Source = OpenFileDialog1.FileName

        ' The dialog is reset because it still holds the first file's name and settings from the
        ' previous call.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.txt)|*.txt"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Target = OpenFileDialog1.FileName

        ' The first file chosen is the one whose lines are checked. Lines it holds that
        ' TargetList does not contain are listed.
        LoadList(SourceList, Source)
        LoadList(TargetList, Target)

        ' The old results are cleared, and the compare group box is raised so the results show on
        ' top.
        Me.ListBoxFailedFiles_.Items.Clear()
        GBFilesCompare.BringToFront()
        '     Create file to write to.
        wFile = System.IO.File.CreateText(AppPath & "Diffrance.txt")

        For Each s In SourceList

            ' Contains scans the whole target collection for every source line, so the time grows
            ' with the product of both line counts. The match is exact and case-sensitive string
            ' equality.
            If TargetList.Cast(Of Object)().Contains(s) = False Then
                Me.ListBoxFailedFiles_.Items.Add(s)
                wFile.WriteLine(s)

            End If

            ' Lets the list box repaint while long files are compared; the UI stays responsive but
            ' remains reentrant during the loop.
            Application.DoEvents()
        Next

        wFile.Close()
        MsgBox("Copy is Completed")
    End Sub

    ''' <summary>
    ''' Appends every line of SourceFile to List, which the caller creates. ReadLine strips the line
    ''' terminators.
    ''' </summary>
    Private Sub LoadList(ByRef List As Collection, ByVal SourceFile As String)
        ' The file is opened outside the Try, so a missing or locked file throws to the caller
        ' instead of showing a message box.
        Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(SourceFile)

        Try

            ' Peek returns -1 at end of stream, so an empty file adds nothing and leaves List
            ' empty.
            Do While objReader.Peek() <> -1
                List.Add(objReader.ReadLine.ToString)
            Loop

        Catch ex As Exception
            ' Lines read before the error stay in List, and the reader is still closed below.
            MsgBox(ex.Message)

        End Try


        objReader.Close()

    End Sub

    ''' <summary>
    ''' Copies one chosen file into a chosen folder through DuplicateFileEx, keeping the file name,
    ''' and shows any non-zero result.
    ''' </summary>
    Private Sub CopyFileExToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFileExToolStripMenuItem.Click
        Dim source As String, target As String
        ' Passed ByRef to the redirection API calls, which store the previous redirection state
        ' here for the revert at the end.
        Dim OldState As Int64
        Dim Result As String

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        source = OpenFileDialog1.FileName


        ' Cancelling here returns before redirection is touched, so no revert is needed.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        ' A 32-bit process on 64-bit Windows has paths under System32 redirected to SysWOW64.
        ' Redirection is turned off here so the copy reaches the real path. OldState receives the
        ' previous state and must be handed back unchanged to the revert call below.
        If IsWow64 = True Then

            Wow64DisableWow64FsRedirection(OldState)
            MsgBox("64")
        End If


        ' The folder path plus the source's name and extension. Example: D:\data\a.bin and E:\out
        ' give E:\out\a.bin.
        target = Path.Combine(FolderBrowserDialog1.SelectedPath, Path.GetFileName(source))

        MsgBox(target)
        Result = DuplicateFileEx(source, target)

        ' 0 means success and shows nothing. Any other value is shown with its text.
        Select Case Result
            Case 0

            Case Else
                MsgBox("Error Duplicating -> " & Result)

        End Select

        ' Runs on both the success and failure branches, so redirection is restored after every
        ' copy attempt that got this far.
        If IsWow64 = True Then
            Wow64RevertWow64FsRedirection(OldState)
        End If


    End Sub

    Private Sub RealoadDiskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RealoadDiskToolStripMenuItem.Click


        Try

            ' Disk number 1 and an empty string are fixed here, matching the 1 in the failure
            ' message. Any non-zero result is treated as failure.
            Dim Result As Int32 = SOLROTIA.DevCon.DevCon.ReloadDiskDrive(1, "")
            Application.DoEvents()
            Select Case Result
                Case 0

                Case Else
                    MsgBox("Realod Failed  Disk ->" & 1)
            End Select

        Catch ex As Exception
            ' ToString includes the exception type and stack trace, not only the message.
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub LogUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogUserToolStripMenuItem.Click
        Dim UserLogon As New LogUser
        ' Starts Notepad from its fixed System32 path through LogUser.RunProcAs, passing an empty
        ' second argument.
        LogUser.RunProcAs("c:\windows\system32\notepad.exe", "")

    End Sub
    Private Sub ActivationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivationToolStripMenuItem.Click
        Dim Support As New LogsWizard.WebSupport

        ' Each of these notification items builds a new WebSupport and sends only a
        ' NotificationType value with an empty string.
        Support.Notificton(NotificationType.Activation, "")
    End Sub

    Private Sub UnInstallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnInstallToolStripMenuItem.Click
        Dim Support As New LogsWizard.WebSupport

        ' Sends the UnInstall notification type.
        Support.Notificton(NotificationType.UnInstall, "")
    End Sub

    Private Sub ActivateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateToolStripMenuItem.Click
        Dim Support As New LogsWizard.WebSupport
        Support.Notificton(NotificationType.Activate, "")
    End Sub

    ''' <summary>
    ''' Shows one message box per drive. drivesList must already be filled, for example by the
    ''' CCopyAccount or BCDEdit items; if it is Nothing, the loop throws.
    ''' </summary>
    Private Sub GerRemovalePolicyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GerRemovalePolicyToolStripMenuItem.Click
        For Each Drive As DiskDrive In drivesList
            MsgBox(Drive.RemovalPolicy.ToString())
        Next
    End Sub

    Private Sub FileInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileInfoToolStripMenuItem.Click


    End Sub

    Private Sub DownLoadFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownLoadFileToolStripMenuItem.Click
        Dim RemoteDirectory As String = "/EzBackup/4.0/EzBackup Recovery Disc/EzBackupRecoveryCD.iso"
        Dim LocalDirectory As String = "C:\WinPe_Recovery_x86.iso"
        Dim Filesize As Long

        ' Only queries the size of the remote file over the FTP support class. No download starts,
        ' and the size is not used further here.
        Filesize = SOLROTIA.Updates_Upgardes.FTPSupport.FTP_GetFileSize(RemoteDirectory)

    End Sub

    Private Sub WriteXmlFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteXmlFileToolStripMenuItem.Click

        ' Builds a file version list for the folder at AppPath through FTPSupport.
        SOLROTIA.Updates_Upgardes.FTPSupport.CreateFileVersionList(AppPath)

    End Sub

    Private Sub FormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatToolStripMenuItem.Click


    End Sub


    Private Sub FormatingVolumeProgress(ByVal Perecnt As Integer)

        Dim Xint As Integer = Perecnt


    End Sub

    Private Sub VolumeAssigmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeAssigmentsToolStripMenuItem.Click

        ' Indexes drivesList at 0 and 1, so it needs at least two drives loaded first, or the
        ' index throws.
        ShouldWeSignDetiveLetters(drivesList(0), drivesList(1))

    End Sub

    Private Sub ShouldWeSignDetiveLetters(ByVal SourceDrive As DiskDrive, ByVal TargetDrive As DiskDrive)

    End Sub

    ''' <summary>
    ''' Runs the Windows sc tool with "delete ezwatch" to remove the service registration named
    ''' ezwatch.
    ''' </summary>
    Private Sub ScDeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScDeleteToolStripMenuItem.Click

        Dim myProcess As New Process()

        myProcess.StartInfo.FileName = "sc.exe"
        ' The new ProcessStartInfo sets FileName to "sc". The arguments and window settings that
        ' follow apply to this new object.
        myProcess.StartInfo = New ProcessStartInfo("sc")
        myProcess.StartInfo.Arguments = "delete ezwatch"
        myProcess.StartInfo.UseShellExecute = True
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        Try
            ' Shows the command before it runs. Only a start failure is caught, and sc's own
            ' result is not read.
            MsgBox(myProcess.StartInfo.FileName & myProcess.StartInfo.Arguments)
            myProcess.Start()
        Catch ex As Exception
            MsgBox("UnInstallMyEzSpy -> " & ex.Message)
        End Try
    End Sub

    Private Sub InstallEzWatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallEzWatchToolStripMenuItem.Click

    End Sub

    Private Sub SurveyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SurveyToolStripMenuItem.Click

    End Sub

    Private Sub NtUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NtUserToolStripMenuItem.Click

        ' Fixed paths copy one user's ntuser.dat from a dated backup folder over the same file on
        ' drive G.
        Dim SourceFile = "F:\EzBackup_Incremental_Backup_Files\Volume611108932\2010-03-11 14-51-15\Documents and Settings\SampleUser\ntuser.dat"
        Dim TargetFile = "G:\Documents and Settings\SampleUser\ntuser.dat"


        Try


            ' Clears only the Hidden bit and keeps the rest through And Not. Example: Hidden plus
            ' Archive becomes Archive. If the target is missing, GetAttributes throws and the copy
            ' below does not run.
            File.SetAttributes(TargetFile, File.GetAttributes(TargetFile) And (Not FileAttributes.Hidden))
            ' True allows overwriting an existing target file.
            File.Copy(SourceFile, TargetFile, True)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub

    Private Sub CreateDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateDirectoryToolStripMenuItem.Click
        Dim dir = "C:\Program Files\Microsoft Office\Office12\Sample"

        ' CreateDirectory also creates any missing parent folders and does nothing if the folder
        ' already exists.
        Directory.CreateDirectory(dir)
    End Sub

    Private Sub MappingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MappingToolStripMenuItem.Click

        Dim dwResult As Int32

        ' Opens the Windows map-network-drive dialog; type 1 is the disk resource type. The result
        ' code is stored but not checked.
        dwResult = WNetConnectionDialog(Me.Handle.ToInt32, 1)

    End Sub

    Private Sub CouponTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouponTestToolStripMenuItem.Click

        Try


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub CreateExceptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateExceptionToolStripMenuItem.Click
        Dim X As Integer
        Dim Y As Integer = 5

        ' "/" is floating-point division, so 5 / 0 gives positive infinity. Assigning that to an
        ' Integer throws OverflowException, and nothing here catches it.
        X = Y / 0

    End Sub

    Private Sub LoadPreferancesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPreferancesToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' This second Activation item sends NotificationType.Activate, the same value as
    ''' ActivateToolStripMenuItem.
    ''' </summary>
    Private Sub ActivationToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivationToolStripMenuItem1.Click
        Dim Support As New LogsWizard.WebSupport

        Support.Notificton(NotificationType.Activate, "")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub OemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OemsToolStripMenuItem.Click
        Dim Main As New OemManger
        Main.Show()
    End Sub

    Private Sub CopounsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopounsToolStripMenuItem.Click

        Dim Main As New Coupons
        Main.Show()

    End Sub

    Private Sub FeaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeaturesToolStripMenuItem.Click

        Dim Main As New FeatureRequest
        Main.ListOptions()

    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        Dim Main As New Configuration
        Main.Show()
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click

        Dim Main As New Statistics
        ' The Statistics form is passed AppPath and displays all records through ViewAllRecord; it
        ' is not shown with Show here.
        Main.ViewAllRecord(AppPath)

    End Sub

    Private Sub SchedulingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchedulingToolStripMenuItem.Click
        Dim Scheduler As New Scheduling_Editor.Scheduling_Manager
        Scheduler.ShowDialog()
    End Sub
    Private Sub UpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesToolStripMenuItem.Click
        Dim Updates As New Updates_Manager
        Updates.Show()

    End Sub

    Private Sub CCopyAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCopyAccountToolStripMenuItem.Click

        Dim Manager As New FTPAccountWizard
        Dim Accounts As New List(Of CCAccount)
        Dim UserSetting As New ConfigurationSetting.CurrentConfigurationInfo

        ' Refills the shared drivesList for the EzBackup product type, which the RemovalPolicy and
        ' VolumeAssigments items read.
        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup, True)
        ' Load fills the new UserSetting object, which is then left unused by this handler.
        ConfigurationSetting.Load(UserSetting)

    End Sub

    Private Sub JournalingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JournalingToolStripMenuItem.Click

        Dim Main As New Journaling
        Main.ShowDialog()


    End Sub

    Private Sub PassThruToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PassThruToolStripMenuItem.Click
        Dim Main As New PassTru
        Main.Show()

    End Sub

    Private Sub HexEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexEditorToolStripMenuItem.Click
        Dim HexEditor As New HexEditor
        ' Set before Show so the editor runs in its stand-alone mode.
        HexEditor.StandAloneApplication = True
        HexEditor.Show()

    End Sub

    Private Sub DiskManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiskManagerToolStripMenuItem.Click
        Dim DiskManager As New DiskManagerWizard
        DiskManager.Show()
    End Sub

    Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The chosen file's path goes to the reader, which works on the file's extended attribute.
        ReadEzWatchExtentedAtribute(OpenFileDialog1.FileName)

    End Sub

    Private Sub SetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetToolStripMenuItem.Click

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        SetEzWatchExtentedAtribute(OpenFileDialog1.FileName)

    End Sub


    Private Sub BackupLocationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupLocationsToolStripMenuItem.Click

        Dim Manager As New FTPAccountWizard
        Dim Accounts As New List(Of CCAccount)
        Dim Tree As New UltraWinTree.UltraTree
        Dim UserSetting As New ConfigurationSetting.CurrentConfigurationInfo
        Dim Node As UltraWinTree.UltraTreeNode

        ''Show Dialog 

        Application.DoEvents()

        ' Opens the account manager for a CCopy backup location in "Edit" mode, with an empty
        ' account list and fresh settings. The node it returns is not used.
        Node = Manager.ManageAccount(Accounts, UserSetting, Tree.ActiveNode, BackupLocations.CCopy, "Edit", "None")

    End Sub

    Private Sub DupliDiskmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DupliDiskmToolStripMenuItem.Click
        Dim Selector As New DupliDisk5_Products_Selector
        Selector.Show()

    End Sub


    Private Sub BCDEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCDEditToolStripMenuItem.Click

        Dim SourceDrive As New DiskDrive
        Dim Bookmark As New DiskDrive

        Try

            ' Refills the shared drivesList, this time for the SafeZone product type.
            drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.SafeZone, True)
            SourceDrive = drivesList(0)
            MsgBox(String.Format("Symbol: {0} Volumes {1} ", SourceDrive.SymbolicName, SourceDrive.Volumes.Length))
            ' Reads the same first element as SourceDrive, so both message boxes show the same
            ' drive's name and volume count.
            Bookmark = drivesList(0)
            MsgBox(String.Format("Symbol: {0} Volumes {1} ", Bookmark.SymbolicName, Bookmark.Volumes.Length))

        Catch ex As Exception
            ' An empty drive list makes the index at 0 throw, and the exception message is shown
            ' here.
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Counts all files on C:\, showing a running total in LabelFilesFound and a final message box.
    ''' </summary>
    Private Sub CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CToolStripMenuItem.Click

        Dim folder As String = "C:\"
        Dim TotalFilNamber As Integer

        ' Counts the files directly in the root first; the recursion below adds the subfolders.
        Try
            TotalFilNamber = Directory.GetFiles(folder).Length
            LabelFilesFound.Text = TotalFilNamber
        Catch ex As Exception

        End Try
        Try


            For Each dir As String In Directory.GetDirectories(folder)
                ' Skips only top-level folders whose lowercase name contains recycle.bin, such as
                ' $Recycle.Bin; deeper folders with that name are still counted.
                If dir.ToLower.Contains("recycle.bin") Then

                Else
                    Try
                        ' Each top-level folder has its own Try, so an unreadable folder costs
                        ' only its own subtree.
                        GetTotalFilesCountInSubDirectories(dir, TotalFilNamber)
                    Catch ex As Exception

                    End Try
                End If


            Next
        Catch ex As Exception

        End Try

        MsgBox(String.Format("Total Files: {0}", TotalFilNamber))

    End Sub

    ''' <summary>
    ''' Adds the file count of folder and all its subfolders into totalFileCount. The result is in
    ''' the ByRef counter, and callers ignore the function's return value. Example: 2 files in a and
    ''' 4 in a\b add 6.
    ''' </summary>
    Private Function GetTotalFilesCountInSubDirectories(ByVal folder As String, ByRef totalFileCount As Integer) As Integer

        Try
            ' If listing files fails, such as on access denied, this folder's files are not
            ' counted but its subfolders are still tried below.
            totalFileCount += Directory.GetFiles(folder).Length
            LabelFilesFound.Text = totalFileCount
        Catch ex As Exception

        End Try

        ' GetDirectories is outside a Try here, so if it fails the exception goes to the caller's
        ' Catch. That skips the rest of this subtree, but files already added stay counted.
        For Each dir As String In Directory.GetDirectories(folder)

            Try
                ' Lets LabelFilesFound repaint with the running total during long scans.
                Application.DoEvents()
                GetTotalFilesCountInSubDirectories(dir, totalFileCount)
            Catch ex As Exception

            End Try

        Next
    End Function

    Private Sub SecficFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecficFolderToolStripMenuItem.Click
        Dim folder As String = "c:\program files (x86)\"
        Dim totalFileCount As Integer

        ' The counter starts at 0, and the total is only visible in LabelFilesFound.
        GetTotalFilesCountInSubDirectories(folder, totalFileCount)
    End Sub

    Private Sub CreatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreatToolStripMenuItem.Click

        Dim Dupli As New CreateDD5Image
        Dupli.ShowDialog()


    End Sub

    Private Sub ShowStructuresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowStructuresToolStripMenuItem.Click

        Dim View As New Structures
        View.LoadStructureInfo()

    End Sub

    Private Sub EzMountFunctionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EzMountFunctionsToolStripMenuItem.Click

        Dim View As New DD4Support
        View.ExecuteCommand()

    End Sub

    Private Sub ShwoDrivesListStructureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShwoDrivesListStructureToolStripMenuItem.Click
        Dim View As New Structures
        View.LoadDriveStructureInfo()


    End Sub

    Private Sub BCDEditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCDEditToolStripMenuItem1.Click

    End Sub

#End Region


    ''' <summary>
    ''' Contains only a Shared handler, so it can be subscribed without creating an instance.
    ''' </summary>
    Friend Class ThreadExceptionHandler

        ''' <summary>
        ''' This has the signature of the Application.ThreadException event. Unhandled exceptions on
        ''' the UI thread are passed to GlobalException together with the program's file name, which it
        ''' loads from the program's folder to report its version.
        ''' </summary>
        Public Shared Sub Application_ThreadException(ByVal sender As Object, _
           ByVal e As System.Threading.ThreadExceptionEventArgs)

            Dim Main As New LogsWizard.GlobalException
            ' Only the executable's file name is passed, not its full path.
            Main.HandleMyException(sender, e, IO.Path.GetFileName(Application.ExecutablePath))

        End Sub

    End Class

End Class
