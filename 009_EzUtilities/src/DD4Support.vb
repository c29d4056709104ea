''' <summary>
''' Lists the drives flagged IsDD5Device, lets the user pick a command and sub-command, and sends it
''' to the chosen drive. ExecuteCommand fills drivesList and the command lists; SendCommand_Click
''' later finds the selected model in that same array, so ExecuteCommand must run first. The
''' protocol choice picks the route: EzMount hands off to SendDD5_EzMountsCommands, which drives
''' volume calls from the utility lists, while the other protocols pack a byte header into
''' commandBuffer and call the device or security send routine. Selection handlers rebuild the
''' sub-command lists and enable the send button only when the password rules pass.
''' </summary>
Public Class DD4Support

    ''' <summary>
    ''' Holds every drive returned by the query, including those not shown in CBDrivesList;
    ''' SendCommand_Click matches the chosen model back to an entry here.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    Sub ExecuteCommand()
        ' Showing the form and pumping messages lets it paint before the drive query runs.
        Me.Show()
        Application.DoEvents()
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DuplidiskV, False)
        CBDrivesList.Items.Clear()
        Dim drvInfo As SOLROTIA.DataType.DiskDrive
        For Each drvInfo In drivesList
            ' Only matching drives are listed, by model number; if none match, the list stays
            ' empty and SendCommand_Click finds no drive.
            If drvInfo.IsDD5Device = True Then
                CBDrivesList.Items.Add(drvInfo.ModelNumber)
                CBDrivesList.SelectedIndex = 0
            End If
        Next
        ' Set before the list below is built, so the 21-entry command list written next replaces
        ' whatever a protocol change handler put into CBDD4Command.
        osProtocol.Value = "EzMount"

        CBDD4Command.Items.Clear()
        CBDD4Command.Items.Add("Initilization")
        CBDD4Command.Items.Add("Set Pointers")
        CBDD4Command.Items.Add("Reset Pointers")
        CBDD4Command.Items.Add("Select Channel")
        CBDD4Command.Items.Add("Read Buffers")
        CBDD4Command.Items.Add("Write Buffers")
        CBDD4Command.Items.Add("Read ID Buffers")
        CBDD4Command.Items.Add("Array Control")
        CBDD4Command.Items.Add("Buzzer Control")
        CBDD4Command.Items.Add("Qualify Channel")
        CBDD4Command.Items.Add("Set Factory Values")
        CBDD4Command.Items.Add("Rebuild Channel")
        CBDD4Command.Items.Add("Flash Supports")
        CBDD4Command.Items.Add("Reboot")
        CBDD4Command.Items.Add("Abort Last Command")
        CBDD4Command.Items.Add("Library Supports")
        CBDD4Command.Items.Add("Real Time Clock")
        CBDD4Command.Items.Add("LCD Supports")
        CBDD4Command.Items.Add("Mount DisMount")
        CBDD4Command.Items.Add("Diagnostic Services")
        CBDD4Command.Items.Add("Security Supports")

        CBDD4Command.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Each new command first hides the password panel and re-enables sending; only Security
    ''' Supports undoes that.
    ''' </summary>
    Private Sub CBDD4Command_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDD4Command.SelectedIndexChanged
        CBDD4SubCommand.Items.Clear()
        PanelSecurity.Visible = False
        SendCommand.Enabled = True
        Select Case CBDD4Command.Text
            Case "Buzzer Control"
                CBDD4SubCommand.Items.Add("Off")
                CBDD4SubCommand.Items.Add("On")
            Case "Security Supports"
                CBDD4SubCommand.Items.Add("Set Password")
                CBDD4SubCommand.Items.Add("Unlock")
                CBDD4SubCommand.Items.Add("Erease Prepare")
                CBDD4SubCommand.Items.Add("Erease Unit")
                CBDD4SubCommand.Items.Add("Freeze Lock")
                CBDD4SubCommand.Items.Add("Disable Password ")

                ' Sending stays off until the password handlers see two matching entries of at
                ' least 8 characters.
                PanelSecurity.Visible = True
                SendCommand.Enabled = False
            Case "Ioctl"


            ' These cases match the EzMount command list by exact text, so "Write data" needs its
            ' lowercase d.
            Case "Mount"
                CBDD4SubCommand.Items.Add("Sata Device")
                CBDD4SubCommand.Items.Add("Usb Device")

            Case "UnMount"
                CBDD4SubCommand.Items.Add("Sata Device")
                CBDD4SubCommand.Items.Add("Usb Device")

            Case "Read Data"
                CBDD4SubCommand.Items.Add("Sata Device")
                CBDD4SubCommand.Items.Add("Usb Device")

            Case "Write data"
                CBDD4SubCommand.Items.Add("Sata Device")
                CBDD4SubCommand.Items.Add("Usb Device")

        End Select
        ' Commands without sub-commands leave the list empty and unselected.
        If CBDD4SubCommand.Items.Count > 0 Then
            CBDD4SubCommand.SelectedIndex = 0
        End If
    End Sub

    Private Sub SendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendCommand.Click

        Dim drv As SOLROTIA.DataType.DiskDrive = Nothing

        ' Declaring (1024) gives 1025 elements, indexes 0 to 1024.
        Dim pDataBuffer(1024) As Byte
        Dim commandBuffer(1024) As Byte
        Dim Status As Integer
        Dim protocol As Byte

        Dim drvInfo As SOLROTIA.DataType.DiskDrive

        ' Takes the first drive whose model matches the chosen text; if two drives share a model,
        ' the later one is never reached.
        For Each drvInfo In drivesList
            If drvInfo.ModelNumber = CBDrivesList.Text Then
                drv = drvInfo
                Exit For
            End If
        Next
        ' Maps the protocol to the byte stored at offset 3; any other value leaves protocol at 0.
        Select Case osProtocol.Value
            Case "File Transfer"
                protocol = 2
            Case "ATA Buffer"
                protocol = 1
            Case "ATAPI Buffer"
                protocol = 0
            Case "Serial Port"
                protocol = 3
            ' EzMount returns before the drive check, so it runs even when no drive was found.
            Case "EzMount"
                SendDD5_EzMountsCommands()
                Exit Sub
        End Select


        ' Without a matched drive, nothing is sent and the status box keeps its old text.
        If drv Is Nothing Then Exit Sub
        Dim DD4Utility As New SOLROTIA.DataType.DupliDisk5
        ' Byte 0 is the position in the 21-entry list, so "Reboot" sends 13 and "Security
        ' Supports" sends 20.
        commandBuffer(0) = CBDD4Command.SelectedIndex
        ' With no sub-command selected, byte 1 stays 0.
        If CBDD4SubCommand.SelectedIndex >= 0 Then commandBuffer(1) = CBDD4SubCommand.SelectedIndex
        commandBuffer(2) = drv.DD4DeviceInformation.DD4DeviceType
        commandBuffer(3) = protocol
        commandBuffer(4) = 0

        Select Case CBDD4Command.Text

            Case "Security Supports"
                ' Security sub-commands are coded from 241, so "Set Password" is 241 and "Unlock"
                ' 242.
                commandBuffer(1) = CBDD4SubCommand.SelectedIndex + 241
                commandBuffer(5) = 0
                commandBuffer(6) = 1

                Dim i As Integer
                For i = 0 To TBPassword.Text.Length - 1
                    ' Convert.ToByte(Char) stores each character's code, so the character "7"
                    ' stores 55. The password starts at offset 7, after the header bytes.
                    commandBuffer(7 + i) = Convert.ToByte(TBPassword.Text.Chars(i))
                Next
                ' Both send routines take the first element of each buffer, not the array itself.
                Status = SendSecurityCommand_A(drv.SymbolicName, commandBuffer(0), pDataBuffer(0))
            Case Else
                Status = SendDD4Device_Command(drv.SymbolicName, commandBuffer(0), pDataBuffer(0))
        End Select

        ' The integer status is shown as its decimal text.
        TBDD4Status.Text = Status

    End Sub

    Private Sub TBPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBPassword.TextChanged
        ' Enabled only when both boxes are equal and at least 8 long, so "abcdefg" (7 characters)
        ' keeps sending off.
        If TBPassword.Text.Length < 8 OrElse TBPassword.Text <> TBReTypePassword.Text Then
            SendCommand.Enabled = False
        Else
            SendCommand.Enabled = True
        End If
    End Sub

    Private Sub TBReTypePassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBReTypePassword.TextChanged
        ' Mirrors the check above so that typing in either box re-evaluates the same rule.
        If TBReTypePassword.Text.Length < 8 OrElse TBReTypePassword.Text <> TBPassword.Text Then
            SendCommand.Enabled = False
        Else
            SendCommand.Enabled = True
        End If
    End Sub
    Private Sub SendDD5_EzMountsCommands()
        Dim pDataBuffer(512) As Byte
        ' Every EzMount operation works on volume E.
        Dim volume As Char = Convert.ToChar("E")
        Select Case CBUtilityCommand.SelectedItem
            Case "Read Backup Device Data"
                ' Sized to the sector count times 512, plus one extra element from VB bounds, so 2
                ' sectors gives 1025 elements.
                ReDim pDataBuffer(Convert.ToInt32(NupDownSectors.Value * 512))
                Dim numberOfBytesToRead As UInt32 = Convert.ToUInt32(NupDownSectors.Value * 512)
                ' The LBA becomes a byte offset, so LBA 10 with 2 sectors reads 1024 bytes
                ' starting at byte 5120.
                Dim offset As UInt64 = Convert.ToUInt64(NupDownLba.Value * 512)
                HexEditor.ReadVolumeData(volume, offset, pDataBuffer(0), numberOfBytesToRead)
                Dim DD4Utility As New SOLROTIA.DataType.DupliDisk5

                DD4Utility.DisplayBuffer("volume e data  buffer", pDataBuffer, Convert.ToInt32(NupDownSectors.Value * 512))

            Case "Write Backup Device Data"

            Case "Mount Backup Device"

                Dim status As Byte = 0
                ' Mount passes 1 in the fourth argument and dismount passes 2; the generic command
                ' path passes 0.
                DD5BackupDeviceControl("DupliDisk-5", volume, 0, 1, 0, 0, status)

            Case "Dis Mount Backup Device"

                Dim status As Byte = 0
                DD5BackupDeviceControl("DupliDisk-5", volume, 0, 2, 0, 0, status)

            Case "upload the device descriptor"
                Dim i As Integer
                ' Fills the first 512 bytes with &H55; the 513th element stays 0.
                For i = 0 To 511
                    pDataBuffer(i) = &H55
                Next
                ' Unlike the read path, the LBA and sector count go through unscaled, and the
                ' device type and transfer mode are passed as checked indexes.
                DD5BackupDeviceRdWRData("DupliDisk-5", volume, os_Backup_Device_Type.CheckedIndex, 5, Convert.ToUInt32(NupDownLba.Value), Convert.ToUInt16(NupDownSectors.Value), os_Backup_Xfr_Mode.CheckedIndex, pDataBuffer(0))

            Case Else
                ' For most commands the sub-command list is empty and left unselected, so the
                ' sub-command index is not a real choice.
                Dim status As Byte = 0
                ' The first 21 utility entries repeat the MIVEZO command list in the same order, so
                ' this index matches those codes.
                DD5BackupDeviceControl("DupliDisk-5", volume, 0, 0, CBUtilityCommand.SelectedIndex, CBUtilitySubCommand.SelectedIndex, status)
        End Select

    End Sub

    Private Sub CBUtilityCommand_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUtilityCommand.SelectedValueChanged
        ' Cleared on every change, so only Buzzer Control leaves sub-commands to choose from.
        CBUtilitySubCommand.Items.Clear()
        Select Case CBUtilityCommand.SelectedItem

            Case "Initilization"
            Case "Set Pointers"
            Case "Reset Pointers"
            Case "Select Channel"
            Case "Read Buffers"
            Case "Write Buffers"
            Case "Read ID Buffers"
            Case "Array Control"
            Case "Buzzer Control"
                ' OFF is index 0 and ON index 1, and that index is what the generic path sends.
                CBUtilitySubCommand.Items.Add("OFF")
                CBUtilitySubCommand.Items.Add("ON")
                CBUtilitySubCommand.SelectedIndex = 0
            Case "Qualify Channel"
            Case "Set Factory Values"
            Case "Rebuild Channel"
            Case "Flash Supports"
            Case "Reboot"
            Case "Abort Last Command"
            Case "Library Supports"
            Case "Real Time Clock"
            Case "LCD Supports"
            Case "Mount DisMount"
            Case "Diagnostic Services"
            Case "Security Supports"


            Case "Read Backup Device Data"
                ' The LBA and sector inputs on this panel feed the read path in
                ' SendDD5_EzMountsCommands.
                PanelReadWriteLba.BringToFront()
                os_Backup_Xfr_Mode.Value = "DMA"
                os_Backup_Xfr_Mode.Value = "ATA"
            Case "Write Backup Device Data"
                os_Backup_Xfr_Mode.Value = "DMA"
                os_Backup_Xfr_Mode.Value = "ATA"
                PanelReadWriteLba.BringToFront()
            Case "upload the device descriptor"


        End Select
    End Sub

    Private Sub osProtocol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osProtocol.ValueChanged
        Select Case osProtocol.Value
            Case "EzMount"
                ' Only EzMount rebuilds the lists; other protocol values leave both lists as they
                ' were.
                CBDD4Command.Items.Clear()
                CBDD4Command.Items.Add("Ioctl")
                CBDD4Command.Items.Add("Mount")
                CBDD4Command.Items.Add("UnMount")
                CBDD4Command.Items.Add("Utility Commands")
                CBDD4Command.Items.Add("Read Data")
                CBDD4Command.Items.Add("Write data")
                CBDD4Command.SelectedIndex = 0

                ' The first 21 entries repeat the DD4 list, and the five backup entries follow at
                ' indexes 21 to 25.
                CBUtilityCommand.Items.Clear()
                CBUtilityCommand.Items.Add("Initilization")
                CBUtilityCommand.Items.Add("Set Pointers")
                CBUtilityCommand.Items.Add("Reset Pointers")
                CBUtilityCommand.Items.Add("Select Channel")
                CBUtilityCommand.Items.Add("Read Buffers")
                CBUtilityCommand.Items.Add("Write Buffers")
                CBUtilityCommand.Items.Add("Read ID Buffers")
                CBUtilityCommand.Items.Add("Array Control")
                CBUtilityCommand.Items.Add("Buzzer Control")
                CBUtilityCommand.Items.Add("Qualify Channel")
                CBUtilityCommand.Items.Add("Set Factory Values")
                CBUtilityCommand.Items.Add("Rebuild Channel")
                CBUtilityCommand.Items.Add("Flash Supports")
                CBUtilityCommand.Items.Add("Reboot")
                CBUtilityCommand.Items.Add("Abort Last Command")
                CBUtilityCommand.Items.Add("Library Supports")
                CBUtilityCommand.Items.Add("Real Time Clock")
                CBUtilityCommand.Items.Add("LCD Supports")
                CBUtilityCommand.Items.Add("Mount DisMount")
                CBUtilityCommand.Items.Add("Diagnostic Services")
                CBUtilityCommand.Items.Add("Security Supports")

                CBUtilityCommand.Items.Add("Mount Backup Device")
                CBUtilityCommand.Items.Add("Dis Mount Backup Device")


                CBUtilityCommand.Items.Add("Read Backup Device Data")
                CBUtilityCommand.Items.Add("Write Backup Device Data")
                CBUtilityCommand.Items.Add("upload the device descriptor")

                ' Selecting index 0 runs the utility selection handler, so the sub-command list
                ' matches the first entry.
                CBUtilityCommand.SelectedIndex = 0
        End Select
    End Sub
End Class
