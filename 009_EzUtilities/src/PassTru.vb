' Lets the user pick a disk drive, choose a command family and a command, send it to the drive,
' and view the returned bytes as a hex dump or as decoded identify fields. Loading fills the drive
' list and selects ATA, and the drive and command-type selection events then fill the vendor boxes
' and the command list. SendCommand_Click reads a sector or issues an ATA pass-through into the
' form's shared Buffer, then hands that buffer to DisplayIDBuffer_Hex or DisplayIDBuffer_Text.
' Commands are matched everywhere by their enum name with underscores turned into spaces, so the
' list text also serves as the command key.
Imports System.Text

Public Class PassTru

    ''' <summary>
    ''' Filled once on load, in the same order as CBDrivesList items, so a combo SelectedIndex
    ''' indexes this array directly.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    ''' <summary>
    ''' Declared with upper bound 1024, so it holds 1025 bytes. Every send writes into it, and both
    ''' display routines read only its first 512 bytes. osDisplayMode_ValueChanged redraws whatever
    ''' the last command left here.
    ''' </summary>
    Dim Buffer(1024) As Byte

    Private Sub PassTru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.CBDrivesList.Items.Clear()

        ' Items are added below in array order, which keeps combo index and array index aligned
        ' for every later lookup.
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.ElteRa, False)

        Me.CBDrivesList.Items.Clear()

        For Each drive As SOLROTIA.DataType.DiskDrive In drivesList

            Me.CBDrivesList.Items.Add(drive.ModelNumber)
            ' Only the first pass changes the index, from -1 to 0. That fires
            ' CBDrivesList_SelectedIndexChanged once for the first drive. When the list is empty
            ' nothing gets selected, and SendCommand_Click then exits at its index check.
            Me.CBDrivesList.SelectedIndex = 0

        Next

        Me.TBVendorID.Text = ""
        LoadVedorsList()

        ' Selecting ATA here is meant to let OsCommandType_ValueChanged fill CBCommands with the
        ' ATA command list.
        Me.OsCommandType.Value = "ATA"

    End Sub

    Public Sub LoadVedorsList()

    End Sub

    Private Sub LoadVedorIDList(ByVal Vendor As String)

    End Sub

    Private Sub OsCommandType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OsCommandType.ValueChanged

        ' CBDrivesList_SelectedIndexChanged grays item 1 unless the drive's bus type is " USB".
        ' While it is gray, any value change snaps the selection back to item 0, so the grayed
        ' option cannot stay chosen.
        If Me.OsCommandType.Items(1).Appearance.ForeColor = Color.Gray Then

            Me.OsCommandType.CheckedIndex = 0

        End If
        Select Case Me.OsCommandType.Value

            Case "ATA"

                LoadATACommands()

            Case "SCSI"

            Case "Vendor Specific"

                LoadVendorSpecificCommands(TBVendorID.Text, TBProductID.Text)

        End Select

    End Sub

    ''' <summary>
    ''' The display text is built with the same ToString.Replace("_", " ") used by
    ''' SendCommand_Click, BuildCommandATATaskRegisters and CBCommands_SelectedValueChanged.
    ''' Changing the text format here means changing all of those comparisons too.
    ''' </summary>
    Private Sub LoadATACommands()

        ' Add ATA Standard Commands to the Commands Combo Box
        Me.CBCommands.Items.Clear()
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.ATACommands.Identify_Device.ToString.Replace("_", " "))
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.ATACommands.Set_Features.ToString.Replace("_", " "))
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode.ToString.Replace("_", " "))
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.ATACommands.Pakcet.ToString.Replace("_", " "))
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.ATACommands.Read_Sectors_Ext.ToString.Replace("_", " "))

        ' Selecting index 0 gives CBCommands.Text a value right away, so Send works without an
        ' explicit pick.
        Me.CBCommands.SelectedIndex = 0

    End Sub

    Private Sub LoadSCSICommands()

        ' Appends to whatever CBCommands already holds, then selects the first entry.
        Me.CBCommands.Items.Add(SOLROTIA.DataType.Enums.MIVEZO_Commands.Send_Device_Type_Command.ToString.Replace("_", " "))
        Me.CBCommands.SelectedIndex = 0

    End Sub

    Private Sub LoadVendorSpecificCommands(ByVal Vendor As String, ByVal ID As String)

    End Sub

    Private Sub SendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendCommand.Click

        ' With no drive selected there is no path to send to, so the click does nothing.
        If CBDrivesList.SelectedIndex < 0 Then Exit Sub
        Dim DrivePath As String = Me.drivesList(CBDrivesList.SelectedIndex).SymbolicName

        Dim CommandPacket As New SOLROTIA.DataType.DataTypes.PassTruPacket
        Dim TaskRegisters As New SOLROTIA.DataType.DataTypes.TaskRegisters
        ReDim CommandPacket.Cdb(12)

        ' Resets the display mode to its first option before the new result arrives.
        Me.osDisplayMode.CheckedIndex = 0

        Select Case Me.OsCommandType.Value

            Case "ATA"

                Select Case Me.CBCommands.Text

                    Case SOLROTIA.DataType.Enums.ATACommands.Read_Sectors_Ext.ToString.Replace("_", " ")

                        ' The LBA is turned into a byte offset, for example LBA 2 gives 2 * 512 =
                        ' 1024. Exactly one 512-byte sector is read into Buffer starting at index
                        ' 0. Only status 0 leads to a display, and any other status leaves the old
                        ' view as it was.
                        Dim Staus As Integer = HexEditor.ReadDiskData(DrivePath, Me.NPassTruLba.Value * 512, Buffer(0), 512)
                        If Staus = 0 Then
                            DisplayIDBuffer_Hex(512, Buffer)
                        End If


                    Case Else


                        ' Every ATA command other than Read Sectors Ext goes through the
                        ' task-register pass-through path.
                        CommandPacket.CommantType = SOLROTIA.DataType.Enums.PassThruTypes.ATA

                        ' Fills the head register and, for the commands it recognises, the command
                        ' register, based on the current CBCommands text.
                        BuildCommandATATaskRegisters(TaskRegisters)

                        ' Buffer(0) is passed by reference so the call can fill the form's shared
                        ' buffer. The result is shown only when the status is 0, in whichever mode
                        ' osDisplayMode currently has.
                        Dim Status As Integer = SATA_ATA_PassThru(DrivePath, TaskRegisters, Buffer(0))
                        If Status = 0 Then
                        Select Case Me.osDisplayMode.Value

                            Case "Text"
                                DisplayIDBuffer_Text(Buffer)
                            Case "Hex"

                                DisplayIDBuffer_Hex(512, Buffer)

                        End Select
                        End If

                End Select



            Case "SCSI"

                ' Sends the whole shared buffer. Because of the declared bound 1024, the length
                ' passed is 1025.
                SOLROTIA.DataType.DupliDisk5.SendElteRaCommandBuffer(DrivePath, Buffer(0), CUInt(Buffer.Length))


            Case "Vendor Specific"

                CommandPacket.CommantType = SOLROTIA.DataType.Enums.PassThruTypes.VendorSpecific

        End Select


    End Sub

    ''' <summary>
    ''' Public entry point that needs no form state: it takes the drive and a raw command code from
    ''' the caller. Only the command register is set. buffer must hold at least one element, since
    ''' buffer(0) is passed by reference and an empty array would throw IndexOutOfRangeException.
    ''' The pass-through status is returned unchanged.
    ''' </summary>
    Public Function SendPassTruCommand(ByVal drive As SOLROTIA.DataType.DiskDrive, ByVal command As Integer, ByRef buffer() As Byte) As Integer

        Dim DrivePath As String = drive.SymbolicName

        Dim CommandPacket As New SOLROTIA.DataType.DataTypes.PassTruPacket
        Dim TaskRegisters As New SOLROTIA.DataType.DataTypes.TaskRegisters
        ReDim CommandPacket.Cdb(12)
        CommandPacket.CommantType = SOLROTIA.DataType.Enums.PassThruTypes.ATA

        TaskRegisters.CommnandReg = command
        Return GlobalModule.SATA_ATA_PassThru(DrivePath, TaskRegisters, buffer(0))

    End Function

    ''' <summary>
    ''' Prints a header of column offsets, then one row per 16 bytes. Each row is labelled with its
    ''' row number from GetColumn, followed by 16 bytes in two-digit hex. For Length 512 that gives
    ''' 32 rows labelled 00 to 1F.
    ''' </summary>
    Private Sub DisplayIDBuffer_Hex(ByVal Length As Integer, ByRef Buffer() As Byte)

        PanelViewHexBuffer.BringToFront()
        Me.TBPassThruResult.Text = ""
        Dim All = ""
        Dim SubString = ""
        All = "     00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F" + vbCrLf

        ' x is a Double used both in the index arithmetic and as GetColumn's Integer argument. A
        ' Length that is not a multiple of 16 drops the final partial row.
        For x As Double = 0 To (Length / 16) - 1

            All = All + GetColumn(x) + " "


            For y As Integer = 0 To 15

                ' Hex gives no leading zero, so single-digit values are padded. For example 10
                ' becomes "A" and then "0A", which keeps the columns aligned under the header.
                Dim i As Integer = Len(Hex(Buffer(x * 16 + y)))
                If i < 2 Then
                    SubString = "0" & Hex(Buffer(x * 16 + y))
                Else
                    SubString = Hex(Buffer(x * 16 + y))
                End If
                All = All + SubString + " "

            Next
            All = All + vbCrLf
        Next

        Me.TBPassThruResult.Text = All

    End Sub

    ''' <summary>
    ''' Decodes the 512 bytes as an ATA identify-device block. Byte offset = word number * 2, and
    ''' each 16-bit word is low byte plus high byte * 256 (little-endian). For example, bytes 40h
    ''' and 0Ch at offset 0 give 0C40h = 3136. Each field becomes one "label, tabs, decimal (hex)"
    ''' line in LBInformation.
    ''' </summary>
    Private Sub DisplayIDBuffer_Text(ByRef Buffer() As Byte)

        LBInformation.Items.Clear()

        Dim TotalSectors64 As UInt64

        Dim TotalSectors32 As UInt32
        Dim Word As Integer
        Dim Index As Integer

        Dim SerialNumber As String
        Dim ModelNumber As String
        Dim RomVersion As String

        ' Index is still its default 0 here, and Word is recomputed from offset 0 just below.
        Word = Buffer(Index) + Buffer(Index + 1) * 256
        ' Word (0) 
        'Default
        'bit 15 is 0 
        'bit 11 is set to 1 if removeable cartridge drive
        'bit 07 is set to 1 if removeable media drive
        'bit 06 is set to 1 if fixed drive
        Index = 0
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("General Data {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        'Word (1)
        'no. of unformatted cylinders
        Index = Index + 2
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Cylinders Per Disk {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (3)
        'no. of unformatted heads
        Index = 6
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Heads Per Disk {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (4)
        'no. of unformatted bytes/track
        Index = 8

        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Byte Per Track {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (5)
        'no. of unformatted bytes/sector
        Index = 10
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Byte Per Sector {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (6)
        'no. of unformatted sectors/track
        Index = 12
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Sectors Per Track {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Words (10-19)
        'serial no. 20 ASCII
        Index = 20
        SerialNumber = ""
        ' Identify strings pack two characters per word with the first character in the high byte,
        ' so Index+1 is read before Index. A zero byte ends the string early. Ten words give up to
        ' 20 characters. Word is reused as the loop counter and is reassigned before it is
        ' displayed again.
        For Word = 0 To 9
            If (0 = Buffer(Index + 1)) Then Exit For
            SerialNumber = SerialNumber + Convert.ToChar(Buffer(Index + 1))
            If (0 = Buffer(Index)) Then Exit For
            SerialNumber = SerialNumber + Convert.ToChar(Buffer(Index))
            Index = Index + 2
        Next
        LBInformation.Items.Add(String.Format("Serial Number {0}{0}{1}", vbTab, SerialNumber))

        Index = 40

        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Buffer Type {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 42
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Buffer Size {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))


        Index = 44
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Number Of Ecc {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Words (27-46)
        'model no. 40 ASCII
        Index = 54
        ModelNumber = ""

        For Word = 0 To 19
            If (0 = Buffer(Index + 1)) Then Exit For
            ModelNumber = ModelNumber + Convert.ToChar(Buffer(Index + 1))
            If (0 = Buffer(Index)) Then Exit For
            ModelNumber = ModelNumber + Convert.ToChar(Buffer(Index))
            Index = Index + 2
        Next
        LBInformation.Items.Add(String.Format("Model Number {0}{0}{1}", vbTab, ModelNumber))

        ' Words (23-26)
        'firmware revision ASCII
        Index = 46
        RomVersion = ""
        For Word = 0 To 3
            If (0 = Buffer(Index + 1)) Then Exit For
            RomVersion = RomVersion + Convert.ToChar(Buffer(Index + 1))
            If (0 = Buffer(Index)) Then Exit For
            RomVersion = RomVersion + Convert.ToChar(Buffer(Index))
            Index = Index + 2
        Next
        LBInformation.Items.Add(String.Format("Revistion {0}{0}{1}", vbTab, RomVersion))

        ' Word (47)
        'bits (0-7)	sectors per interrupt.maximum value = 16
        'bit (15)   to 1
        Index = 94
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Multile Command {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 98
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Dma Compatbility {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 100
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Capabilities {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (51)
        'bit (15-8) PIO data transfer cycle timing mode	
        'bit (7-0)  PIO data transfer cycle timing mode               

        Index = 102
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("PIO Timing Mode {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (52)
        'bit (15-8) PIO data transfer cycle timing mode	
        'bit (7-0) DMA data transfer cycle timing mode

        Index = 104
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("DMA Timing Mode {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (53)
        'bit 2		    1 (Word 88 is valid)
        Index = 106
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current Valid {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (54)
        'Number of current cylinders

        Index = 108
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current Cylinder {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (55)
        'Number of current heads
        Index = 110
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current Heads {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (56)
        'Number of current sectors/track
        Index = 112
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current SecTrack {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (57)
        'current capacity in sectors	
        Index = 114
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current Sectors {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (59)
        'bits (0-7)	 multiple sector setting
        'bit 8	   1 (multiple sector setting is valid)
        Index = 118
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Current Multiple value {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Words (60-61)
        'total number of user addressable sectors


        Index = 120
        TotalSectors32 = ConvertToLong(Buffer(Index), Buffer(Index + 1), Buffer(Index + 2), Buffer(Index + 3))
        LBInformation.Items.Add(String.Format("Total Sectors {0}{0}{1} (0x{2})", vbTab, TotalSectors32, Hex(TotalSectors32)))

        'Word (62)
        'bits (7-0) single word DMA transfer protocol(s)  we only wanted bits 0-2

        Index = 124
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Single Word Dma {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        'Word (63)
        'bits (7-0) multiword DMA transfer protocol(s)	so lets get that too
        'bit (8)	1 if multiword DMA mode 0 is selected.
        'bit (9)	1 if multiword DMA mode 1 is selected. 	 etc

        Index = 126
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Multi Word Dma {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (64)
        'bits (7-0) advanced PIO transfer protocol(s)	 we only wanted bits 0-1

        Index = 128
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Advanced PIO {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (65)
        'minimum multiword DMA transfer cycle time per word

        Index = 130
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Min Multi Word {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (66)
        'manufacturer's recommended multiword DMA transfer cycle  time
        Index = 132
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Rec Multi Word {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (67)
        'minimum PIO transfer cycle time without flow control

        Index = 134
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Min PIO With IO {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (68)
        'minimum PIO transfer cycle time with IORDY flow control
        Index = 136
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Min PIO Without IO {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (75)
        Index = 150
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Queue Depth {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (76)
        'bit 1	SATA Gen1 signaling speed(1.5Gb/ s)
        'bit 2	SATA Gen2 signaling speed(3.OGb/ s)

        Index = 152
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Sata Feature Support {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 160
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("ATA Mode {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (81)
        'bit 1   Minor Version 3
        Index = 162
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Minor Version {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (82)
        'bit 9	   1, if supports write cache 	
        'bit 14 = 1.

        Index = 164
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set SupportA {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Word (83)
        'bits 1:0 = Reserved = 01b  	
        'bit 3 = Reserved = 1 	
        'bit 8 = Reserved = 1 	
        'bit 10 = Reserved = 1 	
        'bit 13 = Reserved = 1 	

        Index = 166
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set SupportB {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        'Word (84)
        'bits 1:0 = Reserved = 01b  	
        'bit 3 = Reserved = 1 	
        'bit 8 = Reserved = 1 	
        'bit 10 = Reserved = 1 	
        'bit 13 = Reserved = 1 	
        Index = 168
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set Exten {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        '  Word (85)
        'bit 1   Minor Version 3	
        'bit 9	   1, if supports write cache 	

        Index = 170
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set EnableA {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 172
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set EnableB{0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 174
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Command Set EnableC{0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))


        ' Word (88)
        'bit 15		    Reserved 	
        'bit 8		UDMA mode 0 is selected 	
        'bit 12		UDMA mode 4 is selected	
        'bit 10		UDMA mode 2 is selected 	

        Index = 176
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Ultra Dma Modes {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 178
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("MaxTimeForSecurityEarse {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 180
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("MaxTimeForEnhanced {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 182
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("CurrentAdvancedPowerMang {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 184
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Master Password {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 186
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Hardwre Reset Result {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 186
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Hardwre Reset Result {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        ' Offset 200 is word 100. Eight bytes from words 100 to 103 form a 64-bit sector count.
        ' Multiplying by 512 gives bytes for FormatCapacityAsString, while the raw count and its
        ' hex are shown beside it.
        Index = 200 '// 100d
        TotalSectors64 = SOLROTIA.DataType.GlobalModeul.ConvertToULongLong(Buffer(Index), Buffer(Index + 1), Buffer(Index + 2), Buffer(Index + 3), Buffer(Index + 4), Buffer(Index + 5), Buffer(Index + 6), Buffer(Index + 7))
        LBInformation.Items.Add(String.Format("Total Sectors {0}{0}{1} {2} (0x{3})", vbTab, FormatCapacityAsString(TotalSectors64 * 512), TotalSectors64, Hex(TotalSectors64)))

        Index = 188
        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("VendorRecomendedAcoustic {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 256

        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("Security Status {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

        Index = 254

        Word = Buffer(Index)
        Word = Word + Buffer(Index + 1) * 256
        LBInformation.Items.Add(String.Format("RemovableMediaFeatureSetSupport {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))


        ' Word 255 is shown as two separate bytes: the low byte at offset 510 and the high byte at
        ' 511.
        Index = 510
        Word = Buffer(Index)
        LBInformation.Items.Add(String.Format("Signature {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))
        Index = 511
        Word = Buffer(Index)
        LBInformation.Items.Add(String.Format("CheckSum {0}{0}{1} (0x{2})", vbTab, Word, Hex(Word)))

    End Sub


    ''' <summary>
    ''' Returns the row label as at least two hex digits, for example 10 gives "0A". Values of 256
    ''' or more produce three digits.
    ''' </summary>
    Private Function GetColumn(ByVal Column As Integer) As String

        Dim i As Integer = Len(Hex(Column))
        If i < 2 Then
            Return "0" & Hex(Column)
        Else
            Return Hex(Column)
        End If

    End Function

    ''' <summary>
    ''' Uses decimal units, 1 KB = 1000 bytes. Values under 100 KB are shown in KB, under 100 MB in
    ''' MB, and everything else in GB. The quotient is stored in a UInt64 and so is rounded to a
    ''' whole number before formatting. For example, 500107862016 bytes gives 500.1..., stored as
    ''' 500 and printed "500.0 GB". Zero returns an empty string.
    ''' </summary>
    Public Function FormatCapacityAsString(ByVal capacity As UInt64) As String

        Dim result As String
        Dim kb As Integer = 1000
        Dim mb As Integer = 1000 * kb
        ' 1000 * 1000 * 1000 = 1e9 still fits in Integer, and so does 100 * mb = 1e8.
        Dim gb As Integer = 1000 * mb

        If capacity <= 0 Then
            Return ""
        End If

        If (capacity = -1) Then
            Return ""
        End If

        Try
            Dim total As UInt64
            If capacity < (100 * kb) Then
                total = capacity / kb
                result = Format(total, "#0.0") & " KB"
            ElseIf capacity < (100 * mb) Then
                total = capacity / mb
                result = Format(total, "#0.0") & " MB"
            Else
                total = capacity / gb
                result = Format(total, "#0.0") & " GB"
            End If
        Catch ex As Exception
            result = String.Empty
        End Try

        Return result


    End Function

    ''' <summary>
    ''' Chooses a vendor command block by comparing VendorId's text with exact uppercase IDs. Only
    ''' "04FC" currently leads to a call.
    ''' </summary>
    Private Sub FillCommandStraucture(ByRef TaskRegisters As SOLROTIA.DataType.DataTypes.TaskRegisters, ByRef CommandPacket As SOLROTIA.DataType.DataTypes.PassTruPacket)

        Select Case CommandPacket.VendorId.ToString

            Case "04FC"

                LoadSunPlusCommandBlock(CommandPacket)

            Case "067B"

        End Select

    End Sub

    ''' <summary>
    ''' The head register is always set to &amp;HE0. The command register is set only for Identify
    ''' Device and Enter Sleep Mode. For the other entries it keeps whatever value the new
    ''' TaskRegisters was created with.
    ''' </summary>
    Private Sub BuildCommandATATaskRegisters(ByRef TaskRegisters As SOLROTIA.DataType.DataTypes.TaskRegisters)

        TaskRegisters.HeadRegister = &HE0

        Select Case Me.CBCommands.Text

            Case SOLROTIA.DataType.Enums.ATACommands.Identify_Device.ToString.Replace("_", " ")
                TaskRegisters.CommnandReg = SOLROTIA.DataType.Enums.ATACommands.Identify_Device

            Case SOLROTIA.DataType.Enums.ATACommands.Set_Features.ToString.Replace("_", " ")

            Case SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode.ToString.Replace("_", " ")
                TaskRegisters.CommnandReg = SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode


            Case SOLROTIA.DataType.Enums.ATACommands.Pakcet.ToString.Replace("_", " ")

            Case SOLROTIA.DataType.Enums.ATACommands.Read_Sectors_Ext.ToString.Replace("_", " ")

        End Select




    End Sub

    ''' <summary>
    ''' Returns &amp;HEC for the Enter Sleep Mode text. Any other text reaches End Function and
    ''' yields the Byte default of 0.
    ''' </summary>
    Private Function GetATACommandCode(ByVal Command As String) As Byte

        Select Case Command

            Case SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode.ToString.Replace("_", " ")
                Return &HEC

            Case Else
                'Not Supported
        End Select

    End Function

    Private Function GetVendorSpecificCommandCode(ByVal Command As String) As Byte

    End Function

    ''' <summary>
    ''' Every selection change disables PanelSecurity first. Read Sectors Ext also brings the LBA
    ''' read/write panel to the front so its LBA input is visible.
    ''' </summary>
    Private Sub CBCommands_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCommands.SelectedValueChanged

        PanelSecurity.Enabled = False
        Select Case Me.CBCommands.Text

            Case SOLROTIA.DataType.Enums.ATACommands.Read_Sectors_Ext.ToString.Replace("_", " ")
                PanelReadWrite.BringToFront()

        End Select

    End Sub

    ''' <summary>
    ''' Clears the vendor fields and disables them first, so a non-USB drive never shows values left
    ''' over from the previous drive.
    ''' </summary>
    Private Sub CBDrivesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDrivesList.SelectedIndexChanged

        Me.GBVendors.Enabled = False
        Me.TBVendorID.Text = ""
        Me.TBProductID.Text = ""
        Me.TBVendorName.Text = ""

        ' Graying item 1 is what OsCommandType_ValueChanged checks to block that option. It is
        ' un-grayed below only for USB drives.
        OsCommandType.Items(1).Appearance.ForeColor = Color.Gray

        ' Maximum is set before Value because NumericUpDown throws ArgumentOutOfRangeException for
        ' a Value outside its range. For example, Capacity 500107862016 gives 976773168 sectors,
        ' so Maximum is 976773173 and Value is 976773152. A drive under 16 sectors starts at
        ' the Minimum instead.
        Me.NPassTruLba.Maximum = (drivesList(CBDrivesList.SelectedIndex).Capacity / 512) + 5
        Me.NPassTruLba.Value = Math.Max(Me.NPassTruLba.Minimum, (drivesList(CBDrivesList.SelectedIndex).Capacity / 512) - 16)
        ' Bus types are compared as exact strings, including their surrounding spaces, such as "
        ' USB" and " ATA ". A value without those spaces matches no case.
        Select Case drivesList(CBDrivesList.SelectedIndex).BusType

            Case " USB"

                Me.GBVendors.Enabled = True
                OsCommandType.Items(1).Appearance.ForeColor = Color.Empty
                Me.TBVendorID.Text = drivesList(CBDrivesList.SelectedIndex).Vid
                Me.TBProductID.Text = drivesList(CBDrivesList.SelectedIndex).Pid
                ' Vid and Pid come straight from the drive entry, and the name is looked up from
                ' Vid alone.
                Me.TBVendorName.Text = GetVendorName(drivesList(CBDrivesList.SelectedIndex).Vid)

            Case "Firewire"

            Case " ATA "

        End Select

    End Sub

    ''' <summary>
    ''' Maps only the Enter Sleep Mode text to FirmWare_Update. For any other text, Return Nothing
    ''' gives the enum's zero value.
    ''' </summary>
    Private Function GetSunPlusProtocol(ByVal Command As String) As SOLROTIA.DataType.Enums.SunPlusProtocols


        Select Case Command

            Case SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode.ToString.Replace("_", " ")
                Return SOLROTIA.DataType.Enums.SunPlusProtocols.FirmWare_Update
            Case Else

                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Returns 512 for the Enter Sleep Mode text and 0 for everything else.
    ''' </summary>
    Private Function GetPassThruDataSize(ByVal Command As String) As Short

        Select Case Command

            Case SOLROTIA.DataType.Enums.ATACommands.Enter_Sleep_Mode.ToString.Replace("_", " ")
                Return CShort(512)
            Case Else

                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Looks at Cdb(11) and, for &amp;HEC, fills Cdb(4) to Cdb(10). The array therefore needs at
    ''' least 12 elements; the ReDim Cdb(12) used elsewhere gives 13. Cdb(10) receives &amp;HE0, the
    ''' same value BuildCommandATATaskRegisters puts in the head register.
    ''' </summary>
    Private Sub GetPassThruCommandRegistersValues(ByRef CommandPacket As SOLROTIA.DataType.DataTypes.PassTruPacket)

        Dim bt As Byte = CommandPacket.Cdb(11)

        Select Case bt

            Case &HEC

                CommandPacket.Cdb(4) = 1
                CommandPacket.Cdb(5) = 0
                CommandPacket.Cdb(6) = 0
                CommandPacket.Cdb(7) = 0
                CommandPacket.Cdb(8) = 0
                CommandPacket.Cdb(9) = 0
                CommandPacket.Cdb(10) = &HE0

        End Select

    End Sub

    Private Function GetVendorName(ByVal VendorID As String) As String

        ' Lowercasing lets "04FC" and "04fc" both match. FillCommandStraucture compares
        ' case-sensitively against "04FC". A USB drive whose vendor ID was not found (no WMI on
        ' Mono) has none: UnKnown.
        Select Case LCase(VendorID)

            Case "04fc"
                Return "SunPlus"
            Case Else
                Return "UnKnown"
        End Select

    End Function


    ''' <summary>
    ''' Nothing is sent again here. The current Buffer is redrawn in the chosen mode, so switching
    ''' modes shows the last command's result in the other format.
    ''' </summary>
    Private Sub osDisplayMode_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osDisplayMode.ValueChanged

        Select Case Me.osDisplayMode.Value

            Case "Text"

                DisplayIDBuffer_Text(Buffer)
                Me.PanelViewIDBuffer.BringToFront()

            Case "Hex"

                DisplayIDBuffer_Hex(512, Buffer)
                PanelViewHexBuffer.BringToFront()

        End Select


    End Sub
End Class
