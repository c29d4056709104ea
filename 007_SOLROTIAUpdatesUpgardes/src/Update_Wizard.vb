' Upgrades an installed copy of the program from the folder this program runs in. It reads the
' assembly versions of the installed and the new executable and asks the user to confirm on the
' reminder form. It then copies every subfolder tree, then the top-level files, then the driver
' .sys files for the chosen bitness into the system drivers folder, and reports the outcome on the
' same form. UpgradeCurrentFolder does the recursive subfolder copy for Upgarde, and IsThat64Bit
' picks the driver subfolder. CollectModifiedFile separately builds a list of files that differ
' between two release trees.
Imports System.IO
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.Updates_Upgardes.WebServices.EzBackupUpdates
Public Class UpdateWizard
End Class
Public Class UpgradeWizard
    ''' <summary>
    ''' Destination for the .sys files copied by Upgarde. With a system directory of
    ''' C:\Windows\System32 it becomes C:\Windows\System32\drivers\. Because it is a public field, a
    ''' caller can point it elsewhere before Upgarde runs.
    ''' </summary>
    Public SystemPath As String = Environment.SystemDirectory + "\drivers\"

    ''' <summary>
    ''' Stays Nothing unless it is assigned from outside. UpgradeCurrentFolder writes copy errors to
    ''' it only when it is set.
    ''' </summary>
    Private Upgradelogs As IO.StreamWriter

    ''' <summary>
    ''' The steps run in a fixed order: version probe, confirmation, copy, report. An exception that
    ''' escapes a step ends the run with a message box and skips the remaining copies and the
    ''' completion panel.
    ''' </summary>
    Public Sub Upgarde()
        ' Declared outside the Try so the Finally block can dispose the form, whether the run ends
        ' normally, by cancel or by an exception.
        Dim UpadteReminder As UpadteReminder = Nothing
        ' Set only when a top-level file fails to copy. Errors inside subfolders are caught in
        ' UpgradeCurrentFolder and never reach this flag, so the final message reflects only
        ' top-level files.
        Dim TopFileCopyFailed As Boolean = False
        Try
            Dim AssUpgraded As System.Reflection.Assembly
            Dim AssInstalled As System.Reflection.Assembly
            Dim InstalledVerInfo As System.Diagnostics.FileVersionInfo = Nothing
            Dim UPgradeVer As String = ""
            Dim Installedver As String = ""
            Dim EzUpdatesInfo As EzUpdatesInfo = New EzUpdatesInfo
            Dim FilesInfoPath As String = ""
            Dim strInstalledVerPath, Upgradepath, SysInfopath As String


            strInstalledVerPath = DataType.GlobalFunctions.GetIntallDir()
            ' The new files are taken from the folder of the running program. That folder is the
            ' upgrade source and strInstalledVerPath is the target.
            Upgradepath = DataType.GlobalModeul.AppPath

            ' Versions are read from a copy because an assembly loaded with LoadFrom keeps its
            ' file locked for the life of the process, and the installed executable must stay
            ' writable for the top-level copy below. The copy sits in the upgrade folder, so that
            ' loop carries it into the install folder as well.
            File.Copy(strInstalledVerPath + "EzBackup.exe", Upgradepath + "InstalledEzBackup._exe", True)

            Try
                AssInstalled = Reflection.Assembly.LoadFrom(Upgradepath + "InstalledEzBackup._exe")
                Installedver = AssInstalled.GetName.Version.ToString
            Catch ex As Exception
            End Try

            ' Unlike the installed version, a failure here is not caught locally. No dialog is
            ' shown and the outer handler reports the error.
            AssUpgraded = Reflection.Assembly.LoadFrom(Upgradepath + "EzBackup.exe")
            UPgradeVer = AssUpgraded.GetName.Version.ToString

            UpadteReminder = New UpadteReminder()
            UpadteReminder.PBUpgardeWizard.Visible = False
            UpadteReminder.TBUpgrade.Visible = False
            UpadteReminder.Text = String.Format("Upgrading {0} to {1} Version", Installedver, UPgradeVer)
            UpadteReminder.PanelStartUpgarde.BringToFront()
            UpadteReminder.PBUpgardeWizard.Visible = True
            ' Only Cancel stops the upgrade; any other result falls through to the copy. Exit Sub
            ' still runs the Finally block, which disposes the form.
            Select Case UpadteReminder.ShowUpgrades(Installedver, UPgradeVer)
                Case Windows.Forms.DialogResult.Cancel
                    UpadteReminder.Close()
                    Exit Sub
                Case Else
            End Select

            UpadteReminder.LabelProgressType.Text = "Upgrade Progress.."
            UpadteReminder.PanelUpdateProgress.BringToFront()

            'Upadte from all folders
            For Each folder In Directory.GetDirectories(Upgradepath)
                UpgradeCurrentFolder(folder, Upgradepath, strInstalledVerPath)
            Next

            ' update the parent folder files
            For Each upgradeFile In Directory.GetFiles(Upgradepath)
                ' Maps the source path to the install path by text replacement. For example,
                ' D:\Up\a.dll with Upgradepath D:\Up\ and install folder C:\App\ becomes
                ' C:\App\a.dll.
                Dim filepathToUpgrade = upgradeFile.Replace(Upgradepath, strInstalledVerPath)
                Directory.CreateDirectory(Path.GetDirectoryName(filepathToUpgrade))

                ' A failed copy of a top-level file is recorded, and the loop goes
                ' on with the next file.
                Try
                    File.Copy(upgradeFile, upgradeFile.Replace(Upgradepath, strInstalledVerPath), True)
                Catch ex As Exception
                    TopFileCopyFailed = True
                End Try
            Next

            ' Driver files come from system32\x86\ or system32\x64\ under the upgrade folder, as
            ' chosen by IsThat64Bit. If that folder is missing, GetFiles throws and the run ends
            ' in the outer handler before the completion message.
            Dim SysDir As String = String.Format("{0}system32\{1}\", Upgradepath, Me.IsThat64Bit)
            For Each sysFile In Directory.GetFiles(SysDir)
                ' Lowercasing makes the test case-insensitive, so DRV.SYS matches. Any name that
                ' contains .sys anywhere also matches.
                If sysFile.ToLower.Contains(".sys") Then
                    ' Copy failures here are not caught per file, so one failing driver stops the
                    ' remaining drivers and the report.
                    File.Copy(sysFile, SystemPath + Path.GetFileName(sysFile), True)
                End If
            Next

            If TopFileCopyFailed Then
                UpadteReminder.LabelMessage.Text = "Upgrade process completed with errors: some files could not be copied"
            Else
                UpadteReminder.LabelMessage.Text = "Upgrade process completed succssfully"
            End If
            UpadteReminder.PanelUpdateMessage.BringToFront()
            UpadteReminder.ShowDialog()
            UpadteReminder.Close()

        Catch ex As Exception
            MsgBox("Upgarde ->" + ex.Message)
        Finally
            If UpadteReminder IsNot Nothing Then
                UpadteReminder.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Copies one folder's files, then recurses into its subfolders, so a tree is copied
    ''' depth-first and each target folder is created before its files. A failing file copy is
    ''' swallowed (logged only when Upgradelogs is set) and the loop continues. Errors from listing
    ''' a folder propagate to the caller.
    ''' </summary>
    Public Sub UpgradeCurrentFolder(ByVal folder As String, ByVal UpgradPath As String, ByVal InstalledVerPath As String)

        For Each upgradeFile In Directory.GetFiles(folder)
            ' Uses the same prefix replacement as Upgarde: with source D:\Up\ and install folder
            ' C:\App\, D:\Up\bin\x.dll maps to C:\App\bin\x.dll.
            Dim filepathToUpgrade = upgradeFile.Replace(UpgradPath, InstalledVerPath)
            ' Target subfolders may not exist yet in the install tree; CreateDirectory does
            ' nothing when they already do.
            Directory.CreateDirectory(Path.GetDirectoryName(filepathToUpgrade))
            Try
                File.Copy(upgradeFile, filepathToUpgrade, True)
            Catch ex As Exception
                If Upgradelogs IsNot Nothing Then
                    Upgradelogs.WriteLine("UpgradeCurrentFolder ->  " + ex.Message)
                End If

            End Try
        Next

        For Each subFolder In Directory.GetDirectories(folder)
            UpgradeCurrentFolder(subFolder, UpgradPath, InstalledVerPath)
        Next

    End Sub
    ''' <summary>
    ''' Returns the name of the driver subfolder that Upgarde reads. It gives "x64" when the running
    ''' program's folder contains "(x86)", as a path under Program Files (x86) does, and "x86"
    ''' otherwise.
    ''' </summary>
    Public Function IsThat64Bit() As String
        If DataType.GlobalModeul.AppPath.Contains("(x86)") Then
            Return "x64"
        Else
            Return "x86"
        End If


    End Function

    ''' <summary>
    ''' Lists in ModifiedFilesList the files of release ver1 ("...\Released Files\", its program under
    ''' "EzBackup 5.0") that release ver2 lacks or holds in another version, size or last-write date, as
    ''' the updates compare does. Each file's CurrentFilePath is its folder under ver1's "Modified Files",
    ''' a subfolder "X" after a separator of its own ("...\Modified Files\\X"): SaveModifiedFilesList
    ''' takes what follows "...\Modified Files\" as the file's path below the build's "EzBackup 5.0".
    ''' </summary>
    Public Sub CollectModifiedFile(ByVal ver1 As String, ByVal ver2 As String, ByRef EzUpdatesInfo As EzUpdatesInfo)
        Dim InstalledVer As System.Diagnostics.FileVersionInfo = Nothing
        Try
            Dim root As String = Path.Combine(ver1, "EzBackup 5.0")
            EzUpdatesInfo.ModifiedFilesList = New List(Of DataType.DataTypes.EzFilesVersions)
            For Each fl As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                ' Gives the path below the root, so root\bin\a.dll yields bin\a.dll. Trimming the
                ' leading separator stops Path.Combine on the next line from treating the path as
                ' rooted and discarding the ver2 part.
                Dim relative As String = fl.Substring(root.Length).TrimStart("\"c, "/"c)
                Dim previous As String = Path.Combine(Path.Combine(ver2, "EzBackup 5.0"), relative)
                Dim FileInfo As New FileInfo(fl)
                InstalledVer = FileVersionInfo.GetVersionInfo(fl)
                ' A file is skipped only when the ver2 copy exists and matches on file version,
                ' byte length and last-write calendar day. A difference in time of day alone does
                ' not list it.
                If File.Exists(previous) AndAlso FileVersionInfo.GetVersionInfo(previous).FileVersion = InstalledVer.FileVersion _
                    AndAlso New FileInfo(previous).Length = FileInfo.Length AndAlso File.GetLastWriteTime(previous).Date = FileInfo.LastWriteTime.Date Then Continue For

                Dim Ver As New DataType.DataTypes.EzFilesVersions
                Ver.Name = Path.GetFileName(fl)
                Ver.Version = InstalledVer.FileVersion
                Ver.Description = InstalledVer.FileDescription
                ' Holds the absolute folder of the file inside ver1's tree, not a relative path.
                Ver.RelativeInstallPath = Path.GetDirectoryName(fl)
                ' Strips the file name from the relative path: bin\a.dll minus a.dll leaves bin\,
                ' which is trimmed to bin. A file at the root gives an empty folder and no suffix
                ' on the next line.
                Dim folder As String = relative.Substring(0, relative.Length - Ver.Name.Length).TrimEnd("\"c, "/"c)
                Ver.CurrentFilePath = ver1.Replace("Released", "Modified") & If(folder = "", "", "\" & folder)
                Ver.LastWriteTime = FileInfo.LastWriteTime
                Ver.LastWriteTimeUtc = FileInfo.LastWriteTimeUtc
                Ver.Size = CStr(FileInfo.Length)
                EzUpdatesInfo.ModifiedFilesList.Add(Ver)
            Next
            ' Set only after the whole scan. If an exception interrupts the scan, the list keeps
            ' the files added so far and TotalFiles keeps its earlier value.
            EzUpdatesInfo.TotalFiles = EzUpdatesInfo.ModifiedFilesList.Count
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
