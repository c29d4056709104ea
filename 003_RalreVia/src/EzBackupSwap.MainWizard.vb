' Runs the swap-bay wizard for the form. A background worker disconnects or rescans a disk, and a
' rotation check matches an inserted drive against a weekday schedule. The eject and load routines
' walk the user through unlocking, pulling, inserting and locking a drive tray. Each physical step
' is a polling loop that sends EzBackupSwapCommand a query string, pumps messages with
' Application.DoEvents and sleeps, while btnDiskManagerCancle.Tag serves as the shared cancel
' flag. The security panel builds a fixed-layout command buffer for the drive held in
' SwapExplorerBar.Tag, which most handlers read as the current drive.
Imports System.IO
Imports SOLROTIA.DataType
Imports SOLROTIA.DevCon
Imports System.Security
Imports System.Runtime.InteropServices
Imports QueryCancelAutoPlay
Imports EzMsgBox.frmEzbMsgBox

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form


#Region "BackWork To Connect and Disconnect"
    ''' <summary>
    ''' Runs on the worker thread and takes the command name from e.Argument: "Disconnect" detaches
    ''' the drive by disk index and GUID, "ReConnect" rescans all disk drives, and any other string
    ''' does nothing.
    ''' </summary>
    Private Sub DevConWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DevConWorker.DoWork
        Dim drive As DiskDrive = DirectCast(SwapExplorerBar.Tag, DiskDrive)
        Dim OldValue As Long
        ' Under WOW64, file-system redirection is turned off for the DevCon call and turned back
        ' on afterwards with the same saved value, so both branches must stay paired.
        If IsWow64 Then
            Wow64DisableWow64FsRedirection(OldValue)
        End If

        Dim Command As String = CStr(e.Argument)
        Dim Reeult As Integer = -1
        Select Case Command
            Case "Disconnect"
                Reeult = DevCon.DisconnectDiskDrive(drive.DiskIndex, drive.Guid)
            Case "ReConnect"
                Reeult = DevCon.ScanDiskDrive()
        End Select
        If IsWow64 Then
            Wow64RevertWow64FsRedirection(OldValue)
        End If

    End Sub
#End Region

#Region "Main Wizard"


    Private Structure FirmwareVersionInfo
        Public Version As String
        Public FileName As String
        Public Size As Long
        Public LastModified As Date
        Public DownLoadedFilePath As String
    End Structure

    Public Sub StartDrivConnection()
    End Sub

    ''' <summary>
    ''' Returns True only if the inserted drive already owns today's slot, or if the user agrees to
    ''' put it into today's slot and AddDriveToList succeeds. Every other path returns False.
    ''' </summary>
    Private Function QualifyTheInsetredRotationDrive(ByVal drive As DiskDrive) As Boolean
        Dim RotationDrivesList As New List(Of DataTypes.DayDriveRotation)
        ' Fills the list from the stored rotation settings, and every later check reads this
        ' in-memory copy.
        DiskDrive.ReadRotationList(RotationDrivesList)
        Try
            For Each RotationItem In RotationDrivesList
                If RotationItem.IsValid = True Then
                    ' Compares today's weekday name case-insensitively, so a stored "monday"
                    ' matches DayOfWeek.Monday, whose ToString is "Monday".
                    If RotationItem.WeekDay.ToLower = Now.DayOfWeek.ToString.ToLower Then
                        Try
                            ' A drive matches a schedule entry only when both its model number and
                            ' its serial number are equal to that entry's values.
                            If drive.DD4DeviceInformation.DriveModelNumber = RotationItem.ModelNumber Then
                                If drive.DD4DeviceInformation.DriveSerialNimber = RotationItem.SerialNumber Then
                                    RotationDrivesList.Clear()
                                    Return True
                                End If
                            End If
                        Catch ex As Exception
                            ' An error on one entry is shown and the loop goes on to the next
                            ' entry.
                            MsgBox("QualifyTheInsetredRotationDrive ->(1A) " & ex.Message)
                        End Try
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("QualifyTheInsetredRotationDrive ->(1) " & ex.Message)
            Return False
        End Try
        Dim Answer As DialogResult
        Try
            ' The second pass asks about a drive that is registered in the list, and a Yes moves
            ' it into today's slot.
            For Each RotationItem In RotationDrivesList
                If RotationItem.IsValid = True Then
                    If drive.DD4DeviceInformation.DriveModelNumber = RotationItem.ModelNumber Then
                        If drive.DD4DeviceInformation.DriveSerialNimber = RotationItem.SerialNumber Then
                            Answer = ShowEzbMsgBox(String.Format("Drive {0} is designated for {1}.{2}Would you like to delete it for {1} use?", drive.DD4DeviceInformation.DriveModelNumber.TrimEnd(" "), RotationItem.WeekDay, vbCrLf), EzbMsgBoxButtons.YesNo, "Rotation Wizard", Me)
                            Select Case Answer
                                Case System.Windows.Forms.DialogResult.No

                                Case System.Windows.Forms.DialogResult.Yes
                                    Return AddDriveToList(RotationDrivesList, drive)

                            End Select
                        End If
                    End If
                    Return False
                End If
            Next
        Catch ex As Exception
            MsgBox("QualifyTheInsetredRotationDrive ->(2) " & ex.Message)
            Return False
        End Try

        ' The third step offers to add a drive that is not yet scheduled, and any answer other
        ' than Yes falls through to False.
        Try
            Answer = ShowEzbMsgBox(String.Format("Current Drive {0} {1} is not part of your drive rotation list.{1} Would you like to add it?", drive.DD4DeviceInformation.DriveModelNumber.TrimEnd(" "), vbCrLf), EzbMsgBoxButtons.YesNo, "Rotation Wizard", Me)
            If Answer = DialogResult.Yes Then
                Return AddDriveToList(RotationDrivesList, drive)
            End If
        Catch ex As Exception
            MsgBox("QualifyTheInsetredRotationDrive ->(3) " & ex.Message)
            Return False
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Puts the drive into the slot for today's weekday, then posts the list and saves it. Nothing
    ''' changes if IsCurrentRotationSettingValid rejects the drive.
    ''' </summary>
    Private Function AddDriveToList(ByRef RotationDrivesList As List(Of DataTypes.DayDriveRotation), ByVal drive As DiskDrive) As Boolean
        Dim NewdayDrive As New DataTypes.DayDriveRotation
        If IsCurrentRotationSettingValid(drive) = True Then
            NewdayDrive.ModelNumber = drive.DD4DeviceInformation.DriveModelNumber
            NewdayDrive.SerialNumber = drive.DD4DeviceInformation.DriveSerialNimber
            NewdayDrive.IsValid = True
            NewdayDrive.WeekDay = Now.DayOfWeek.ToString
            ' Sets the reminder one week ahead, so a drive added on a Wednesday is due again the
            ' following Wednesday.
            NewdayDrive.ReminderTime = Now.AddDays(7)

            ' The list is indexed by DayOfWeek, from 0 for Sunday to 6 for Saturday, so it must
            ' hold at least seven entries. For example, on a Thursday slot 4 is overwritten and
            ' any drive that was there is replaced.
            RotationDrivesList(Now.DayOfWeek) = NewdayDrive
            PostRotationList(RotationDrivesList)
            DiskDrive.SaveDriveRotationList(RotationDrivesList)

            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Walks through ejecting the drive in phases: send Eject and wait for it to finish, wait for
    ''' the key to be unlocked, then wait for the tray step. At the end the hardware panel is
    ''' reloaded.
    ''' </summary>
    Private Sub EjectProcess(ByRef drive As DiskDrive)
        Dim ClickCount As Integer = 0
        Dim FlashWarning As Boolean = False

        '///////////////////////////Load The Rotation Panel
        UGBDisconnecting.BringToFront()
        LbRotation_Disconnect.ForeColor = Color.Green
        LbRotation_Disconnect.Text = "Ejecting Drive..."
        PBPhaseNumber.Image = My.Resources.Step_1
        UGBDisconnecting.Enabled = True
        ' Clears the cancel flag that AnyValidCancelRequest reads, so an earlier cancel does not
        ' stop this run.
        btnDiskManagerCancle.Tag = False
        AllowFormClsing = False

        '///////////////////////////Reset all toolbar buttons
        SetButtonPositions(False, False, False, "Rotation - Ejecting")

        '///////////////////////////Start the Disconnect Phase
        TBRotationSteps.Text = String.Format("Attempting to Eject your Backup drive.........")
        PanelRotateDrives.BringToFront()
        Application.DoEvents()

        '////////////////////////////////////////////////////////////Sending Eject Command
        WriteToLog(String.Format("Swap(1) - {0} Ejecting Drive", Now))
        EzBackupSwapCommand(drive, "Eject")
        Dim MonitorCommand As Boolean
        ' Allows 100 polls of 25 ms each, about 2.5 seconds plus message-pump time, for the "Is
        ' Ejected" query to return False.
        Dim TimeOut As Integer = 100

        MonitorCommand = True
        While MonitorCommand = True And TimeOut <> 0
            MonitorCommand = EzBackupSwapCommand(drive, "Is Ejected")
            Application.DoEvents()
            Threading.Thread.Sleep(25)
            TimeOut = TimeOut - 1
        End While

        ' If the query still returned True after the timeout, the routine stops on the failure
        ' message and the later phases are never shown.
        If MonitorCommand = True Then
            WriteToLog(String.Format("Swap(2) - {0} Eject Failed", Now))
            TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "Failed to Eject!"
            Exit Sub
        End If

        WriteToLog(String.Format("Swap(2) - {0} Eject Completed Successfully!", Now))
        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "Eject Completed Successfully!"

        '///////////////////////////////////Markinf Pahse#2 
        MonitorCommand = True
        PBPhaseNumber.Image = My.Resources.Step_2
        LbRotation_Disconnect.ForeColor = Color.Red
        SetButtonPositions(False, False, False, "Rotation - Ejecting")

        '///////////////////////////////////Monitoring the key Lock state
        ClickCount = 0
        ' Keeps polling while "Is KeyLock Closed" returns True. Polls are 100 ms apart, and a
        ' cancel request leaves the routine without reloading the panel.
        While MonitorCommand = True
            '///////////////////////////////////////////Flashing underline code
            If FlashWarning = False Then
                LbRotation_Disconnect.Text = "Turn key to the unlock position"
            Else
                LbRotation_Disconnect.Text = ""
            End If
            If AnyValidCancelRequest() = True Then Exit Sub
            MonitorCommand = EzBackupSwapCommand(drive, "Is KeyLock Closed")
            Application.DoEvents()
            Threading.Thread.Sleep(100)

            ' ClickCount runs from 0 to 5, so the prompt text toggles every sixth poll, about 600
            ' ms, which makes the label blink.
            If ClickCount = 5 Then
                FlashWarning = Not FlashWarning
                ClickCount = 0
            Else
                ClickCount = ClickCount + 1
            End If
        End While

        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "Backup drive Unlocked!"
        LbRotation_Disconnect.ForeColor = Color.Green
        '////////////////////////////////////////////Monitoring the Drive pulling phase

        FlashWarning = False
        ClickCount = 0
        ' The previous loop exits with MonitorCommand False, so this loop starts at once and ends
        ' the first time "Is Drive Detected" returns True.
        While MonitorCommand = False
            If FlashWarning = False Then
                LbRotation_Disconnect.Text = "Pull out tray from EzBackup Swap drive"
            Else
                LbRotation_Disconnect.Text = ""
            End If
            If AnyValidCancelRequest() = True Then Exit Sub
            MonitorCommand = EzBackupSwapCommand(drive, "Is Drive Detected")
            Application.DoEvents()
            Threading.Thread.Sleep(100)

            If ClickCount = 5 Then
                FlashWarning = Not FlashWarning
                ClickCount = 0
            Else
                ClickCount = ClickCount + 1
            End If
        End While

        LoadPanelHardwareInfo_MIVEZO(drive)
    End Sub


    ''' <summary>
    ''' Guides the user through inserting and locking a new tray. It then waits briefly for power,
    ''' re-registers for device notifications, sends Load and refreshes the hardware panel. A cancel
    ''' at any checkpoint leaves the routine before the Load command is sent.
    ''' </summary>
    Private Sub LoadProcess(ByRef drive As DiskDrive, Optional ByVal ClearTextBox As Boolean = False)
        Dim ClickCount As Integer = 0
        Dim FlashWarning As Boolean = False

        Dim MonitorCommand As Boolean = False
        ClickCount = 0
        FlashWarning = False

        MonitorCommand = True
        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "Backup drive pulled out Successfully!"

        ' When ClearTextBox is True, the line just appended is wiped together with the rest of the
        ' step log.
        If ClearTextBox Then
            TBRotationSteps.Text = ""
        End If
        LbRotation_Disconnect.ForeColor = Color.Blue

        ' Resets the cancel flag, as EjectProcess does, so this phase can be cancelled on its own.
        btnDiskManagerCancle.Tag = False
        PanelRotateDrives.BringToFront()
        SetButtonPositions(False, False, False, "Rotation - Loading")

        '//////////////////Wait for new drive deploy
        FlashWarning = False
        ' Keeps polling while "Is Drive Detected" returns True, then waits a further 500 ms before
        ' checking the key lock.
        While MonitorCommand = True
            If FlashWarning = False Then
                LbRotation_Disconnect.Text = "Insert new disk into EzBackup Swap drive"
            Else
                LbRotation_Disconnect.Text = ""
            End If

            If AnyValidCancelRequest() = True Then Exit Sub
            MonitorCommand = EzBackupSwapCommand(drive, "Is Drive Detected")
            Application.DoEvents()
            Threading.Thread.Sleep(100)

            If ClickCount = 5 Then
                FlashWarning = Not FlashWarning
                ClickCount = 0
            Else
                ClickCount = ClickCount + 1
            End If
        End While
        Threading.Thread.Sleep(500)

        '//////////////////Wait for the key Lock to be closed
        LbRotation_Disconnect.ForeColor = Color.Red
        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "New Backup drive Successfully Inserted!"

        MonitorCommand = False
        FlashWarning = False
        ClickCount = 0
        ' Keeps polling until "Is KeyLock Closed" returns True, and the prompt blinks at the same
        ' six-poll rhythm as the eject loops.
        While MonitorCommand = False

            If FlashWarning = False Then
                LbRotation_Disconnect.Text = "Turn key to the lock position"
            Else
                LbRotation_Disconnect.Text = ""
            End If

            If AnyValidCancelRequest() = True Then Exit Sub
            MonitorCommand = EzBackupSwapCommand(drive, "Is KeyLock Closed")
            Application.DoEvents()
            Threading.Thread.Sleep(100)

            If ClickCount = 5 Then
                FlashWarning = Not FlashWarning
                ClickCount = 0
            Else
                ClickCount = ClickCount + 1
            End If

        End While
        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "New Backup drive Locked!"
        MonitorCommand = False

        LbRotation_Disconnect.Text = "Drive spinning in progress...."
        ClickCount = 0
        ' Waits at most 10 polls of 100 ms, about one second, for "Is Power Good". The routine
        ' goes on whether or not power was reported good.
        While MonitorCommand = False And ClickCount < 10
            MonitorCommand = EzBackupSwapCommand(drive, "Is Power Good")
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            ClickCount = ClickCount + 1
        End While

        If AnyValidCancelRequest() = True Then Exit Sub

        PBPhaseNumber.Image = My.Resources.Step_3

        LbRotation_Disconnect.Text = "Initializing new drive..."
        DiskDrive.EnableDisableRegisterForNotification(True)

        ' Any error raised while disabling AutoPlay is ignored, so initialization goes ahead
        ' anyway.
        Try
            Program.DisAllowAutoPlay()
        Catch ex As Exception

        End Try

        If AnyValidCancelRequest() = True Then Exit Sub


        EzBackupSwapCommand(drive, "Load")

        LoadPanelHardwareInfo_MIVEZO(drive)

        TBRotationSteps.Text = TBRotationSteps.Text & vbCrLf & "New drive initialized!"

    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean from the "Is Ejected" query comes back as Object.
    ''' </summary>
    Public Function IsMounted(ByVal drive As DiskDrive)
        Return EzBackupSwapCommand(drive, "Is Ejected")
    End Function

    ''' <summary>
    ''' CBool on the Tag means cancel is requested only when the button's Tag holds True. Both
    ''' routines set it to False before their loops start.
    ''' </summary>
    Private Function AnyValidCancelRequest() As Boolean
        Return CBool(btnDiskManagerCancle.Tag)
    End Function

    Private Function GetWeekDayToInteger(ByVal Day As String) As Integer
        ' The string match is case-sensitive. Any value not listed falls through to 0.
        Select Case Day
            Case "sunday"
                Return 0
            Case "monday"
                Return 1
            Case "Tuesday"
                Return 2
            Case "Wednesday"
                Return 3
            Case "Thursday"
                Return 4
            Case "Friday"
                Return 5
            Case "Saturday"
                Return 6
        End Select

        Return 0
    End Function

    Private Sub ToolStripEjectDrive_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEjectDrive.EnabledChanged
        ' Keeps the Load button enabled exactly when the Eject button is disabled, so at most one
        ' of the two is offered.
        ToolStripLoadDrive.Enabled = Not ToolStripEjectDrive.Enabled
    End Sub

    ''' <summary>
    ''' Shared, so it can be called without a form instance. It creates the log folder if needed and
    ''' appends the entry, and file errors are swallowed so logging never stops the wizard.
    ''' </summary>
    Public Shared Sub WriteToLog(ByVal sText As String)
        Dim OldValue As Long
        If IsWow64 Then
            Wow64DisableWow64FsRedirection(OldValue)
        End If
        If Not System.IO.Directory.Exists(IO.Path.GetDirectoryName(DataTypeLogPath)) Then
            System.IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(DataTypeLogPath))
        End If

        Try
            Dim LogStream As StreamWriter = File.AppendText(DataTypeLogPath)
            ' WriteLine adds its own line break after the vbCrLf, so each entry is followed by a
            ' blank line.
            LogStream.WriteLine(sText & vbCrLf)
            LogStream.Close()
        Catch ex As Exception

        End Try
        If IsWow64 Then
            Wow64RevertWow64FsRedirection(OldValue)
        End If
    End Sub

