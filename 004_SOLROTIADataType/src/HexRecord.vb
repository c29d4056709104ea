' Programs the unit's SPI flash from Intel HEX files named in an upgrade list.
' CheckFlashFilesAndStartFlashing reads the list and calls ProcessFlashFiledd5 for each file.
' ProcessFlashFiledd5 first checks every record with CheckRecoredIntegrity, which also counts
' segments into MyHexRecord. A second pass then fills a 64 KB image per extended-address segment
' and, when the next segment starts or the end record arrives, erases that sector and writes it as
' 128 blocks of 512 bytes. MyHexRecord carries the current flash address, area type, segment
' counters and sector size between these calls, and ComplyDD5Command reads it to address erase and
' write requests.
Imports System.Windows.Forms
Imports EzMsgBox

Partial Public Class DupliDisk5
    ''' <summary>
    ''' Per-instance state. ComplyDD5Command, EraseCurrentSector and ProgramRecord all read this
    ''' instance's copy, so one flashing run must stay on one DupliDisk5.
    ''' </summary>
    Public MyHexRecord As HexRecord


#Region "Flash info"
    ''' <summary>
    ''' 0 to 6 follow the order GetFlashAreaType returns, and 255 marks an unrecognised name.
    ''' ComplyDD5Command and FlashFunctions send the value in command byte 20.
    ''' </summary>
    Public Enum FlashAreaType
        Base_Flash_Area_Uboot = 0
        Base_Flash_Area_Env
        Base_Flash_Area_Configuration
        Base_Flash_Area_uImage
        Base_Flash_Area_rootsfs
        Upgarde_Flash_Area_uImage
        Upgrade_Flash_Area_rootsfs
        Flash_area_unknow = 255
    End Enum
#End Region
#Region "Intelhex File"

