' Stops two named processes and a Windows service, then acts on each command-line argument in
' turn. "update" moves files from the Updates folder to the destinations listed in
' UpdateFiles.txt, restarts the service and launches the main executable. "upgarde" runs an
' installer named by the last argument. Both launch paths call End once the new process starts, so
' later arguments are then ignored. Apppath is the shared base for every path.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ServiceProcess
Imports System.Threading

Module Module1

    ''' <summary>
    ''' Built from the current directory, not the executable's folder, so the caller's working
    ''' directory decides where Updates, UpdateFiles.txt and the executables are looked up.
    ''' </summary>
    Public Apppath As String = Environment.CurrentDirectory & Path.DirectorySeparatorChar
    Sub Main()
        Dim Args() As String = System.Environment.GetCommandLineArgs()

        'Kill EzBackup process
        KillEzBackupProcess()
        'Stop EzGuard Service
        KillEzGuardProcess()
        'Kill CheckUpdatse
        KillCheckForUpdatedProcess()
        ' Gives the killed processes and the stopping service time to let go of their files,
        ' because ServiceController.Stop returns without waiting for the stopped state.
        System.Threading.Thread.Sleep(200)

        If Args.Length > 0 Then
            For Each Arg As String In Args

                ' Matching is case-insensitive. The first entry from GetCommandLineArgs is the
                ' program's own path, which matches neither case.
                Select Case Arg.ToLower

                    Case "update"
                        UpdateFiles()
                    Case "upgarde"

                        ' The installer name always comes from the last argument, e.g. "upgarde
                        ' setup.exe" runs setup.exe from Apppath.
                        UpgardeEzBackup(Args(Args.Length - 1))

                End Select
            Next

        End If
    End Sub

    Private Sub KillEzBackupProcess()

        Try

            ' Only the first matching process is killed, since Exit Try leaves after one Kill. Any
            ' exception, including when no process is running, is ignored by the empty Catch.
            Dim Processes As Process() = Process.GetProcessesByName("EzBackup")
            For i As Integer = 0 To Processes.Length
                Processes(0).Kill()
                Exit Try
            Next

        Catch ex As Exception

        End Try
    End Sub


    Private Sub KillEzGuardProcess()

        Try
            ' Errors such as a missing or already stopped service are swallowed, so the update
            ' carries on regardless.
            Dim _ServiceController As New ServiceController("EzGuard")
            _ServiceController.Stop()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub KillCheckForUpdatedProcess()

        Try

            ' Uses the same single-kill, ignore-all-errors pattern as KillEzBackupProcess.
            Dim Processes As Process() = Process.GetProcessesByName("CheckUpdates")
            For i As Integer = 0 To Processes.Length
                Processes(0).Kill()
                Exit Try
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UpdateFiles()
        Dim UpdateFolder As String = Apppath & "Update\"

        Dim _Formatter As New BinaryFormatter
        Dim Targetpath As String = ""

        ' Each file overwrites its mapped target and is deleted only after the copy succeeds. A
        ' failure shows a message box and the loop moves on.
        For Each Newfile In System.IO.Directory.GetFiles(Apppath & "Updates\")
            ' When no mapping exists, Targetpath comes back empty, File.Copy throws, and the file
            ' stays in Updates.
            GetTargetPath(Path.GetFileName(Newfile), Targetpath)

            Try

                File.Copy(Newfile, Targetpath, True)
                File.Delete(Newfile)


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Next

        ' The service is restarted only after every file has been handled.
        Thread.Sleep(50)
        'Start EzGuard Service
        StartEzGuardProcess()


        'Start EzBackup
        If System.IO.File.Exists(Apppath & "EzBackup.exe") Then


            Dim EzBackupApp As New Process
            EzBackupApp.StartInfo.Arguments = ""
            EzBackupApp.StartInfo.CreateNoWindow = True
            EzBackupApp.StartInfo.FileName = Apppath & "EzBackup.exe"
            EzBackupApp.StartInfo.RedirectStandardOutput = True
            EzBackupApp.StartInfo.UseShellExecute = False
            EzBackupApp.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            EzBackupApp.StartInfo.RedirectStandardInput = False
            EzBackupApp.StartInfo.WorkingDirectory = Apppath
            ' End terminates the program right after launch. If the executable is absent, the
            ' argument loop continues instead.
            EzBackupApp.Start()

            End

        End If

    End Sub

    Private Sub UpgardeEzBackup(ByVal UpgardeFile As String)


        Dim FullFilename As String = String.Format("{0}\{1}", Apppath, UpgardeFile)

        ' A missing installer file is skipped silently.
        If System.IO.File.Exists(FullFilename) Then

            Try
                Dim UpgradeInstaller As New Process
                UpgradeInstaller.StartInfo.Arguments = ""
                UpgradeInstaller.StartInfo.CreateNoWindow = True
                UpgradeInstaller.StartInfo.FileName = FullFilename
                UpgradeInstaller.StartInfo.RedirectStandardOutput = True
                UpgradeInstaller.StartInfo.UseShellExecute = False
                UpgradeInstaller.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                UpgradeInstaller.StartInfo.RedirectStandardInput = False
                UpgradeInstaller.StartInfo.WorkingDirectory = Path.GetDirectoryName(FullFilename)
                UpgradeInstaller.Start()

                End


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
    End Sub

    Private Sub StartEzGuardProcess()

        Try

            Dim _ServiceController As New ServiceController("EzGuard")
            _ServiceController.Start()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Each line of UpdateFiles.txt has the form name@folder. The first line whose name equals
    ''' FileName sets TargetPath to folder\name, e.g. "a.dll@C:\App" gives "C:\App\a.dll".
    ''' </summary>
    Public Sub GetTargetPath(ByVal FileName As String, ByRef TargetPath As String)

        TargetPath = ""

        If Not File.Exists(Apppath & "UpdateFiles.txt") Then Exit Sub

        Try

            Dim _Reader As StreamReader = File.OpenText(Apppath & "UpdateFiles.txt")
            Dim Details() As String


            Do While _Reader.Peek <> -1

                Try

                    ' A matching line without "@" throws on Details(1). The inner Catch shows a
                    ' message, and reading continues with the next line.
                    Details = _Reader.ReadLine.Split(New Char() {"@"c})

                    If Details(0) = FileName Then

                        TargetPath = String.Format("{0}\{1}", Details(1), Details(0))

                        ' The reader is closed before the early exit, because the loop end is
                        ' skipped.
                        _Reader.Close()
                        Exit Sub
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Loop
            TargetPath = ""
            _Reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