#Region "Seccurity code"
    ''' <summary>
    ''' Fills the security panel for the current drive. A gray ForeColor marks an option as
    ''' unavailable, and osSecurityOptions_ValueChanged later reads that color to steer the
    ''' selection.
    ''' </summary>
    Private Sub StartTheSecurityGuard()

        Dim drive As DiskDrive = DirectCast(SwapExplorerBar.Tag, DiskDrive)
        TBUserPassword.Text = ""
        TBRetypeUserPassword.Text = ""

        ' Resets both option colors first, so grays left from a previously selected drive do not
        ' carry over.
        osSecurityOptions.Items(0).Appearance.ForeColor = Color.Empty
        osSecurityOptions.Items(1).Appearance.ForeColor = Color.Empty

        PanelSecurityOptions.BringToFront()
        TBSecurityDescription.Text = "Security options are not supported by current drive"

        If drive.DD4DeviceInformation.Security.SecuritySupport = False Then
            osSecurityOptions.Items(0).Appearance.ForeColor = Color.Gray
            osSecurityOptions.Items(1).Appearance.ForeColor = Color.Gray
            TBSecurityDescription.Text = "Security options are not supported by current drive"
            Me.SetButtonPositions(True, False, False, "Security Options")
            osSecurityOptions.CheckedIndex = -1

            PanelSecuritySetting.BringToFront()

        Else
            '//////////////Check if secuurity is in effect currently

            If drive.DD4DeviceInformation.Security.SeturityEnable = True Then
                osSecurityOptions.Items(0).Appearance.ForeColor = Color.Gray
                osSecurityOptions.CheckedIndex = 1
                TBSecurityDescription.Text = GetSecurityInformation(osSecurityOptions.Value)
            Else
                osSecurityOptions.Items(1).Appearance.ForeColor = Color.Gray
                osSecurityOptions.CheckedIndex = 0
                TBSecurityDescription.Text = GetSecurityInformation(osSecurityOptions.Value)
            End If

            PanelButtons.Visible = True
            Me.SetButtonPositions(True, False, True, "Security Options")
            PanelSecuritySetting.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Forces no selection on drives without security support. If the user picks a grayed option,
    ''' the selection jumps to the other option; otherwise the description for the chosen option is
    ''' shown.
    ''' </summary>
    Private Sub osSecurityOptions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osSecurityOptions.ValueChanged
        Dim drive As DiskDrive = DirectCast(SwapExplorerBar.Tag, DiskDrive)
        If drive.DD4DeviceInformation.Security.SecuritySupport = False Then osSecurityOptions.CheckedIndex = -1

        If osSecurityOptions.CheckedIndex = -1 Then
            TBSecurityDescription.Text = String.Format("Safe Guard your backup drives from unwanted access by setting a password lock on the backup drive. To access the data on your backup drive(s), EzBackup Swap Dock must be used.")
            Me.SetButtonPositions(True, False, False, "Security Options")
        Else
            Me.SetButtonPositions(True, False, True, "Security Options")

            Select Case osSecurityOptions.Value
                Case "Set Password"
                    If osSecurityOptions.Items(0).Appearance.ForeColor = Color.Gray Then
                        osSecurityOptions.CheckedIndex = 1
                        osSecurityOptions.FocusedIndex = 1
                    Else
                        TBSecurityDescription.Text = GetSecurityInformation(osSecurityOptions.Value)
                    End If

                Case "Disable Password"
                    If osSecurityOptions.Items(1).Appearance.ForeColor = Color.Gray Then
                        osSecurityOptions.CheckedIndex = 0
                        osSecurityOptions.FocusedIndex = 0
                    Else
                        TBSecurityDescription.Text = GetSecurityInformation(osSecurityOptions.Value)
                    End If
            End Select

        End If
    End Sub

    Private Sub StartSecurtySetting()
        ' Both options lead to the same password panel, and the third button flag stays False
        ' until the password fields pass their checks.
        TBSecurityDescription.Text = String.Format("Password must be in the form of:{0}{1}1. 8 - 32 characters in length{0}{1}2. Contain alphanumeric characters including ACSII.", vbCrLf, vbTab)

        Select Case osSecurityOptions.Value
            Case "Set Password"
                Me.SetButtonPositions(True, False, False, "Password Setting")
                PanelSecurityPassword.BringToFront()

            Case "Disable Password"
                Me.SetButtonPositions(True, False, False, "Password Setting")
                PanelSecurityPassword.BringToFront()

        End Select
    End Sub

    ''' <summary>
    ''' Shows the mismatch marker and the disabled state first, and clears them only when both
    ''' fields match exactly. Two empty fields also count as a match.
    ''' </summary>
    Private Sub TBRetypeUserPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBRetypeUserPassword.TextChanged
        InvalidRetypeUserPassword.Visible = True
        Me.SetButtonPositions(True, False, False, "Password Setting")

        If TBUserPassword.Text = TBRetypeUserPassword.Text Then
            InvalidRetypeUserPassword.Visible = False
            Me.SetButtonPositions(True, False, True, "Password Setting")
        End If
    End Sub

    ''' <summary>
    ''' Holds focus in the password box while it has fewer than 8 characters.
    ''' </summary>
    Private Sub TBUserPassword_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBUserPassword.LostFocus
        If TBUserPassword.TextLength < 8 Then
            TBUserPassword.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A length of 8 or more only hides the marker. The buttons are enabled again only through the
    ''' retype handler when the two entries match.
    ''' </summary>
    Private Sub TBUserPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBUserPassword.TextChanged
        If TBUserPassword.TextLength < 8 Then
            InvalidUserPassword.Visible = True
            Me.SetButtonPositions(True, False, False, "Password Setting")
        Else
            InvalidUserPassword.Visible = False
        End If
    End Sub

#Region "Help Information function"
    ''' <summary>
    ''' Only "Main" has instruction text, and any other key returns an empty string.
    ''' </summary>
    Private Function GetInstraction(ByVal Type As String) As String
        Select Case Type
            Case "Main"
                Return String.Format("1. Set new rotation drives by double-clicking on an empty row.{0}2. You can Edit your Frequency, Weekday and Time Only.{0}3. When creating a new rotation drive schedule, enter in a description{0}   in the Notes section of the form to keep track of backups.{0}4. Rotation Drives can only have one type of Backup Type set.{0}   (i.e. Image Backup Only, Mirroring, Incremental, or File Backup)", vbCrLf)

            Case ""

        End Select
        Return ""
    End Function

    Private Function GetSecurityInformation(ByVal Type As String) As String
        Select Case Type
            Case "Set Password"
                Return String.Format("Note: Enabling drive security will not allow you to use your drive in another computer.Your drive will be locked and only usable in the EzBackup Swap Dock until you manually remove theSecurity Guard.")
            Case "Disable Password"
                Return String.Format("Disable the security on your drive if you wish to transfer your drive to another computer.")
            Case ""

        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The answer starts as No, so a request string not listed here always returns False without
    ''' showing a dialog.
    ''' </summary>
    Private Function GetUserConfrmation(ByVal Request As String) As Boolean
        Dim UserRespond = DialogResult.No
        Select Case Request
            Case "Set Password"
                UserRespond = ShowEzbMsgBox(String.Format("Please keep your password secured from unautorized use{0}Would you like to continue?", vbCrLf), EzbMsgBoxButtons.YesNo, "Security Guard", Me)
            Case "Disable Password"
                UserRespond = ShowEzbMsgBox(String.Format("Removing the security will allow access to your drive data once connected to another computer{0}Would you like to continue?", vbCrLf), EzbMsgBoxButtons.YesNo, "Security Guard", Me)
        End Select

        If UserRespond = DialogResult.Yes Then

            Return True
        End If
        Return False
    End Function
