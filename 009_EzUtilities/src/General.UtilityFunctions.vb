Option Explicit On
Imports System.Threading
Imports System.Security.Cryptography
Imports System.IO
Imports System
Imports System.Management
Imports System.Security.Permissions
Imports System.ComponentModel
Imports SOLROTIA.DevCon
Imports SOLROTIA.DevCon.Cd

Partial Public Class General
    Inherits System.Windows.Forms.Form

#Region "Main Functions"

    Private Sub ButtonSelectUtilityFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectUtilityFunction.Click

        Dim SelectedFunction As String = LBUtilityFunctions.SelectedItem

        Select Case LBUtilityFunctions.SelectedItem


            Case "General Functions"

                GBSkipedFilesEditor.BringToFront()

            Case "Signature Wizard"

                Dim Sig As New Signature
                Sig.Show()
            Case "EzWatch Wizard"
                Dim WatchWizard As New Watch
                WatchWizard.Show()

            Case "Partition Tools Wizard"

                Dim Ds As New DiskManagerWizard
                Ds.ShowCurrentDiskProperties = True
                Ds.Show()

            Case "Jornaling/Exclude Files"
                Dim Jor As New Journaling
                Jor.Show()

            Case "Vista Boot Record Wizard"

            Case "Oem License Control"
                Dim Oem As New OemManger
                Oem.Show()
            Case "Statistic Editor"

                Dim St As New Statistics
                St.ViewAllRecord(GlobalModule.AppPath)

            Case "Coupon Editor"
                Dim SP As New Coupons
                SP.Show()

            Case "Configuration Editor"
                Dim Config As New Configuration
                Config.Show()
            Case "Background Backup"
                BackgroundBackup.FormService.InitializeHardware(False)
                BackgroundBackup.FormService.InitializeSystemTray()
                BackgroundBackup.FormService.LoadSchedulesAppointments()

            Case "MIVEZO Support"
                Dim MIVEZO As New EzUtilities.DD4Support
                MIVEZO.ExecuteCommand()

            Case "Swap Supports"

            Case "MsgBox"

                Dim Mb As New EzMsgBox.frmEzbMsgBox
                EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("aaaa", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "bbbb", Me)

            Case "Messages Wizard"

                Dim EZ As New LogsWizard.EzMessages

                Dim WM As New SOLROTIA.DataType.DataTypes.WebMessages

                WM.Link.Visble = True
                WM.Link.text = "aaaaaaaaaaaaaaaaa"
                WM.Link.Url = "www.vendor.example"

                WM.MessageType = False

                EZ.ShowMessage(WM)

            Case "Updates Wizard"

                Dim UB As New Updates_Manager
                UB.Show()

            Case "Passthru"

                Dim SH As New PassTru
                SH.Show()

            Case "VHD Support"
                Dim Vd As New VhdWizard
                Vd.Show()
            Case "Explorer"
                Process.Start("explorer.exe")

            Case "Request Feature"

                Dim Feature As New FeatureRequest
                Feature.ListOptions()

            Case "Bar Mithva"

                Dim AllErros As New BarMithvaBoy
                AllErros.ShowDialog()
            Case "Snap Merger"

                Dim analyzer As New SnapFileAnalyzer
                analyzer.ShowDialog()
            Case "Scheduling Editor"

                Dim Sch As New Scheduling_Editor.Scheduling_Manager
                Sch.ShowDialog()

            Case "View User Drives List"

                Dim Dr As New List(Of SOLROTIA.DataType.DiskDrive)

                OpenFileDialog1.CheckFileExists = True
                OpenFileDialog1.CheckPathExists = True
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "DAT files (*.dat)|*.dat"
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If

                Dim binaryFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                binaryFormatter.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(List(Of SOLROTIA.DataType.DiskDrive)))
                Dim fileStream As System.IO.FileStream = New System.IO.FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
                Try
                    Dr = CType(binaryFormatter.Deserialize(fileStream), List(Of SOLROTIA.DataType.DiskDrive))
                Finally
                    fileStream.Close()
                End Try

        End Select

    End Sub

#End Region
#Region "File Duplicator"

    Private Sub FileDuplicatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDuplicatorToolStripMenuItem.Click

        CBSourceVolume.DataSource = Nothing
        CBSourceVolume.Items.Clear()
        ListBoxFailedFiles.Items.Clear()

        For Each Drivde As System.IO.DriveInfo In DriveInfo.GetDrives()
            If Drivde.DriveType <> System.IO.DriveType.CDRom AndAlso Drivde.DriveType <> System.IO.DriveType.Removable Then
                CBSourceVolume.Items.Add(Drivde.Name)
            End If
        Next

        If CBSourceVolume.Items.Count > 0 Then
            CBSourceVolume.SelectedIndex = 0
        End If

        GBFileDuplicator.BringToFront()

    End Sub


    Private Sub CBSourceVolume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSourceVolume.SelectedIndexChanged


        CBBackupVolume.DataSource = Nothing
        CBBackupVolume.Items.Clear()
        For Each Drivde As System.IO.DriveInfo In DriveInfo.GetDrives()

            WriteToLog("vol " & Drivde.Name)

            If Drivde.DriveType <> System.IO.DriveType.CDRom AndAlso Drivde.DriveType <> System.IO.DriveType.Removable Then

                If Drivde.Name <> CBSourceVolume.Text Then
                    CBBackupVolume.Items.Add(Drivde.Name)
                    CBBackupVolume.SelectedIndex = 0
                End If
            End If

        Next

    End Sub

    Public Sub DuplicateAllFiles(ByVal SourceVol As String, ByVal TargetVol As String)
        TotalFilesCopied = 0

        Dim lngOldValue As Long

        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(lngOldValue)
        End If

        Try

        For Each File As String In Directory.GetFiles(SourceVol)
            Try
                StartFileDuplication(File, TargetVol)
            Catch ex As Exception
                WriteToLog("DuplicateAllFiles(1): " & ex.Message)
            End Try
        Next

        For Each Folder As String In Directory.GetDirectories(SourceVol)
            Try
                GetAllFilesInSubDirectories(Folder, TargetVol, "Duplication")

            Catch ex As Exception
                WriteToLog("DuplicateAllFiles(3): " & ex.Message)
            End Try
        Next

        Finally
        If IsWow64 Then
            WriteToLog(Now & "System State ->  Wow64RevertWow64FsRedirection")
            Wow64RevertWow64FsRedirection(lngOldValue)
        End If
        End Try

    End Sub


    Private Sub UBDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDuplicate.Click

        If CBSourceVolume.Text <> "" Then
            If CBBackupVolume.Text <> "" Then

                Dim sw As StreamWriter
                sw = File.CreateText(DuplicationErrors)
                sw.WriteLine("File Duplication Start At -> " & Now & vbNewLine)
                sw.Close()

                sw = File.CreateText(Duplication_Lock_Files)
                sw.WriteLine("File Duplication (Lock Files Resport) At -> " & Now & vbNewLine)
                sw.Close()

                sw = File.CreateText(ReachEndOfFileList)
                sw.WriteLine("Files Reached end of file started At -> " & Now & vbNewLine)
                sw.Close()

                DuplicateAllFiles(CBSourceVolume.Text, CBBackupVolume.Text)

                MsgBox("File Dulication Completed")

            End If
        End If

    End Sub

#End Region

End Class