#Region "Hex Record Type"
    ''' <summary>
    ''' Size, offset, Type and Checksum describe the record being parsed. LiniarAddress is the
    ''' current flash address, Segment counts segments started in the writing pass, TotalSegments
    ''' counts them in the checking pass, and SectoretSize is set to 0x10000.
    ''' </summary>
    Structure HexRecord
        Dim Colon As Char ' :
        Dim Size As Integer
        Dim offset As Integer
        Dim Type As String
        Dim RecordData() As Byte
        Dim BufferOffset As Integer
        Dim LiniarAddress As UInteger
        Dim Checksum As Integer
        Dim Segment As Integer
        Dim TotalSegments As Integer
        Dim TotalSectors As Integer
        Dim FlashAreaType As FlashAreaType
        Dim SectoretSize As Integer
        Dim NumberOfSectors As Integer
        Dim Data() As Byte
    End Structure

#End Region

    ''' <summary>
    ''' The first keyword found wins, checked in the order shown, so a name such as
    ''' "rootfs_upgrade.hex" gives 0xC00000. A name with no keyword reaches End Function and returns
    ''' 0, the same as uboot_base.
    ''' </summary>
    Public Function GetFlashLiniarAddress(ByVal flashname As String) As Integer
        If flashname.ToLower.Contains("uboot_base") = True Then
            Return 0
        ElseIf flashname.ToLower.Contains("env_base") = True Then
            Return &H80000
        ElseIf flashname.ToLower.Contains("config_base") = True Then
            Return &HE0000
        ElseIf flashname.ToLower.Contains("uimage_base") = True Then
            Return &H100000
        ElseIf flashname.ToLower.Contains("rootfs_base") = True Then
            Return &H400000
        ElseIf flashname.ToLower.Contains("uimage_upgrade") = True Then
            Return &H800000
        ElseIf flashname.ToLower.Contains("rootfs_upgrade") = True Then
            Return &HC00000
        End If
    End Function
    ''' <summary>
    ''' Sector counts per area. A name with no keyword returns 0.
    ''' </summary>
    Public Function GetFlashNumberOfSectors(ByVal flashname As String) As Integer
        If flashname.ToLower.Contains("uboot_base") = True Then
            Return &H1
        ElseIf flashname.ToLower.Contains("env_base") = True Then
            Return &H1
        ElseIf flashname.ToLower.Contains("config_base") = True Then
            Return &H1
        ElseIf flashname.ToLower.Contains("uimage_base") = True Then
            Return &H3
        ElseIf flashname.ToLower.Contains("rootfs_base") = True Then
            Return &H10
        ElseIf flashname.ToLower.Contains("uimage_upgrade") = True Then
            Return &H3
        ElseIf flashname.ToLower.Contains("rootfs_upgrade") = True Then
            Return &H4
        End If
    End Function
    ''' <summary>
    ''' Declared As String, so the numbers come back as text such as "3". ProcessFlashFiledd5
    ''' converts the text back to the enum's number with CType.
    ''' </summary>
    Public Function GetFlashAreaType(ByVal flashname As String) As String
        If flashname.ToLower.Contains("uboot_base") = True Then
            Return 0
        ElseIf flashname.ToLower.Contains("env_base") = True Then
            Return 1
        ElseIf flashname.ToLower.Contains("config_base") = True Then
            Return 2
        ElseIf flashname.ToLower.Contains("uimage_base") = True Then
            Return 3
        ElseIf flashname.ToLower.Contains("rootfs_base") = True Then
            Return 4
        ElseIf flashname.ToLower.Contains("uimage_upgrade") = True Then
            Return 5
        ElseIf flashname.ToLower.Contains("rootfs_upgrade") = True Then
            Return 6
        Else
            Return &HFF
        End If
    End Function

    ''' <summary>
    ''' Reads an upgrade list file. The first line must be one of the two header texts; ":Start" is
    ''' skipped and ":End" stops reading. Each ":File:" line names a HEX file in the same folder as
    ''' the list. Returns 7 on cancel, InavlidChecksum for a missing or unrecognised list, otherwise
    ''' the status of the last file processed. The first
    ''' nonzero status stops the list.
    ''' </summary>
    Public Function CheckFlashFilesAndStartFlashing(ByVal Device As Integer, ByVal flashname As String, ByVal btncancel As Infragistics.Win.Misc.UltraButton) As Integer
        Dim Brakeloop As Boolean
        Dim Status As Integer = 0
        Dim FlashStream As System.IO.StreamReader
        Dim CurrentLine As String
        Dim Bin As String
        Brakeloop = False

        If (System.IO.File.Exists(flashname) = True) Then

            ' The upgrade flag is cleared before any file is written, and SetUpgardePointer sets
            ' it again after the loop once every file has been written.
            ClearUpgradePointer(Device)
            FlashStream = System.IO.File.OpenText(flashname)
            CurrentLine = FlashStream.ReadLine

            If CurrentLine = "DupliDisk-5 Upgrade File" OrElse CurrentLine = "DupliDisk-5 Base File" Then
                While ((FlashStream.Peek <> -1))
                    CurrentLine = FlashStream.ReadLine

                    If CurrentLine = ":Start" Then
                    ElseIf CurrentLine = ":End" Then
                        Exit While
                    ElseIf CurrentLine.Contains(":File:") Then
                        Bin = String.Format("{0}\{1}", System.IO.Path.GetDirectoryName(flashname), CurrentLine.Replace(":File:", ""))
                        ' The cancel button signals through its Tag text. A cancel here returns
                        ' before SetUpgardePointer, so the upgrade flag cleared at the start stays
                        ' cleared.
                        If btncancel.Tag = "Cancel Upgrade" Then
                            FlashStream.Close()
                            Return 7
                        End If
                        ' On one fixed machine name, or when debug.txt exists in the application
                        ' folder, the full path is shown; otherwise only the file name is.
                        If System.Environment.MachineName.ToLower = "devstation-pc" Then
                            mySysInfo.Devices(Device).FlashUpgardeTextBox.Text = String.Format("Processing File.....................{0}{1}", vbCrLf, Bin)
                        ElseIf System.IO.File.Exists(String.Format("{0}{1}", GlobalModeul.AppPath, "debug.txt")) = True Then
                            mySysInfo.Devices(Device).FlashUpgardeTextBox.Text = String.Format("Processing File.....................{0}{1}", vbCrLf, Bin)
                        Else
                            mySysInfo.Devices(Device).FlashUpgardeTextBox.Text = String.Format("Processing File.....................{0}", System.IO.Path.GetFileName(Bin))
                        End If
                        Status = ProcessFlashFiledd5(Device, Bin, btncancel)
                        If Status <> 0 Then
                            Exit While
                        End If
                    End If
                End While
                FlashStream.Close()
                ' Runs after the loop only when no file failed: on ":End" or at end of file.
                If Status = 0 Then
                    SetUpgardePointer(Device)
                End If
                Return Status

            Else
                FlashStream.Close()
            End If
        End If
        Return SendDD5CommandStatus.InavlidChecksum

    End Function

    ''' <summary>
    ''' The flag command goes to device index 0, since ComplyDD5Command leaves byte 4 at 0, while
    ''' the env address is read from Devices(Device).FlashMemBuffer. On success, execution reaches
    ''' End Function and returns 0.
    ''' </summary>
    Private Function ClearUpgradePointer(ByVal Device As Integer) As Integer
        Dim Status As Integer
        Status = ComplyDD5Command(MIVEZO_Commands.DD5_Set_Clear_Flags, DD5_SetClearPointers_Sub.ClearUpgradeFlag, GlobalBuffer(0))
        If Status <> 0 Then
            Return Status
        End If

        Dim dup As New DupliDisk5
        Dim Offset As Integer
        Dim pointer As UInteger
        Offset = GetDupliDiskFlashInfoMemberOffset(FlashMemMemberInfo.BaseAddress_Env)
        ' Four bytes of the flash-info buffer at the BaseAddress_Env offset, lowest address first,
        ' give the env area's flash address.
        pointer = ConvertToLong(mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 1), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 2), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 3))

        dup.ClearUpgardeFlashFromEnv(pointer)


    End Function

    ''' <summary>
    ''' The env is rewritten with bootfromupgrade=yes even when setting the flag failed; the flag
    ''' command's status is what is returned.
    ''' </summary>
    Private Function SetUpgardePointer(ByVal Device As Integer) As Integer
        Dim Dup As New DupliDisk5
        Dim pointer As UInteger
        Dim Status As Integer
        Dim Offset As Integer
        Offset = GetDupliDiskFlashInfoMemberOffset(FlashMemMemberInfo.BaseAddress_Env)
        pointer = ConvertToLong(mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 1), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 2), mySysInfo.Devices(Device).DupliInfo.FlashMemBuffer(Offset + 3))
        Status = ComplyDD5Command(MIVEZO_Commands.DD5_Set_Clear_Flags, DD5_SetClearPointers_Sub.SetUpgradeFlag, GlobalBuffer(0))

        SetUpgardeFlashFromEnv(pointer)

        Return Status
    End Function

    ''' <summary>
    ''' Erases the 64 KB sector at MyHexRecord.LiniarAddress in MyHexRecord.FlashAreaType. It then
    ''' polls the erase status every 100 ms, at most 30 times (about 3 s). Returns the command
    ''' status if the erase request itself fails, and Err_FalshSegmetIsnotErased if the erase does
    ''' not finish in that time.
    ''' </summary>
    Public Function EraseCurrentSector(ByVal Device As Integer)
        Dim Status As Integer
        mySysInfo.Devices(Device).FlashUpgardeLable.Text = String.Format("Erasing Flash Segment.....0x{0}", Hex(MyHexRecord.LiniarAddress))
        Application.DoEvents()
        Status = ComplyDD5Command(MIVEZO_Commands.MIVEZO_FlashSupports, DupliDisk5.DD5_FlashSupports_Sub.EraseData, GlobalBuffer(0))
        If Status <> 0 Then
            Return Status
        End If
        Dim count As Integer = 30
        Dim eraseStatus As Integer

        While True

            ' If the status query itself fails, eraseStatus receives the send error code instead,
            ' which is never 153. Polling therefore goes on and counts toward the 30 tries.
            Call GetDD5SflahEreaseStatus(eraseStatus, Device)
            If eraseStatus = 153 Then
                Exit While
            Else
                Threading.Thread.Sleep(100)
                Application.DoEvents()
                count = count - 1
                If count = 0 Then
                    MsgBox("erase time out...")
                    Return DD4ErrorCodes.Err_FalshSegmetIsnotErased
                End If
            End If
        End While
        Return 0
    End Function

    ''' <summary>
    ''' Returns 0 after the end record has been programmed, the first nonzero erase or write status,
    ''' InavlidChecksum for a bad record, or 7 on cancel. Name keywords set the starting area,
    ''' address and sector count, and the file's own extended-address records then take over the
    ''' address.
    ''' </summary>
    Public Function ProcessFlashFiledd5(ByVal Device As Integer, ByVal flashname As String, ByVal btncancel As Infragistics.Win.Misc.UltraButton) As Integer
        Dim rt_record() As Byte
        Dim i As Long
        Dim buffer(160) As Byte
        Dim rt_status As Integer

        Dim FlashFilestream As System.IO.StreamReader
        Dim Currentline As String
        Dim forward As Boolean
        Dim ProcessLoop As Boolean
        Dim SectorCounters As Integer
        Dim bufsize As Integer
        Dim value As Integer
        Dim LastSegmentSize As Integer
        Dim HigherBuffer(0 To 16) As Byte
        Dim hexCheckSum As Integer
        Dim Status As Integer

        Dim totalrecord As Long
        Dim CurrCountRecord As Long

        Dim spiBuffer(65536) As Byte

        Dim result As Boolean = True

        Dim currentflash As FlashAreaType
        ProcessLoop = True
        MyHexRecord.TotalSegments = 0
        ' GetFlashAreaType returns text; CType turns "4" back into Base_Flash_Area_rootsfs.
        MyHexRecord.FlashAreaType = CType(GetFlashAreaType(flashname), DupliDisk5.FlashAreaType)
        MyHexRecord.LiniarAddress = GetFlashLiniarAddress(flashname)
        MyHexRecord.NumberOfSectors = GetFlashNumberOfSectors(flashname)
        MyHexRecord.SectoretSize = &H10000
        FlashFilestream = System.IO.File.OpenText(flashname)
        Try


        ' First pass: reads the whole file and rejects it on any bad checksum before anything is
        ' erased.
        While ((FlashFilestream.Peek <> -1) And ProcessLoop = True)
            Currentline = FlashFilestream.ReadLine
            If (CheckRecoredIntegrity(Currentline) = False) Then
                MsgBox("Frimware upgrade error - Invalid Record")
                FlashFilestream.Close()
                Return SendDD5CommandStatus.InavlidChecksum
            End If

            totalrecord += 1

        End While
        Finally
            FlashFilestream.Close()
        End Try

        mySysInfo.Devices(Device).FlashProgressBar.Value = 0
        Application.DoEvents()
        ' ComplyDD5Command fills in the address and area only for erase and write, so this request
        ' carries address 0 and area 0.
        Status = ComplyDD5Command(MIVEZO_Commands.MIVEZO_FlashSupports, DD5_FlashSupports_Sub.UpdateFlashAddress, GlobalBuffer(0))
        If Status <> 0 Then
            Return Status
        End If
        ' The checking pass may have set LiniarAddress from the file's first segment, so it is
        ' reset here to the name's base. The first segment record of this pass sets it again.
        MyHexRecord.LiniarAddress = GetFlashLiniarAddress(flashname)
        mySysInfo.Devices(Device).FlashProgressBar.Value = 100
        Application.DoEvents()
        mySysInfo.Devices(Device).FlashUpgardeLable.Text = String.Format("Programming File..{0}", System.IO.Path.GetFileName(flashname))
        ' Each 64 KB segment is written as 128 blocks of 512 bytes, so 3 segments give 384 blocks
        ' for the progress bar.
        MyHexRecord.TotalSectors = MyHexRecord.TotalSegments * 128
        FlashFilestream = System.IO.File.OpenText(flashname)
        Try
        MyHexRecord.Segment = 0
        While ((FlashFilestream.Peek <> -1) And ProcessLoop = True)
            If btncancel.Tag = "Cancel Upgrade" Then
                FlashFilestream.Close()
                Return 7
            End If
            Currentline = FlashFilestream.ReadLine

            CurrCountRecord += 1
            ' Holds one hex digit value per character after the colon. ":0100000041BE" gives the
            ' nibbles 0 1 0 0 0 0 0 0 4 1 B E.
            ReDim rt_record(Currentline.Length - 2)
            For i = 1 To Currentline.Length - 1
                rt_record(i - 1) = GetHexData(Asc(Currentline.Substring(i, 1)))
            Next


            With MyHexRecord
                .Colon = Currentline.Substring(0, 1)
                ' From those nibbles: Size 0x01, offset 0x0000, checksum 0xBE and type 00, which
                ' is "Standard".
                .Size = rt_record(0) * 16 + rt_record(1)
                .offset = rt_record(2) * &H1000 + rt_record(3) * &H100 + rt_record(4) * &H10 + rt_record(5)
                .Checksum = rt_record(rt_record.Length - 2) * 16 + rt_record(rt_record.Length - 1)
                .Type = GetRecordType(rt_record(6) * 16 + rt_record(7))


                Select Case (.Type)
                    Case "Standard"
                        For i = 0 To .Size - 1
                            ' Data bytes are stored at their 16-bit offset within the current
                            ' segment's 65537-byte image, so 0x41 from the example goes to
                            ' spiBuffer(0).
                            spiBuffer(.offset + i) = rt_record(8 + i * 2) * 16 + rt_record(8 + i * 2 + 1)
                        Next

                    ' The end record is what writes the last buffered segment. A file that ends
                    ' without one falls through to End Function and returns 0.
                    Case "Last Record"
                        Status = EraseCurrentSector(Device)
                        If Status = 0 Then

                            Status = ProgramRecord(Device, spiBuffer, 128)
                        End If
                        ' For rootfs files, the sectors after the last written segment are erased
                        ' too, one 64 KB step at a time, never at or past address 0x1000000. With
                        ' Segment = 10, 64 - 10 = 54 further steps are tried.
                        If flashname.ToLower.Contains("rootfs") = True Then
                            value = 64
                            value = value - MyHexRecord.Segment
                            For i = 0 To value - 1
                                If MyHexRecord.LiniarAddress < &H1000000 Then
                                    EraseCurrentSector(Device)
                                End If
                                MyHexRecord.LiniarAddress += &H10000
                            Next
                        End If

                        FlashFilestream.Close()
                        Return Status

                    ' Every segment record after the first flushes the previous segment: its
                    ' sector is erased and written at the old LiniarAddress before the new address
                    ' is loaded.
                    Case "New Segment"
                        If MyHexRecord.Segment > 0 Then
                            Status = EraseCurrentSector(Device)
                            If Status = 0 Then
                                Status = ProgramRecord(Device, spiBuffer, 128)
                            End If
                            If Status <> 0 Then
                                FlashFilestream.Close()
                                Return Status
                            End If

                        End If

                        MyHexRecord.Segment += 1

                        ' The four data nibbles give the upper 16 address bits: ":020000040010EA"
                        ' gives 0x0010, which becomes 1 × 0x100000 = 0x100000.
                        MyHexRecord.LiniarAddress = rt_record(8) * &H10000000 +
                                                   rt_record(9) * &H1000000 +
                                                   rt_record(10) * &H100000 +
                                                   rt_record(11) * &H10000
                        ' A new segment starts filled with 0xFF, so addresses the file does not
                        ' cover are written as 0xFF.
                        ClearDataBuffer(spiBuffer)
                End Select
            End With
        End While
        Finally
            FlashFilestream.Close()
        End Try


    End Function

    ''' <summary>
    ''' Validates one record. As side effects it sets MyHexRecord.Checksum and Type, counts segment
    ''' records into TotalSegments, and takes the first segment's address. A line shorter than nine
    ''' characters throws when rt_record(7) is read.
    ''' </summary>
    Public Function CheckRecoredIntegrity(ByVal Record As String) As Boolean
        Dim i As Integer
        Dim rt_record(Record.Length - 2) As Byte
        For i = 1 To Record.Length - 1
            rt_record(i - 1) = GetHexData(Asc(Record.Substring(i, 1)))
        Next

        With MyHexRecord
            .Checksum = rt_record(rt_record.Length - 2) * 16 + rt_record(rt_record.Length - 1)
            .Type = GetRecordType(rt_record(6) * 16 + rt_record(7))
        End With

        If (MyHexRecord.Type = "New Segment") Then
            If MyHexRecord.TotalSegments = 0 Then
                MyHexRecord.LiniarAddress = rt_record(8) * &H10000000 +
                                           rt_record(9) * &H1000000 +
                                           rt_record(10) * &H100000 +
                                           rt_record(11) * &H10000
            End If
            MyHexRecord.TotalSegments += 1
        End If
        Dim j As Short = 0

        ' Adds every byte except the checksum: for ":0100000041BE" the bytes 01 00 00 00 41 sum to
        ' 0x42.
        For k As Double = 1 To (rt_record.Length - 2) / 2
            j = j + (rt_record((k - 1) * 2) * 16 + rt_record(((k - 1) * 2) + 1))
        Next
        ' Two's complement of the low byte: Not 0x42 on a Short is 0xFFBD, plus 1 is 0xFFBE, and
        ' masking leaves 0xBE, which matches the record.
        j = j And &HFF
        j = Not (j)
        j = j + 1
        j = j And &HFF
        If j <> MyHexRecord.Checksum Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Byte 8 is set to Usb_ElteRa but SendDD5Command replaces it, and byte 4 stays 0, so device
    ''' 0's protocol decides the transport. The data length sent is always SectoretSize.
    ''' </summary>
    Private Function ComplyDD5Command(ByVal Code As MIVEZO_Commands, ByVal SubCode As Byte, ByRef Buffer As Byte) As Integer
        Dim CommandBuffer(32) As Byte
        Dim request As DD5Command
        request = New DD5Command
        request.CommandCode = Code
        request.SubCommandCode = SubCode
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Usb_ElteRa
        request.Adapter = 0
        Select Case Code
            Case MIVEZO_Commands.MIVEZO_FlashSupports
                Select Case SubCode
                    Case DD5_FlashSupports_Sub.WrireData, DD5_FlashSupports_Sub.EraseData
                        request.FlashAddress = MyHexRecord.LiniarAddress
                        request.FlashAreaType = MyHexRecord.FlashAreaType
                End Select

        End Select
        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol
        CommandBuffer(20) = request.FlashAreaType
        Return SendDD5Command(CommandBuffer, Buffer, request.FlashAddress, MyHexRecord.SectoretSize)
    End Function
    ''' <summary>
    ''' Only the digits 0 to 9 and uppercase A to F decode correctly: 'A' (0x41) minus 0x37 is 10,
    ''' but 'a' (0x61) gives 42.
    ''' </summary>
    Private Function GetHexData(ByVal HighByte As Byte) As Byte

        If (HighByte > &H39) Then
            Return HighByte - &H37 ' A ~ F
        Else
            Return HighByte - &H30
        End If

    End Function
    ''' <summary>
    ''' Only record types 0, 1 and 4 get a name. Any other type returns an empty string, and
    ''' ProcessFlashFiledd5 then skips that record.
    ''' </summary>
    Public Function GetRecordType(ByVal Type As Byte) As String
        Select Case Type
            Case 0
                Return "Standard"
            Case 1
                Return "Last Record"
            Case 4
                Return "New Segment"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Fills every byte, including the extra last element, with 0xFF.
    ''' </summary>
    Private Sub ClearDataBuffer(ByRef Buffer() As Byte)
        Dim i As Integer

        For i = 1 To Buffer.Length
            Buffer(i - 1) = &HFF

        Next


    End Sub

    ''' <summary>
    ''' Writes Blocks × 512 bytes from Buffer, starting at MyHexRecord.LiniarAddress, in 512-byte
    ''' steps. On a failed write it returns at once, with LiniarAddress left inside the sector. On
    ''' success it sets the address to the start plus 0x10000, and execution reaches End Function,
    ''' which returns 0.
    ''' </summary>
    Private Function ProgramRecord(ByVal Device As Byte, ByVal Buffer() As Byte, ByVal Blocks As Integer) As Integer
        Dim status As Integer
        Dim irec(512) As Byte
        Dim rt_ptr As New DupliDisk5
        Dim LinarAddress As UInteger
        LinarAddress = MyHexRecord.LiniarAddress
        For j As Integer = 0 To Blocks - 1

            For i As Integer = 1 To 512
                irec(i - 1) = Buffer(j * 512 + i - 1)
            Next
            mySysInfo.Devices(Device).FlashUpgardeLable.Text = String.Format("Programing Flash Segment.....0x{0}", Hex(MyHexRecord.LiniarAddress))
            Application.DoEvents()
            status = rt_ptr.FlashFunctions(DupliDisk5.DD5_FlashSupports_Sub.WrireData, irec(0), MyHexRecord.LiniarAddress, 512, MyHexRecord.FlashAreaType)
            MyHexRecord.LiniarAddress += &H200
            If status = DupliDisk5.SendDD5CommandStatus.Success Then
                ' Percent of all blocks written so far: in segment 2 at block 10 of 384, ((1 × 128
                ' + 10) × 100) / 384 ≈ 35.9.
                mySysInfo.Devices(Device).FlashProgressBar.Value = (((MyHexRecord.Segment - 1) * 128 + j) * 100) / (MyHexRecord.TotalSectors)
                Application.DoEvents()
            Else
                Return status
            End If
        Next
        MyHexRecord.LiniarAddress = LinarAddress + &H10000
    End Function

    ''' <summary>
    ''' Sums 256 little-endian 16-bit words (512 bytes) and keeps the low 16 bits after each step:
    ''' 0xFFFF + 0x0002 leaves 0x0001.
    ''' </summary>
    Private Function GetFlashDataCheckSumValue(ByVal Buffer() As Byte) As Long
        Dim crc1 As Long = 0
        Dim crc2 As Integer
        For i As Integer = 0 To &HFF
            crc2 = (Buffer((i * 2) + 1) * &H100) + (Buffer((i * 2)) * &H1)
            crc1 += crc2
            crc1 = crc1 And &HFFFF
        Next
        Return crc1
    End Function

    ''' <summary>
    ''' Always reports for device 0. A serial-port unit gets a power-cycle notice. Other units are
    ''' offered a shutdown through ShutdownSystem, and a return of 1 is reported as a failed
    ''' automatic shutdown. A nonzero Status shows two error boxes.
    ''' </summary>
    Public Sub DisplayFinalUpgradeStatus(ByVal Status As Integer)
        Dim unit As Byte = 0

        If Status = 0 Then
            If mySysInfo.Devices(unit).DD4TransferProtocol = DD4ProtocolTransfer.Serial_Port Then
                frmEzbMsgBox.ShowEzbMsgBox("Plesae trun the power off/on to your " & mySysInfo.Devices(unit).DupliInfo.ProductType & " in order for the firmware upgrade to take effect.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Firmware Upgrade Completed Successfully", Nothing)
            Else
                If frmEzbMsgBox.ShowEzbMsgBox(String.Format("Your system must be shut down completely in order for the firmware upgrade to take effect.{0} Shut down now?", vbCrLf), frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Firmware Upgrade Completed Successfully", Nothing) = frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                    MsgBox(1)
                    frmEzbMsgBox.ShowEzbMsgBox("Please close all open applications and click OK.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Firmware Upgrade", Nothing)
                    MsgBox(2)

                    If ShutdownSystem() = 1 Then
                        frmEzbMsgBox.ShowEzbMsgBox("Automatic shutdown failed. Please shut down your computer manually.", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Firmware Upgrade", Nothing)
                    End If
                End If
            End If
        Else
            frmEzbMsgBox.ShowEzbMsgBox("Error (" & Status & ") upgrading firmware", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup", Nothing)
            frmEzbMsgBox.ShowEzbMsgBox(String.Format("Error upgrading firmware: {0} {1} Please contact SOLROTIA for Technical Support.", Status, vbCrLf), frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Firmware Upgrade", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The command bytes go in the 17-byte UserBuffer and the reply comes back in the 513-byte
    ''' CommandBuffer. Unlike ComplyDD5Command, byte 4 carries the caller's Device. Callers read the
    ''' outcome through Status, not through the Boolean result.
    ''' </summary>
    Public Function GetDD5SflahEreaseStatus(ByRef Status As Integer, ByVal Device As Integer) As Boolean
        Const Volume As Char = vbNullChar
        Dim CommandBuffer(512) As Byte
        Dim UserBuffer(16) As Byte
        Dim ereasestatus As Integer
        Dim ddx As DupliDisk5
        Dim offset As Integer
        Dim request As New DD5Command

        request.Channel = 0
        request.Port = 0
        request.Volume = Convert.ToByte(Volume)
        request.DeviceIndex = Device
        request.CommandCode = MIVEZO_Commands.MIVEZO_FlashSupports
        request.SubCommandCode = DD5_FlashSupports_Sub.GetEraseProgress
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0
        UserBuffer(0) = request.Adapter
        UserBuffer(1) = request.Channel
        UserBuffer(2) = request.Port
        UserBuffer(3) = request.Volume
        UserBuffer(4) = request.DeviceIndex
        UserBuffer(5) = request.CommandCode
        UserBuffer(6) = request.SubCommandCode
        UserBuffer(7) = request.Aplication
        UserBuffer(8) = request.Protocol
        ddx = New DupliDisk5()
        Status = ddx.SendDD5Command(UserBuffer, CommandBuffer(0), 0)
        If Status <> 0 Then
            Return False
        End If
        ' Status receives the single reply byte at the DD5_EraseStatus offset; EraseCurrentSector
        ' treats 153 as finished.
        offset = GetUtiltyBufferMemberOffset(UtilityMemberInfo.DD5_EraseStatus)
        Status = CommandBuffer(offset)
    End Function

#End Region
End Class
