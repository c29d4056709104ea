' Drives the main EzBackup Swap window: it finds the dock's drive, shows its hardware details, and
' switches between the Properties, Security Guard, Firmware Upgrade, Rotation Wizard and Rotation
' Editor pages when the explorer bar's active group changes. LoadRalreViaDrives stores the chosen
' drive in SwapExplorerBar.Tag, and the group handler and the Next button read it from there.
' SetButtonPositions records the current page name in Me.Tag, and the shared Next and Back
' handlers branch on that string, so each page must set it before those buttons are used. Rotation
' entries are kept in RotationDrivesList, shown through UDSRotaionDrives, and saved again when
' edited or when the form closes.
Imports SOLROTIA.DataType.SystemDPI
Imports SOLROTIA.DataType.Enums
Imports AutoPlay
Imports SOLROTIA.DataType
Imports SOLROTIA.DevCon.DeviceController
Imports SOLROTIA.DataType.Messaging.SwapMessaging
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports SOLROTIA.DataType.DataTypes

Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Load the drive properties
    ''' </summary>
    Public Sub LoadPanelHardwareInfo_MIVEZO(ByVal drive As SOLROTIA.DataType.DiskDrive)
        Dim InBuffer(1024) As Byte
        Dim zero As Byte = &H0
        InBuffer(0) = 0
        ' Every label is blanked or set to "No" first, so a value from a previously shown drive
        ' never lingers when a new drive is loaded. The ATA panel is shown here and hidden again
        ' near the end only for ATAPI drives.
        PanelATAInfo.Visible = True
        lable36.Text = ""
        lblInterrface_MIVEZO.Text = ""
        lblFirmwareRevision_MIVEZO.Text = ""
        lblFPGARevision_MIVEZO.Text = ""
        lblIsSecuirtySupported.Text = "No"
        lblIsSecurityEnabled.Text = "No"
        lblTransferMode_MIVEZO.Text = ""
        lblInterrface_MIVEZO.Text = drive.m_BusType
        lblTransferMode_MIVEZO.Text = drive.DD4DeviceInformation.DD4Protocol.ToString
        lblSerialNumber_MIVEZO.Text = drive.DD4DeviceInformation.DD4SerialNumber
        lblBackupDriveModel_MIVEZO.Text = drive.DD4DeviceInformation.DriveModelNumber
        lblBackupDriveSerial_MIVEZO.Text = drive.DD4DeviceInformation.DriveSerialNimber
        lblFirmwareRevision_MIVEZO.Text = drive.DD4DeviceInformation.BaseBiosVersion
        lblFPGARevision_MIVEZO.Text = drive.DD4DeviceInformation.UpgardeBiosVersion
        lblBackupDriveCapacity_MIVEZO.Text = drive.Capacity_Str
        LblKeyLockPosition.Text = drive.DD4DeviceInformation.KeyLockPosition.ToString
        ' Underscores in the enum name become spaces, so a member named A_B is shown as "A B".
        LblLedColor.Text = drive.DD4DeviceInformation.LedCollor.ToString.Replace("_", " ")
        LblDispSwitchStates.Text = GetDIPSwitchSetting(drive.DD4DeviceInformation.DIPSwitch)
        lblType_MIVEZO.Text = drive.DD4DeviceInformation.InterfaceType.ToString()
        lblIsSecuirtySupported.Text = "No"
        ' The two security labels read "Yes" only when the matching flag is True. Any other value
        ' leaves the "No" that was set just above.
        If drive.DD4DeviceInformation.Security.SecuritySupport = True Then
            lblIsSecuirtySupported.Text = "Yes"
        End If
        lblIsSecurityEnabled.Text = "No"
        If drive.DD4DeviceInformation.Security.SeturityEnable = True Then
            lblIsSecurityEnabled.Text = "Yes"
        End If
        ' ATAPI buses are matched by substring, so any bus type string containing "ATAPI" hides
        ' the ATA panel.
        If drive.m_BusType.Contains("ATAPI") Then PanelATAInfo.Visible = False
        PanelSwapHardwareProperty.BringToFront()
    End Sub
#Region "MIVEZO Hard Ware Reasearch"


    Public Function GetDD4DeviceType(ByVal DeviceType As MIVEZO_Products) As String
        Return DeviceType.ToString
    End Function
    Public Function GetDIPSwitchSetting(ByVal State As Byte) As String
        Return "On,Off,On,Off"
    End Function
    Private Sub SwapExplorerBar_ActiveGroupChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles SwapExplorerBar.ActiveGroupChanged
        Dim drive As DiskDrive
        ' The sender is the explorer bar. Its Tag holds the drive picked by LoadRalreViaDrives, or
        ' Nothing when no dock was found.
        drive = sender.Tag
        ' These controls are reset on every group change, so each page starts with New Rotation,
        ' Eject and Load disabled and the disk layout hidden. Only the Properties and Rotation
        ' Editor branches turn some of them back on.
        NewRotationButton.Enabled = False
        SaveRotationListButton.Tag = 0
        PanelDiskLayOut.Visible = False
        ToolStripEjectDrive.Enabled = False
        ToolStripLoadDrive.Enabled = False
        Select Case e.Group.Key

            Case "Properties"
                ' With no dock there is no drive to show, and Eject and Load stay disabled.
                If drive Is Nothing Then Exit Select
                LoadPanelHardwareInfo_MIVEZO(drive)
                ' Eject and Load are mutually exclusive. A mounted drive can only be ejected, and
                ' an unmounted one can only be loaded.
                If IsMounted(drive) Then
                    ToolStripEjectDrive.Enabled = True
                    ToolStripLoadDrive.Enabled = False
                Else
                    ToolStripEjectDrive.Enabled = False
                    ToolStripLoadDrive.Enabled = True
                End If
                PanelButtons.Visible = False
                PanelSwapHardwareProperty.BringToFront()

            Case "Security Guard"
                ' The Security Guard page starts only when a dock drive exists. Otherwise nothing
                ' is shown beyond the reset above.
                If drive IsNot Nothing Then StartTheSecurityGuard()
            Case "Frimware Upgrade"
                SetButtonPositions(False, False, True, "Firmware - Location Selector")
                PanelFrimWareUpgrade.BringToFront()
                PanelButtons.Enabled = True
                PanelButtons.Visible = True

            Case "Rotation Wizard"

                PanelRotateDrives.BringToFront()
                PanelButtons.Enabled = True
                PanelButtons.Visible = True
                UGBDisconnecting.Enabled = False
                PBPhaseNumber.Image = My.Resources.Step_1
                SetButtonPositions(True, False, True, "Rotation Wizard")
                ' vbCrLf fills the {0} placeholders, so each {0}{0} pair leaves a blank line
                ' between paragraphs.
                TBRotationSteps.Text = String.Format("Rotation Wizard allows you to Eject (Hot Swap) your Configured hard drive then re-connect another hard drive into the EzBackup Swap dock and perform a new image for day to day backups.{0}{0}Note: At any point, please do not power down your system or get ahead of the directions. Doing any of these could result in having to power down your system to reset the EzBackup Swap Dock.{0}{0}Click Next to start the Drive Rotation process:", vbCrLf)
            Case "Rotation Editor"
                NewRotationButton.Enabled = True
                PanelRotateDrives.Tag = ""
                SetButtonPositions(True, False, False, "Rotation Editor")
                PanelDiskLayOut.Visible = True
                UDSRotaionDrives.Rows.Clear()
                ' The rotation grid is editable only while the current configuration is valid. The
                ' same check below decides which panel is shown.
                ugrRotationDrives.Enabled = CurrentEzBackupInfo_A.IsValid

                PanelButtons.Visible = False
                ' The stored rotation list is reloaded on every visit, so unsaved grid edits from
                ' an earlier visit are replaced by the saved data.
                DiskDrive.LoadRotationList(RotationDrivesList)
                PostRotationList(RotationDrivesList)
                ' The grid's Tag holds the current dock drive, which may be Nothing.
                ugrRotationDrives.Tag = drive
                ugrRotationDrives.Focus()
                If CurrentEzBackupInfo_A.IsValid = False Then
                    TBDriveRotationInfo.ForeColor = Color.Red
                    TBDriveRotationInfo.Text = String.Format("Configuration setting should be valid before the rotation editor can be accessed")
                    PanelRotationSetup.BringToFront()
                ElseIf PanelRotationSetup.Tag = "" Then
                    TBDriveRotationInfo.Text = GetInstraction("Main")
                    TBDriveRotationInfo.ForeColor = Color.Black
                    ' DoEvents lets pending paint messages run so the new text is drawn before the
                    ' panel is raised.
                    Application.DoEvents()
                    PanelRotationSetup.BringToFront()
                Else
                    SetRotateDrivesInfo()
                    Application.DoEvents()
                    PanelRotateDrives.BringToFront()
                End If
                Application.DoEvents()
        End Select
        ' The selected group is synchronized with the group just activated. CurrentGroup is read
        ' later by ShouldweSaveAnyRotationChanges when the form closes.
        SwapExplorerBar.SelectedGroup = SwapExplorerBar.Groups(e.Group.Key)
        CurrentGroup = e.Group.Key
    End Sub
    Private Sub LoadRalreViaDrives()
        ' The explorer bar's Tag is cleared first so it stays Nothing when no DD4 device is found.
        ' If several DD4 devices are listed, the last one in drivesList wins.
        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.EzBackup50, False)
        SwapExplorerBar.Tag = Nothing
        For Each drive As DiskDrive In drivesList
            If drive.IsDD4Device = True Then
                ' "SWap" is the same download name that GetDupliDiskImage assigns to the triple
                ' hot-swap dock.
                drive.m_DD4DeviceInformation.DownLoadFile = "SWap"
                SwapExplorerBar.Tag = drive
            End If
        Next
    End Sub
    Private Sub PostRotationList(ByVal RotationDrivesList As List(Of DataTypes.DayDriveRotation))
        Dim Index As Integer = 0
        Dim NewRow As Infragistics.Win.UltraWinDataSource.UltraDataRow

        ' The data source is cleared before filling, so calling this twice does not duplicate
        ' rows.
        UDSRotaionDrives.Rows.Clear()
        TBRottionNotes.Text = ""
        For Each RotationDrive In RotationDrivesList
            NewRow = Nothing
            NewRow = UDSRotaionDrives.Rows.Add
            ' The row count is read after Add, so numbering is 1-based: the first entry gets 1 and
            ' the third gets 3.
            NewRow("#") = UDSRotaionDrives.Rows.Count
            NewRow("Frequency") = RotationDrive.Frequency
            NewRow("IsValid") = RotationDrive.IsValid
            NewRow("Last Configured") = RotationDrive.LastConfigured
            NewRow("Time") = RotationDrive.ReminderTime
            NewRow("Week Day") = RotationDrive.WeekDay
            NewRow("Drive Model Number") = RotationDrive.ModelNumber
            NewRow("Serial #") = RotationDrive.SerialNumber
            NewRow("Last Time Connected") = RotationDrive.LastTimeConnected
            NewRow("ID") = RotationDrive.ID
            NewRow("Notes") = RotationDrive.Notes
            Index += 1
        Next
    End Sub
    ''' <summary>
    ''' Maps 1 to Monday through 7 to Sunday. Any other number matches no case, and the function
    ''' returns Nothing, the default value for String.
    ''' </summary>
    Private Function GetDayWeek(ByVal day As Integer) As String
        Select Case day
            Case (1)
                Return DaysOfTheWeek.Monday.ToString
            Case (2)
                Return DaysOfTheWeek.Tuesday.ToString
            Case (3)
                Return DaysOfTheWeek.Wednesday.ToString
            Case (4)
                Return DaysOfTheWeek.Thursday.ToString
            Case (5)
                Return DaysOfTheWeek.Friday.ToString
            Case (6)
                Return DaysOfTheWeek.Saturday.ToString
            Case (7)
                Return DaysOfTheWeek.Sunday.ToString
        End Select

    End Function
    ''' <summary>
    ''' Builds a panel sized and coloured like the PanelDupli template and a picture box copied from
    ''' Picture_Dupli. The picture box's Tag holds the drive, and its image comes from the drive's
    ''' product type.
    ''' </summary>
    Private Sub AddDiskDriveButton(ByVal drive As DiskDrive)

        Dim myPanel As New System.Windows.Forms.Panel
        Dim myPictureBox As New System.Windows.Forms.PictureBox
        Try
            myPanel.Name = "Device" + CStr(drive.DiskIndex)
            myPanel.Cursor = Cursors.Default
            myPanel.Size = PanelDupli.Size
            myPanel.BackColor = Color.Transparent
            myPanel.BorderStyle = BorderStyle.FixedSingle
            myPanel.BackColor = PanelDupli.BackColor
            myPictureBox.Size = Picture_Dupli.Size
            myPictureBox.Location = Picture_Dupli.Location
            myPictureBox.BackColor = Color.Transparent
            myPictureBox.Tag = drive
            myPictureBox.Name = "zzzzzzzzz"
            myPictureBox.Cursor = Cursors.Hand
            myPictureBox.SizeMode = PictureBoxSizeMode.StretchImage
            myPictureBox.Image = GetDupliDiskImage(drive)

            ' The tooltip has three lines: the device type, the base firmware level and the
            ' upgrade firmware level.
            SetToolTip(myPictureBox, drive.DD4DeviceInformation.DD4DeviceType.ToString + vbCrLf + _
            String.Format("Firmware Level(Base)    - {0}", drive.DD4DeviceInformation.BaseBiosVersion) + vbCrLf + _
            String.Format("Firmware Level(Upgrade) - {0}", drive.DD4DeviceInformation.UpgardeBiosVersion))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Picks the product picture for the device's DD4 type and, as a side effect, sets the device's
    ''' download file name. For a type not listed here, it returns Nothing and leaves DownLoadFile
    ''' unchanged.
    ''' </summary>
    Function GetDupliDiskImage(ByRef Device As SOLROTIA.DataType.DiskDrive) As Bitmap
        Dim Image As Bitmap = Nothing
        Select Case Device.DD4DeviceInformation.DD4DeviceType
            Case SOLROTIA.DataType.Enums.MIVEZO_Products.VTOP_100_ATA_External_to_SATA_RAID_Enclosure__5_25_Form_Factor
                Image = My.Resources.ezraid_baymount_5_25
                Device.m_DD4DeviceInformation.DownLoadFile = "EzRaid"
            Case SOLROTIA.DataType.Enums.MIVEZO_Products.VTOP_200_SATA_Dual_Hot_Swap_3_5__HDD_Dock
                Image = My.Resources.MIVEZO_EzRaid
                Device.m_DD4DeviceInformation.DownLoadFile = "HSwap"

            Case SOLROTIA.DataType.Enums.MIVEZO_Products.VT101_USB_FireWire_Enclosure_3_5__with_optional_Mulit_Drive_Rotator_1_to_1
                Image = My.Resources.MIVEZO_Microraid
                Device.m_DD4DeviceInformation.DownLoadFile = "MicroRaid"
            Case SOLROTIA.DataType.Enums.MIVEZO_Products.SATA_Flex_Mount_External_Hard_Drive_Mounting_Docks_3_5_PERSONAL_
                Image = My.Resources.MIVEZO_SATA_Flexmount
                Device.m_DD4DeviceInformation.DownLoadFile = "FlexMount"
            Case SOLROTIA.DataType.Enums.MIVEZO_Products.EzCopy
                Image = My.Resources.MIVEZO_EzCopy
                Device.m_DD4DeviceInformation.DownLoadFile = "EzCopy"

            Case SOLROTIA.DataType.Enums.MIVEZO_Products.EZ_solution_powerHouse_
                Image = My.Resources.EzSolution_Front1
                Device.m_DD4DeviceInformation.DownLoadFile = "EzSolution"

            Case SOLROTIA.DataType.Enums.MIVEZO_Products.VT111_SATA_Triple_Hot_Swap_3_5__HDD_Dock
                Image = My.Resources.EzBackupSwap
                Device.m_DD4DeviceInformation.DownLoadFile = "SWap"

        End Select
        Return Image
    End Function
    Public Sub SetToolTip(ByRef ctrl As Control, ByVal text As String)
        ' Attaches an Infragistics tooltip with the info icon and no title to the control through
        ' the form's ToolTipManager.
        ToolTipManager.SetUltraToolTip(ctrl, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(text, Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.True))
    End Sub

    Private Sub FrimwareUpgradeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Uses the same setup as the "Frimware Upgrade" group, except that the button panel's
        ' visibility and enabled state are left unchanged.
        SetButtonPositions(False, False, True, "Firmware - Location Selector")
        PanelFrimWareUpgrade.BringToFront()
    End Sub
    ''' <summary>
    ''' Sets the enabled state of the three wizard buttons and stores Sender in Me.Tag as the page
    ''' name that the Next and Back handlers dispatch on. The Next button reads "Save" only on the
    ''' Rotation Editor page and "Next" on every other page.
    ''' </summary>
    Sub SetButtonPositions(ByVal Back As Boolean, ByVal Cancel As Boolean, ByVal _Next As Boolean, ByVal Sender As String)
        btnDiskManagerBack.Appearance.BorderColor = Color.Black
        btnDiskManagerNext.Appearance.BorderColor = Color.Black
        btnDiskManagerCancle.Appearance.BorderColor = Color.Black
        btnDiskManagerBack.Enabled = Back
        btnDiskManagerNext.Enabled = _Next
        btnDiskManagerCancle.Enabled = Cancel
        ' The cancel flag and AbortDownLoad are cleared on every page change, so an abort request
        ' never carries over into the next step.
        btnDiskManagerCancle.Tag = False
        AbortDownLoad = False
        Me.Tag = Sender
        Select Case Me.Tag
            Case ("Rotation Editor")
                btnDiskManagerNext.Text = "Save"
            Case Else
                btnDiskManagerNext.Text = "Next"
        End Select
    End Sub

    Private Sub btnDiskManagerNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerNext.Click
        Dim drive As DiskDrive
        ' The drive is read from the explorer bar's Tag and may be Nothing when no dock was found.
        drive = SwapExplorerBar.Tag
        Select Case Me.Tag
            Case ("Firmware - Location Selector")
                StartFirmwareUpgrade(drive)
            Case "Security Options"
                StartSecurtySetting()
            Case ("Rotation Editor")
                Select Case btnDiskManagerNext.Text
                    Case "Save"
                        ' The list is saved only after the user confirms. Answering No leaves the
                        ' changes only in memory.
                        If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to save changes?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.Yes_No, "Rotation Editor", Me) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                            DiskDrive.SaveDriveRotationList(RotationDrivesList)
                        End If
                    Case "Next"

                End Select
            Case "Password Setting"
                ' A password is accepted only when both entries match and it has at least 8
                ' characters. For example, "abc12345" typed twice passes, and "abc1234" fails.
                If TBUserPassword.Text <> TBRetypeUserPassword.Text OrElse TBUserPassword.TextLength < 8 Then
                    EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Invalid Password", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Security Guard", Me)
                    ' After a rejected password, the page is re-entered with Back enabled and Next
                    ' disabled.
                    SetButtonPositions(True, False, False, "Password Setting")
                Else
                    If GetUserConfrmation(osSecurityOptions.Value) Then
                        SendDD4SecurityCommand()
                    End If
                End If
            Case ("Rotation Wizard")
                StartDriveRotation(drive)
        End Select
    End Sub
    Private Sub btnDiskManagerBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiskManagerBack.Click
        Select Case Me.Tag
            Case ("Rotation Editor")

                ' The save prompt appears only when some rotation entry is flagged as Modified.
                ' Back then re-enables the explorer bar and returns to the Properties group.
                If IsTheRotationListChanged() Then
                    If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to save changes?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.Yes_No, "Rotation Editor", Me) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                        DiskDrive.SaveDriveRotationList(RotationDrivesList)
                    End If
                End If
                SwapExplorerBar.Enabled = True
                SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
            Case ("Rotation Wizard Step-1")
                PanelRotationSetup.BringToFront()
            Case "Security Options"
                SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")

            Case "Password Setting"
                ' Leaving the password page clears the chosen option and both password boxes, so
                ' nothing typed remains when the page is opened again.
                osSecurityOptions.CheckedIndex = -1
                TBRetypeUserPassword.Text = ""
                TBUserPassword.Text = ""
                SelectSecurityPanel(PanelSecurityOptions)
            Case ("Rotation Wizard")
                SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups("Properties")
        End Select
    End Sub
    ''' <summary>
    ''' Both name cases are empty, so any panel passed in is simply raised to the front.
    ''' </summary>
    Private Sub SelectSecurityPanel(ByVal Panel As Panel)
        Select Case Panel.Name
            Case "PanelSecurityOptions"

            Case "PanelSecurityPassword"

        End Select
        Panel.BringToFront()
    End Sub
    ''' <summary>
    ''' Returns True at the first entry flagged Modified, and False for an empty list or one with no
    ''' flagged entries.
    ''' </summary>
    Private Function IsTheRotationListChanged() As Boolean
        For Each RotaionDrive In RotationDrivesList
            If RotaionDrive.Modified Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub EzBackupSwap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the form is busy, closing is cancelled with a message, and no rotation handling or
        ' disposal happens.
        If AllowFormClsing = False Then
            MsgBox("EzBackup-Swap is Busy....try again", MsgBoxStyle.OkOnly)
            e.Cancel = True
            Exit Sub
        End If
        Dim Notifiy As Notification
        Dim RotaionListChagneList As New List(Of DayDriveRotation)
        ' Any pending editor changes are offered for saving first, so the reminder pass below
        ' works on the saved list.
        ShouldweSaveAnyRotationChanges()
        UltraCalendarRotation.Appointments.Clear()
        For Each sRotation In RotationDrivesList
            If sRotation.IsValid Then
                ' Valid entries whose reminder is still in the future are scheduled as they are.
                ' Past reminders move forward from now by 7 days for "Weekly" and by one month for
                ' any other frequency. For example, a weekly entry that is overdue when the form
                ' closes gets a reminder exactly one week later.
                If Now < sRotation.ReminderTime Then
                    LoadRotationAppointments(sRotation)
                Else
                    Dim sRo As DayDriveRotation = sRotation
                    If sRotation.Frequency = "Weekly" Then
                        sRo.ReminderTime = (Now.AddDays(7))
                    Else
                        sRo.ReminderTime = Now.AddMonths(1)
                    End If
                    LoadRotationAppointments(sRo)
                    RotaionListChagneList.Add(sRo)
                End If
            End If
        Next
        Dim Index As Integer
        ' Each moved entry is written back at the index found by its ID. An ID that
        ' GetRotationIndexByID does not find (-1) is skipped.
        For Each Rotation In RotaionListChagneList
            Index = GetRotationIndexByID(Rotation.ID)
            If Index > -1 Then
                RotationDrivesList(Index) = Rotation
            End If
        Next
        ' The list is saved only when at least one reminder was moved.
        If RotaionListChagneList.Count <> 0 Then
            DiskDrive.SaveDriveRotationList(RotationDrivesList)
        End If
        ' Controls are disposed from last to first because disposing a child control removes it
        ' from the Controls collection. Counting upward would shift the indexes and skip controls.
        For i As Integer = Me.Controls.Count - 1 To 0 Step -1
            Me.Controls(i).Dispose()
        Next
        Notifiy = New Notification
        ' The notification message is "Enable Swap Menu".
        Notifiy.SendEzBackupMessage("EzBackupSwap", "Enable Swap Menu")
    End Sub
    Private Sub EzBackupSwap_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
    Private Sub ShouldweSaveAnyRotationChanges()
        ' The prompt appears only when the form closes on the Rotation Editor page. It is shown
        ' once, at the first grid row whose "#" cell Tag is True.
        If CurrentGroup = "Rotation Editor" Then
            For Each Row In UGRRotationDrives.Rows
                If Row.Cells("#").Tag = True Then
                    If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to save changes?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.Yes_No, "Rotaion Editor", Me) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                        SaveAllRotationDrives()
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only rows whose "#" cell Tag is True are processed. A row whose ID matches an existing entry
    ''' updates it through UpdateDriveRotationList(Row, False) and queues the old entry for removal.
    ''' A row with no matching ID goes through UpdateDriveRotationList(Row, True).
    ''' </summary>
    Private Sub SaveAllRotationDrives()
        Dim DeleteList As New List(Of DayDriveRotation)
        Dim Modified As Boolean = False
        Try
            For Each Row In UGRRotationDrives.Rows
                If Row.Cells("#").Tag = True Then
                    Modified = True
                    Dim ID As String = Row.Cells("ID").Value
                    For Each rRotation In RotationDrivesList
                        If rRotation.ID = ID Then
                            DeleteList.Add(rRotation)
                            UpdateDriveRotationList(Row, False)
                            ' Jumping to NextRow skips the new-entry call below and leaves the
                            ' inner loop over RotationDrivesList.
                            GoTo NextRow
                        End If
                    Next
                    UpdateDriveRotationList(Row, True)
                End If