#End Region

#Region "Send Secutity Command"
    ''' <summary>
    ''' Builds the command buffer: byte 0 is fixed, byte 1 holds the operation chosen by the
    ''' selected option, bytes 2 and 3 hold the device type and the bus-protocol byte, bytes 4 to 6
    ''' are zero, and bytes 7 to 38 hold the 32-byte password field. It then sends the buffer for
    ''' the drive's symbolic name.
    ''' </summary>
    Private Sub SendDD4SecurityCommand()
        Dim drive As DiskDrive = DirectCast(SwapExplorerBar.Tag, DiskDrive)
        ' A VB array declared with 1024 has upper bound 1024, so each buffer holds 1025 bytes.
        Dim outputBuffer(1024) As Byte
        Dim inputBuffer(1024) As Byte       '/////////Speicifies the password. only ASCII values accepted. all error must be weeded out in the host program. if less than 32 charcaters specified - a zero fill is expected.
        Dim suucessMessage As String = "Data Security set succesfully"

        Dim BUSTYPE As Byte = DiskDrive.GetProtocolTypeInHex(drive.BusType)


        inputBuffer(0) = &H14 '///////Report ID at offset 0
        inputBuffer(2) = drive.DD4DeviceInformation.DD4DeviceType
        inputBuffer(3) = BUSTYPE

        '/////////Leave the rest to 0 so all secutiy levels can be supported
        inputBuffer(4) = 0
        inputBuffer(5) = 0
        inputBuffer(6) = 0

        ' Zero-fills the 32 password bytes before copying, so a shorter password ends in zeros.
        ' For example, an 8-character password fills bytes 7 to 14 and leaves 15 to 38 at zero.
        For i As Integer = 0 To 31
            inputBuffer(i + 7) = 0
        Next
        For i As Integer = 0 To TBUserPassword.Text.Length - 1
            ' Each character becomes one byte of its code value, in the same order as typed.
            inputBuffer(i + 7) = Convert.ToByte(TBUserPassword.Text.Chars(i))
        Next


        Select Case osSecurityOptions.Value
            Case "Set Password"
                inputBuffer(1) = &HF1
                suucessMessage = "Data Security key succesfully set"
            Case "Disable Password"
                inputBuffer(1) = &HF6
                suucessMessage = "Data Security key succesfully removed"

                ' When removing the password, the typed bytes must match all 32 stored password
                ' bytes. Any difference clears both boxes and stops before the command is sent.
                If Not IsThatRebuildUserPassword(drive) Then
                    For i = 0 To 31
                        If drive.DD4DeviceInformation.Security.UserPassword(i) <> inputBuffer(i + 7) Then
                            ShowEzbMsgBox("Invalid user password", EzbMsgBoxButtons.OK, "Security Guard", Me)
                            TBUserPassword.Text = ""
                            TBRetypeUserPassword.Text = ""
                            TBUserPassword.Focus()
                            Exit Sub
                        End If
                    Next
                Else
                    ' For a drive whose stored password is the repeated &H11 pattern, the password
                    ' field is filled with 17, which is that same &H11 value, in place of the
                    ' typed text.
                    For i As Integer = 0 To 31
                        inputBuffer(i + 7) = 17
                    Next
                End If

        End Select


        ' Passes the first element of each buffer to the native call, and a result of 0 is treated
        ' as success.
        Dim RequestResult As Integer = Globals.SendSecurityCommand_A(drive.SymbolicName, inputBuffer(0), outputBuffer(0))
        '//////////////Monitor comamnd request 
        Select Case RequestResult
            Case 0
                ShowEzbMsgBox(suucessMessage, EzbMsgBoxButtons.OK, "Security Guard", Me)
                '//////////////Update the driveslist
                Me.drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, True)

                For Each d As DiskDrive In drivesList
                    If d.SymbolicName = drive.SymbolicName Then
                        SwapExplorerBar.Tag = d
                        drive = d

                        Exit For
                    End If
                Next

                SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
                Exit Sub
            Case Else
                ShowEzbMsgBox("Securtiy request failed with an error code - " & RequestResult, EzbMsgBoxButtons.OK, "Security Guard", Me)
                ' On failure, the error code is shown and the password panel is shown again so the
                ' user can retry.
                StartSecurtySetting()
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the stored password bytes it checks all equal &amp;H11. Returns an Object,
    ''' because no return type is declared.
    ''' </summary>
    Private Function IsThatRebuildUserPassword(ByVal drive As DiskDrive)
        For i As Integer = 1 To 31
            If drive.DD4DeviceInformation.Security.UserPassword(i - 1) <> &H11 Then
                Return False
            End If
        Next
        Return True
    End Function
#End Region

#End Region
#End Region
End Class