NextRow:
            Next

        Catch ex As Exception
            ' If an exception occurs, the method returns before any queued removal or save, so the
            ' stored list stays as it was.
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Rotation changes could not be saved: " & ex.Message, EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OK, "Rotation Editor", Me)
            Exit Sub
        End Try
        ' Removals are deferred until both loops finish, so RotationDrivesList is not changed
        ' while it is being enumerated.
        For Each item In DeleteList
            RotationDrivesList.Remove(item)
        Next
        If Modified Then DiskDrive.SaveDriveRotationList(RotationDrivesList)
    End Sub
    Private Sub EzBackupSwap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DPI As New SOLROTIA.DataType.SystemDPI
        ' Font sizes are adjusted for the system DPI before the context menus and value lists are
        ' built.
        DPI.FontAdjustSize(Me)
        Me.PBFiremwareUpgarde.ContextMenuStrip = New ContextMenuStrip
        Me.PBFiremwareUpgarde.ContextMenuStrip.Items.Clear()
        Me.PBFiremwareUpgarde.ContextMenuStrip.Items.Add("Downgrade Firmware")
        ' Each picture box gets a fresh context menu with a single item and an Opening handler
        ' attached.
        AddHandler Me.PBFiremwareUpgarde.ContextMenuStrip.Opening, AddressOf PBFiremwareUpgarde_Openning
        Me.PBRotationeditor.ContextMenuStrip = New ContextMenuStrip
        Me.PBRotationeditor.ContextMenuStrip.Items.Clear()
        Me.PBRotationeditor.ContextMenuStrip.Items.Add("Eject Drive")
        AddHandler Me.PBRotationeditor.ContextMenuStrip.Opening, AddressOf PBRotationeditor_Openning
        ' The tick handler is attached and the interval is set to 500 ms here. Starting the timer
        ' is left to other code.
        AddHandler SwapMonitor.Tick, AddressOf SwapMonitor_Tick
        SwapMonitor.Interval = 500
        FrequencyValues.ValueListItems.Clear()
        ' These two strings are the frequencies the closing code checks. Only "Weekly" gets a
        ' 7-day step, and anything else is stepped by one month.
        FrequencyValues.ValueListItems.Add("Weekly")
        FrequencyValues.ValueListItems.Add("Monthly")
        Days.ValueListItems.Add("Monday")
        Days.ValueListItems.Add("Tuesday")
        Days.ValueListItems.Add("Wednesday")
        Days.ValueListItems.Add("Thursday")
        Days.ValueListItems.Add("Friday")
        Days.ValueListItems.Add("Saturday")
        Days.ValueListItems.Add("Sunday")
        NewRotationButton.Enabled = False
        SaveRotationListButton.Enabled = False
    End Sub

#End Region
End Class
