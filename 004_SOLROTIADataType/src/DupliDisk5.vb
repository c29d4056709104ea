' Sends utility commands to the unit and returns its replies. Builders such as ReadBuffer,
' FlashFunctions, SPIFunctions and the cancel helpers fill a small command array whose bytes 0 to
' 8 normally hold adapter, channel, port, volume, device index, command, sub-command, application
' and protocol. They pass it, with a reply buffer, to SendDD5Command. SendDD5Command picks the
' transport from the addressed device's DD4TransferProtocol, lets only one thread hold the shared
' serial port at a time, and retries transport failures. Each ProcessDD5*Command routine expands
' the array with GenerateDD5CommandBlock, sends the block, checks the reply with
' IsStatusBuferValid and copies data back. The env helpers read and rewrite the boot-environment
' strings in flash through SPIFunctions and FlashFunctions.
Imports System.IO.Ports
Imports System.Windows.Forms

Partial Public Class DupliDisk5
    ''' <summary>
    ''' One port shared by every instance. The serial path and processRequest both discard, write
    ''' and read on it, so two commands must never overlap on it.
    ''' </summary>
    Public Shared MSComm1 As New IO.Ports.SerialPort
    ''' <summary>
    ''' ManagedThreadId of the thread inside ProcessDD5SerialCommand, or 0 when none. SendDD5Command
    ''' compares it to detect a re-entry on the same thread.
    ''' </summary>
    Private Shared SerialPortOwnerThread As Integer = 0
    Public Shared mySysInfo As SystemInfo

    ''' <summary>
    ''' Only the Shared fields carry settings, and ProcessDD5SerialCommand rewrites CommandTimeOut
    ''' on every serial command. The Shared fields act as process-wide serial settings.
    ''' </summary>
    Public Structure SerialPort
        Public unused As String
        Public Shared Port As String = "COM1"
        ''' <summary>
        ''' 0x1C200 = 115200 baud.
        ''' </summary>
        Public Shared BaudRate As Integer = &H1C200
        Public Shared StopBits As Integer = 1
        Public Shared Parity As Integer = 0
        Public Shared DataBits As Integer = 8
        ''' <summary>
        ''' 0x7D0 = 2000 and 0xBB8 = 3000.
        ''' </summary>
        Public Shared WriteTimeout As Integer = &H7D0
        Public Shared ReadTimeout As Integer = &HBB8
        ''' <summary>
        ''' ProcessDD5SerialCommand sets this per command and then counts it down to 0 while
        ''' waiting, so after a slow reply it can be 0 until the next serial command resets it.
        ''' processRequest reads it as its own wait limit.
        ''' </summary>
        Public Shared CommandTimeOut As Integer = 30
        Public Shared CommandSize As Integer = &H400
    End Structure
    ''' <summary>
    ''' Writes the first six bytes of the 17-byte array, all 0x1A, then sleeps 1 ms.
    ''' </summary>
    Public Sub SerialPortSync()
        Dim serialdata(16) As Byte

        serialdata(0) = &H1A
        serialdata(1) = &H1A
        serialdata(2) = &H1A
        serialdata(3) = &H1A
        serialdata(4) = &H1A
        serialdata(5) = &H1A
        MSComm1.Write(serialdata, 0, &H6)
        Threading.Thread.Sleep(1)
    End Sub
    Public Sub Intitalize()
    End Sub

    Private WithEvents FlashEraserWorker As New System.ComponentModel.BackgroundWorker
    Public WithEvents DD5SerialCommandWorker As New System.ComponentModel.BackgroundWorker

#Region "DD5 Serial Command Functions"
    ''' <summary>
    ''' Loops with no exit, so once started the worker keeps running. Each pass runs processRequest
    ''' over the queue, then removes the first entry whose status is 42330, at most one entry per
    ''' pass.
    ''' </summary>
    Private Sub DD5SerialCommandWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DD5SerialCommandWorker.DoWork
        Dim index As Integer = 0

        While True
            Call processRequest()
            If GlobalModeul.DD5CommandList.Count = 0 Then
            Else
                ' The For bound was fixed at the old Count, so Exit For must follow the removal;
                ' continuing would index past the shortened list.
                For i As Integer = 0 To GlobalModeul.DD5CommandList.Count - 1
                    If (GlobalModeul.DD5CommandList(i).status = 42330) Then
                        GlobalModeul.DD5CommandList.Remove(GlobalModeul.DD5CommandList(i))
                        Exit For
                    End If
                Next

            End If


        End While

    End Sub
    ''' <summary>
    ''' Sends every entry still marked valid, one after another, over MSComm1 and waits for
    ''' ExpectedData bytes. A request is stored back at its index only on the branch where the full
    ''' reply was read.
    ''' </summary>
    Public Sub processRequest()
        Dim Commandvalue As Integer = 0
        If (GlobalModeul.DD5CommandList.Count = 0) Then
            Exit Sub
        End If
        For i As Integer = 0 To GlobalModeul.DD5CommandList.Count - 1


            If (GlobalModeul.DD5CommandList(i).valid = True) Then
                Dim Request As New DD5Request
                Request = GlobalModeul.DD5CommandList(i)

                ' Stale bytes from an earlier command are dropped first, so that BytesToRead
                ' counts only this reply.
                MSComm1.DiscardInBuffer()
                MSComm1.Write(Request.Buffer, 0, Request.CommandSize)

                Request.TimeOutCounter = 0
                ' Polls every 10 ms while pumping UI messages. With CommandTimeOut at its default
                ' 30, the wait is about 300 ms plus DoEvents time.
                While MSComm1.BytesToRead < Request.ExpectedData AndAlso Request.TimeOutCounter < SerialPort.CommandTimeOut

                    Threading.Thread.Sleep(10)
                    Application.DoEvents()
                    Request.TimeOutCounter += 1
                End While

                If MSComm1.BytesToRead = 0 Then
                    Request.status = SendDD5CommandStatus.CompalteDataWasNotRecived
                Else
                    If (MSComm1.BytesToRead < Request.ExpectedData) Then
                        Request.status = SendDD5CommandStatus.CompalteDataWasNotRecived
                    Else

                        ' The buffer is sized to BytesToRead + 1, but only ExpectedData bytes are
                        ' read; any surplus stays in the port until the next DiscardInBuffer.
                        ReDim Request.ReciveBuffer(MSComm1.BytesToRead)
                        MSComm1.Read(Request.ReciveBuffer, 0, Request.ExpectedData)
                        Request.valid = False
                        ' Status 1 and valid = False together mark a request whose reply was
                        ' received.
                        Request.status = 1
                        GlobalModeul.DD5CommandList(i) = Request
                    End If
                End If


            End If

        Next


    End Sub

    Public Sub SendDD5ResetSerialPortCommand()
    End Sub

    ''' <summary>
    ''' Command must have at least nine bytes and Buffer must be the first of at least 512 bytes,
    ''' because 512 bytes are copied in before the first attempt and back after every attempt. Up to
    ''' five attempts are made. Transport codes 1 to 6 use one attempt each, while Success or any
    ''' other value (the unit's own status byte) ends the loop at once. After five failed attempts,
    ''' the last status is returned.
    ''' </summary>
    Public Function SendDD5Command(ByRef Command As Byte(), ByRef Buffer As Byte, ByVal LinarAddress As UInteger, Optional ByVal DataLength As UInteger = 0) As Integer
        Dim request As New DD5Command
        Dim status As Integer
        Dim TryCount As Integer = 5
        Dim tmpbuffer(1024) As Byte
        ' Command byte 4 indexes mySysInfo.Devices, so that entry must exist. Its
        ' DD4TransferProtocol is written into byte 8, replacing whatever the builder put there.
        request.Protocol = mySysInfo.Devices(Command(4)).DD4TransferProtocol
        Command(8) = request.Protocol
        ' The process routines work on a 1025-byte copy, so their writes past 512 bytes stay
        ' inside tmpbuffer.
        CopyBuffer(tmpbuffer(0), Buffer, 512)
        While TryCount > 0
            Select Case request.Protocol
                Case DD4ProtocolTransfer.Usb_ElteRa
                    status = ProcessDD5UsbPortCommand(Command, tmpbuffer, LinarAddress, DataLength)
                Case DD4ProtocolTransfer.usb_Storage
                    status = ProcessDD5UsbPortCommand(Command, tmpbuffer, LinarAddress, DataLength)
                Case DD4ProtocolTransfer.ATA_Buffer
                    status = ProcessDD5AtaPortCommand(Command, tmpbuffer, LinarAddress, DataLength)
                Case DD4ProtocolTransfer.Serial_Port
                    ' Waits while another caller holds the port, pumping messages so the holder
                    ' can finish. If DoEvents re-entered this method on the thread that already
                    ' holds the port, waiting would never end, so that case returns Execption at
                    ' once.
                    While GlobalModeul.SerialPortIsBuzy = True
                        If SerialPortOwnerThread = Threading.Thread.CurrentThread.ManagedThreadId Then
                            Return SendDD5CommandStatus.Execption
                        End If
                        Application.DoEvents()
                    End While
                    ' Flag and owner are set before the send and cleared after it.
                    ' ProcessDD5SerialCommand catches its own exceptions, so both are always
                    ' reset.
                    GlobalModeul.SerialPortIsBuzy = True
                    SerialPortOwnerThread = Threading.Thread.CurrentThread.ManagedThreadId
                    status = ProcessDD5SerialCommand(Command, tmpbuffer, LinarAddress, DataLength)
                    SerialPortOwnerThread = 0
                    GlobalModeul.SerialPortIsBuzy = False
            End Select

            ' Runs after every attempt, so a failed attempt still overwrites the caller's 512
            ' bytes with whatever the routine left in tmpbuffer.
            CopyBuffer(Buffer, tmpbuffer(0), 512)
            Select Case (status)
                Case SendDD5CommandStatus.Execption
                    TryCount -= 1

                Case SendDD5CommandStatus.InvalidHeader
                    MsgBox("SendDD5CommandStatus.Execption")
                    TryCount -= 1

                Case SendDD5CommandStatus.InavlidChecksum
                    TryCount -= 1

                Case SendDD5CommandStatus.InavlidConstant_5A
                    MsgBox("SendDD5CommandStatus.InavlidConstant_5A")
                    TryCount -= 1

                Case SendDD5CommandStatus.InalidLastCommand
                    MsgBox("SendDD5CommandStatus.InalidLastCommand")
                    TryCount -= 1

                Case SendDD5CommandStatus.CompalteDataWasNotRecived
                    TryCount -= 1

                Case SendDD5CommandStatus.Success
                    Exit While

                ' A status outside the transport codes is the unit's nonzero status byte and is
                ' returned without retry.
                Case Else
                    Exit While
            End Select

        End While
        Return status
    End Function

#End Region

#Region "Process Usb Port Duplidisk-5 Commands"

    ''' <summary>
    ''' Sends one command over the ElteRa USB link or through a USB storage device.
    ''' GenerateDD5CommandBlock builds the block: bytes 7-8 hold the payload length and bytes 9-10
    ''' the expected reply length, both low byte first. Returns Success, a transport code, or the
    ''' unit's nonzero status byte.
    ''' </summary>
    Public Function ProcessDD5UsbPortCommand(ByRef Command As Byte(), ByRef UserBuffer As Byte(), ByVal LinarAddress As UInteger, Optional ByVal DataLength As UInteger = 0) As Integer
        ' A block of 1025 bytes and a reply buffer later enlarged to 2049 bytes are allocated per
        ' call.
        Dim CommandBlock(1024) As Byte
        Dim ReciveDataSize As Integer
        Dim PakgeSize As Integer
        Dim CommandStauts As Integer
        Dim FunStatus As Integer
        Dim ReciveBuffer(512) As Byte
        Dim GenarteCommandStaus As Integer
        Dim TryCount As Integer = 10
        Dim request As New DD5Command
        request.CommandCode = Command(5)
        request.SubCommandCode = Command(6)
        request.Protocol = CType(Command(8), DD4ProtocolTransfer)

        Try

            GenarteCommandStaus = GenerateDD5CommandBlock(Command(0), CommandBlock(0), UserBuffer(0), LinarAddress, DataLength)
            ' Payload length from bytes 7 to 8 plus the 16-byte header; for example, bytes 0x00
            ' and 0x02 give 512 + 16 = 528.
            PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
            ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256

            Select Case (request.CommandCode)
                Case MIVEZO_Commands.DD5_Modify_Buffer_Value
                Case MIVEZO_Commands.DD5_Set_Clear_Flags
                    Select Case (request.SubCommandCode)


                    End Select
                Case MIVEZO_Commands.DD5_EreaseDrives
                    Select Case (request.SubCommandCode)
                        Case DD5_UpLoadFiles_Sub_Functions.WriteDataSegment

                            ' Sub-code 1 of DD5_EreaseDrives carries 512 user bytes, placed at
                            ' block offset 0x110.
                            For i As Integer = 1 To 512
                                CommandBlock(SerailPortCommandBufferSize + i - 1) = UserBuffer(i - 1)
                            Next

                    End Select

            End Select


            ReDim ReciveBuffer(2048)
            ' The USB link always sends at least 512 bytes; a 16-byte block is padded with the
            ' block's zero bytes.
            If PakgeSize < 512 Then
                PakgeSize = 512
            End If

            Select Case request.Protocol
                Case DupliDisk5.DD4ProtocolTransfer.Usb_ElteRa

                    ' Sends from block byte 0 and then reads a fixed 1024 bytes, whatever the
                    ' expected reply length. Neither call's result is checked before validation.
                    CommandStauts = ElteRaWriteToDevice(CommandBlock(0), PakgeSize)


                    CommandStauts = ElteRaReadFromDevice(ReciveBuffer(0), 1024)

                Case DD4ProtocolTransfer.usb_Storage
                    Dim c As Integer
                    ' LastLba × 0x200 is computed as a Long and then converted to ULong, so LBA
                    ' 1000 gives byte offset 512000. The block from byte 16 is written to that
                    ' sector, and the reply is read back from the same sector.
                    c = WriteDiskData(mySysInfo.Devices(Command(4)).DevicePath, CType(mySysInfo.Devices(Command(4)).LastLba * &H200, ULong), CommandBlock(16), 1024)
                    c = ReadDiskData(mySysInfo.Devices(Command(4)).DevicePath, CType(mySysInfo.Devices(Command(4)).LastLba * &H200, ULong), ReciveBuffer(0), &H400)

            End Select

            ' On failure, IsStatusBuferValid has already written its status code into
            ' CommandStauts through the ByRef argument, so that code is what is returned.
            If (IsStatusBuferValid(request.CommandCode, request.SubCommandCode, ReciveBuffer, CommandStauts) = False) Then
                Return CommandStauts
            End If

            ' The unit's status byte is returned as the result when nonzero, so callers see a unit
            ' error code in place of a SendDD5CommandStatus value.
            CommandStauts = GetUtiltyBufferMemberOffset(UtilityMemberInfo.Status)
            If ReciveBuffer(CommandStauts) <> 0 Then
                Return ReciveBuffer(CommandStauts)
            End If

            ' First copies the reply bytes before User_Data into the caller's buffer. If the reply
            ' is longer than that offset plus 16, the 512 bytes starting at User_Data then
            ' overwrite them, so the caller gets either the reply header or the payload.
            CommandStauts = GetUtiltyBufferMemberOffset(UtilityMemberInfo.User_Data)

            For i As Integer = 1 To CommandStauts
                UserBuffer(i - 1) = ReciveBuffer(0 + i - 1)
            Next

            If (ReciveDataSize > (CommandStauts + &H10)) Then
                For i As Integer = 1 To &H200
                    UserBuffer(i - 1) = ReciveBuffer(CommandStauts + i - 1)
                Next
            End If

            Return SendDD5CommandStatus.Success
        Catch ex As Exception
            Return SendDD5CommandStatus.Execption
        End Try


    End Function

#End Region
#Region "Process ATA Port Duplidisk-5 Commands"

    Public Function ProcessDD5AtaPortCommand(ByRef Command As Byte(), ByRef UserBuffer As Byte(), ByVal LinarAddress As UInteger, Optional ByVal DataLength As UInteger = 0) As Integer
        Dim CommandBlock(1024) As Byte
        Dim ReciveDataSize As Integer
        Dim PakgeSize As Integer
        Dim CommandStauts As Integer
        Dim FunStatus As Integer
        Dim ReciveBuffer(512) As Byte
        Dim GenarteCommandStaus As Integer
        Dim TryCount As Integer = 10
        Dim request As New DD5Command
        request.CommandCode = Command(5)
        request.SubCommandCode = Command(6)
        request.Protocol = CType(Command(8), DD4ProtocolTransfer)

        Try

            ' Same block generation and length fields as the USB path; ReciveDataSize is computed
            ' but the reply length actually used is fixed at 256.
            GenarteCommandStaus = GenerateDD5CommandBlock(Command(0), CommandBlock(0), UserBuffer(0), LinarAddress, DataLength)
            PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
            ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256

            Select Case (request.CommandCode)
                Case MIVEZO_Commands.DD5_Modify_Buffer_Value
                Case MIVEZO_Commands.DD5_Set_Clear_Flags
                    Select Case (request.SubCommandCode)


                    End Select
                Case MIVEZO_Commands.DD5_EreaseDrives
                    Select Case (request.SubCommandCode)
                        Case DD5_UpLoadFiles_Sub_Functions.WriteDataSegment

                            For i As Integer = 1 To 512
                                CommandBlock(SerailPortCommandBufferSize + i - 1) = UserBuffer(i - 1)
                            Next
                    End Select
                ' 35 is DD5_General_Functions in MIVEZO_Commands.
                Case 35

            End Select

            ReDim ReciveBuffer(2048)

            If PakgeSize < 512 Then
                PakgeSize = 512
            End If


            Select Case request.Protocol
                Case DupliDisk5.DD4ProtocolTransfer.ATA_Buffer
                    ' UpdateFirmwareUpgradeProgress has no parameters. VB's relaxed delegate
                    ' conversion lets it stand in for DD4ProgressDelegate by ignoring progress and
                    ' Phase. The call's return value is not examined.
                    SendNew_DD5Command(mySysInfo.Devices(Command(4)).DevicePath, CommandBlock(16), UserBuffer(0), AddressOf UpdateFirmwareUpgradeProgress)


                Case Else
                    MsgBox("Request.Protocol : " & request.Protocol)

            End Select



            ' Takes 256 reply bytes from block byte 16 onward; the rest of ReciveBuffer stays zero
            ' from the ReDim.
            For i As Integer = 1 To &H100
                ReciveBuffer(i - 1) = CommandBlock(16 + i - 1)
            Next


            ' Every validation failure on this path is returned as InavlidChecksum, whatever code
            ' IsStatusBuferValid set.
            If (IsStatusBuferValid(request.CommandCode, request.SubCommandCode, ReciveBuffer, CommandStauts) = False) Then
                Return SendDD5CommandStatus.InavlidChecksum
            End If

            CommandStauts = GetUtiltyBufferMemberOffset(UtilityMemberInfo.Status)
            If ReciveBuffer(CommandStauts) <> 0 Then
                Return ReciveBuffer(CommandStauts)
            End If

            ' Only these three commands copy 512 bytes back: 256 reply bytes followed by 256
            ' zeros. For other commands, the caller's buffer keeps whatever the native call left
            ' in it.
            Select Case request.CommandCode
                Case MIVEZO_Commands.MIVEZO_RebuildChannel
                    For i As Integer = 1 To &H200
                        UserBuffer(i - 1) = ReciveBuffer(i - 1)
                    Next

                Case MIVEZO_Commands.MIVEZO_FlashSupports
                    For i As Integer = 1 To &H200
                        UserBuffer(i - 1) = ReciveBuffer(i - 1)
                    Next

                Case MIVEZO_Commands.DD5_Start_Backup
                    For i As Integer = 1 To &H200
                        UserBuffer(i - 1) = ReciveBuffer(i - 1)
                    Next

            End Select


            Return SendDD5CommandStatus.Success
        Catch ex As Exception
            Return SendDD5CommandStatus.Execption
        End Try


    End Function

#End Region

    ''' <summary>
    ''' Empty; its address is handed to native code as the progress callback, so calls from there do
    ''' nothing.
    ''' </summary>
    Public Sub UpdateFirmwareUpgradeProgress()
    End Sub
#Region "Process Serail Port Duplidisk-5 Commands"

    Public Function ProcessDD5SerialCommand(ByRef Command As Byte(), ByRef UserBuffer As Byte(), ByVal LinarAddress As UInteger, Optional ByVal DataLength As UInteger = 0) As Integer
        Dim CommandBlock(1024) As Byte
        Dim ReciveDataSize As Integer
        Dim PakgeSize As Integer
        Dim CommandStauts As Integer
        Dim FunStatus As Integer
        Dim ReciveBuffer(512) As Byte
        Dim GenarteCommandStaus As Integer
        Dim TryCount As Integer = 10
        Dim request As New DD5Command
        request.CommandCode = Command(5)
        request.SubCommandCode = Command(6)

        Try


            GenarteCommandStaus = GenerateDD5CommandBlock(Command(0), CommandBlock(0), UserBuffer(0), LinarAddress, DataLength)
            ' Serial blocks are sent at their exact payload-plus-16 length, with no 512-byte
            ' minimum as on the USB path: a payload of 0 sends 16 bytes.
            PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10

            ' Clears both directions so that leftovers from an earlier, possibly timed-out command
            ' cannot be read as this reply.
            MSComm1.DiscardInBuffer()
            MSComm1.DiscardOutBuffer()
            '##############################
            Select Case request.CommandCode
                ' The value chosen here serves as the port's read and write timeout in
                ' milliseconds and also as the number of 1 ms polling steps in the wait loop
                ' below.
                Case MIVEZO_Commands.MIVEZO_WriteBuffers
                    SerialPort.CommandTimeOut = 100000
                Case MIVEZO_Commands.DD5_Read_DiskData
                    SerialPort.CommandTimeOut = 10000
                Case MIVEZO_Commands.DD5_Modify_Buffer_Value
                    SerialPort.CommandTimeOut = 10000
                Case Else
                    SerialPort.CommandTimeOut = 1000
            End Select
            ' The port timeouts take the value set for this command.
            MSComm1.ReadTimeout = SerialPort.CommandTimeOut
            MSComm1.WriteTimeout = SerialPort.CommandTimeOut
            '##############################

            Select Case (request.CommandCode)
                ' Every branch below ends up writing payload + 16 bytes. Only the DD5_EreaseDrives
                ' branch first copies 512 user bytes into the block at 0x110.
                Case MIVEZO_Commands.MIVEZO_WriteBuffers
                    ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256
                    PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
                    MSComm1.Write(CommandBlock, 0, PakgeSize)
                Case MIVEZO_Commands.DD5_EreaseDrives
                    Select Case (request.SubCommandCode)
                        Case DD5_UpLoadFiles_Sub_Functions.WriteDataSegment

                            For i As Integer = 1 To 512
                                CommandBlock(SerailPortCommandBufferSize + i - 1) = UserBuffer(i - 1)
                            Next

                    End Select
                    ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256
                    PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
                    MSComm1.Write(CommandBlock, 0, PakgeSize)
                Case MIVEZO_Commands.DD5_Read_DiskData
                    ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256
                    PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
                    MSComm1.Write(CommandBlock, 0, PakgeSize)

                ' PakgeSize already holds the same payload-plus-16 value from above, so the
                ' recomputation for CopyCompareLogBuffer gives the same length.
                Case MIVEZO_Commands.MIVEZO_ReadBuffers

                    ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256
                    Select Case request.SubCommandCode
                        Case MIVEZO_ReadBuffers_Sub.CopyCompareLogBuffer
                            PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
                    End Select

                    MSComm1.Write(CommandBlock, 0, PakgeSize)

                Case Else
                    ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256
                    PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
                    MSComm1.Write(CommandBlock, 0, PakgeSize)

            End Select

            ' Scan requests get no checked reply: after one second whatever arrived is thrown
            ' away, and the caller's buffer is left unchanged.
            If (request.CommandCode = MIVEZO_Commands.MIVEZO_ScanChannel) Then
                Threading.Thread.Sleep(&H3E8)
                MSComm1.DiscardInBuffer()
                Return SendDD5CommandStatus.Success
            End If

            ' Each step sleeps 1 ms and pumps messages, so for a default command the 1000 steps
            ' last at least about one second.
            While MSComm1.BytesToRead < ReciveDataSize AndAlso SerialPort.CommandTimeOut > 0

                Threading.Thread.Sleep(1)
                Application.DoEvents()
                If SerialPort.CommandTimeOut = 0 Then
                    MSComm1.Close()
                    MSComm1.Open()
                    Exit While
                Else
                    SerialPort.CommandTimeOut -= 1
                End If


            End While

            ' SendDD5ResetSerialPortCommand has an empty body, so an empty reply simply returns
            ' CompalteDataWasNotRecived, which SendDD5Command retries.
            If MSComm1.BytesToRead = 0 Then

                SendDD5ResetSerialPortCommand()
                Return SendDD5CommandStatus.CompalteDataWasNotRecived
            Else
                If (MSComm1.BytesToRead < ReciveDataSize) Then
                    SerialPortStatus = "free"
                    Return SendDD5CommandStatus.CompalteDataWasNotRecived
                End If
            End If

            ' Reads exactly ReciveDataSize bytes into a buffer sized to what arrived. Later copies
            ' that reach past the end of this buffer raise an index error, which the Catch turns
            ' into Execption.
            ReDim ReciveBuffer(MSComm1.BytesToRead)
            MSComm1.Read(ReciveBuffer, 0, ReciveDataSize)



            If (IsStatusBuferValid(request.CommandCode, request.SubCommandCode, ReciveBuffer, CommandStauts) = False) Then
                Return SendDD5CommandStatus.InavlidChecksum
            End If
            ' Extra bytes beyond the expected length are discarded only after a reply passes
            ' validation.
            MSComm1.DiscardInBuffer()

            CommandStauts = GetUtiltyBufferMemberOffset(UtilityMemberInfo.Status)
            If ReciveBuffer(CommandStauts) <> 0 Then
                Return ReciveBuffer(CommandStauts)
            End If

            ' The copy works as on the USB path: header bytes first, then the 512 payload bytes
            ' from User_Data if the reply is longer than that offset plus 16.
            CommandStauts = GetUtiltyBufferMemberOffset(UtilityMemberInfo.User_Data)

            For i As Integer = 1 To CommandStauts
                UserBuffer(i - 1) = ReciveBuffer(0 + i - 1)
            Next

            If (ReciveDataSize > (CommandStauts + &H10)) Then
                For i As Integer = 1 To &H200
                    UserBuffer(i - 1) = ReciveBuffer(CommandStauts + i - 1)
                Next
            End If

            Return SendDD5CommandStatus.Success
        Catch ex As Exception
            Return SendDD5CommandStatus.Execption
        End Try


    End Function

#End Region

    ''' <summary>
    ''' Checks a reply in four steps and reports the first failure through status: a four-byte
    ''' signature at bytes 0 to 3, a 16-bit field at CheckSum1, a fixed byte at Constant_A5, then
    ''' the echoed command and sub-command. Every failure except the RebuildChannel/ReadBuffers swap
    ''' also shows a message box, which blocks the calling thread until it is closed.
    ''' </summary>
    Public Function IsStatusBuferValid(ByVal Command As Byte, ByVal SubCommand As Byte, ByVal Buffer As Byte(), ByRef status As Integer) As Boolean
        Dim offset As Integer
        Dim crc As Integer
        ' A signature mismatch is reported as InavlidChecksum, since the status enum has no
        ' separate code for it here.
        If ((Buffer(0) <> &H41) Or (Buffer(1) <> &H52) Or (Buffer(2) <> &H43) Or (Buffer(3) <> &H4F)) Then
            MsgBox("invalid 1")
            status = SendDD5CommandStatus.InavlidChecksum
            Return False
        End If
        ' Low byte first: bytes 0x25 and 0x01 give 0x25 + 0x01 × 0x100 = 0x125, the only accepted
        ' value.
        offset = GetUtiltyBufferMemberOffset(UtilityMemberInfo.CheckSum1)
        crc = Buffer(offset) + (Buffer(offset + 1) * &H100)
        If (crc <> &H125) Then
            MsgBox("invalid checksum")
            status = SendDD5CommandStatus.InavlidChecksum
            Return False
        End If
        ' The byte at the Constant_A5 offset must be 0x5A; the message also shows the command byte
        ' found in the reply.
        offset = GetUtiltyBufferMemberOffset(UtilityMemberInfo.Constant_A5)
        If (Buffer(offset) <> &H5A) Then

            crc = Buffer(offset)
            offset = GetUtiltyBufferMemberOffset(UtilityMemberInfo.Command)
            MsgBox("InavlidConstant_5A - " & crc & "   command in buffer: " & Buffer(offset))
            status = SendDD5CommandStatus.InavlidConstant_5A
            Return False

        End If

        ' The unit echoes the command and sub-command at LastCommand and the byte after it, and
        ' both must equal what was sent.
        offset = GetUtiltyBufferMemberOffset(UtilityMemberInfo.LastCommand)
        If ((Buffer(offset) <> Command) Or (Buffer(offset + 1) <> SubCommand)) Then
            status = SendDD5CommandStatus.InalidLastCommand
            ' A swap between RebuildChannel and ReadBuffers fails quietly with InalidLastCommand;
            ' SendDD5Command still retries it and shows its own message.
            If ((Command = MIVEZO_Commands.MIVEZO_RebuildChannel) AndAlso (Buffer(offset) = MIVEZO_Commands.MIVEZO_ReadBuffers)) Then
                Return False
            ElseIf ((Command = MIVEZO_Commands.MIVEZO_ReadBuffers) AndAlso (Buffer(offset) = MIVEZO_Commands.MIVEZO_RebuildChannel)) Then
                Return False
            Else
                status = SendDD5CommandStatus.InalidLastCommand
                MsgBox(String.Format("InalidLastCommand Current Command: {0} {1} Last Commad values: {2} {3} ", Command, SubCommand, Buffer(offset), Buffer(offset + 1)))
                Return False
            End If
        End If
        status = SendDD5CommandStatus.Success
        Return True
    End Function

    ''' <summary>
    ''' Sends DD5_Modify_Buffer_Value with the buffer type as sub-code, the size in byte 9, the
    ''' offset in bytes 10 to 11 and a 16-bit value in bytes 12 to 13, low byte first. For example,
    ''' offset 0x0123 and value 0x4567 become 0x23 0x01 0x67 0x45.
    ''' </summary>
    Public Function SaveDupliDiskBufferValue(ByVal BufferType As Buffers, ByVal offset As Integer, ByVal size As Byte, ByVal value As Integer)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_Modify_Buffer_Value
        request.SubCommandCode = BufferType
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        '###############################################
        CommandBuffer(9) = size

        ' offset and value must lie in 0 to 0xFFFF. Above that, or for a negative value, the shift
        ' by 8 exceeds 255, and the conversion to Byte throws OverflowException before anything is
        ' sent.
        CommandBuffer(10) = offset And &HFF
        CommandBuffer(11) = offset >> 8


        CommandBuffer(12) = value And &HFF
        CommandBuffer(13) = value >> 8


        '###############################################
        Return SendDD5Command(CommandBuffer, GlobalBuffer(0), 0)
    End Function


    ''' <summary>
    ''' Unlike SaveDupliDiskBufferValue, the sub-code is the save flag (True gives 1) and the buffer
    ''' type goes in byte 7. The value here is a full 32 bits.
    ''' </summary>
    Public Function ModifyDupliDiskBufferValue(ByVal SaveData As Boolean, ByVal BufferType As Buffers, ByVal offset As UShort, ByVal value As UInteger, ByVal Size As Byte)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_Modify_Buffer_Value
        request.SubCommandCode = Convert.ToByte(SaveData)
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = BufferType

        CommandBuffer(8) = request.Protocol

        CommandBuffer(9) = Size

        CommandBuffer(10) = offset And &HFF
        CommandBuffer(11) = offset >> 8

        ' Four bytes, low byte first, each masked so that no conversion can overflow: 0x12345678
        ' becomes 0x78 0x56 0x34 0x12.
        CommandBuffer(12) = value And &HFF
        CommandBuffer(13) = (value >> 8) And &HFF
        CommandBuffer(14) = (value >> 16) And &HFF
        CommandBuffer(15) = (value >> 24) And &HFF


        '###############################################
        Return SendDD5Command(CommandBuffer, GlobalBuffer(0), 0)
    End Function

#Region "DD5 Setup and SET General Utility Functions"
    ''' <summary>
    ''' Byte 7 carries the channel instead of the application byte. Byte 8 is left 0, because
    ''' SendDD5Command fills it from the device's protocol.
    ''' </summary>
    Public Function SetFactoryDefaultValues(ByVal setting As MIVEZO_SetFactoryValues_Sub, ByVal Channel As Byte)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_SetFactoryValues
        request.SubCommandCode = setting
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = Channel

        Return SendDD5Command(CommandBuffer, GlobalBuffer(0), 0)
    End Function

    ''' <summary>
    ''' Sends a generated block over one of the two USB transports without waiting for a reply; for
    ''' the other protocols nothing is sent. When no exception occurs, execution reaches End
    ''' Function and returns Integer's default 0, the Success value.
    ''' </summary>
    Public Function ProcessDD5ResetCommand(ByRef Command As Byte(), Optional ByVal LinarAddress As UInteger = 0) As Integer
        Dim CommandBlock(1024) As Byte
        Dim ReciveDataSize As Integer
        Dim PakgeSize As Integer
        Dim CommandStauts As Integer
        Dim GenarteCommandStaus As Integer
        Dim userbuffer(1024) As Byte
        Dim writebuffer(512) As Byte
        Dim TryCount As Integer = 10
        Dim request As New DD5Command
        request.CommandCode = Command(5)
        request.SubCommandCode = Command(6)
        request.Protocol = CType(Command(8), DD4ProtocolTransfer)

        Try
            ' The user buffer is all zeros and Nothing converts to a data length of 0, so the
            ' block carries only the header fields.
            GenarteCommandStaus = GenerateDD5CommandBlock(Command(0), CommandBlock(0), userbuffer(0), LinarAddress, Nothing)
            PakgeSize = CommandBlock(7) + CommandBlock(8) * 256 + &H10
            ReciveDataSize = CommandBlock(9) + CommandBlock(10) * 256

            Select Case request.Protocol
                Case DupliDisk5.DD4ProtocolTransfer.Usb_ElteRa
                    CommandStauts = ElteRaWriteToDevice(CommandBlock(0), PakgeSize)

                Case DupliDisk5.DD4ProtocolTransfer.usb_Storage
                    CommandStauts = SendElteRaCommandBuffer(mySysInfo.Devices(Command(4)).DevicePath, CommandBlock(0), PakgeSize)

            End Select


        Catch ex As Exception
            Return SendDD5CommandStatus.Execption
        End Try
    End Function

#End Region

#Region "Duplicator Information Functions"
    ''' <summary>
    ''' Addresses device index 0 through byte 4. Its result is ignored, and Application.Exit runs
    ''' whether or not the reboot command succeeded.
    ''' </summary>
    Public Function RebootMyDupliDisk(ByVal Device As Byte)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_Reboot
        request.SubCommandCode = 0
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(8) = request.Protocol
        '###############################################
        SendDD5Command(CommandBuffer, GlobalBuffer(0), 0)
        Application.Exit()
    End Function


    ''' <summary>
    ''' Positional buffer codes: ReadBuffer and SaveDupliDiskBufferValue use them as the sub-code,
    ''' and ModifyDupliDiskBufferValue puts them in byte 7.
    ''' </summary>
    Public Enum Buffers
        Configuration
        RaidArray
        FlashMem
        DupliPtr
        Registers
        ReadChunks
        WriteChunks
        Memory
        RealTimeClockInfo
    End Enum

    ''' <summary>
    ''' Index goes into both byte 2 (port) and byte 4. Byte 4 also selects which mySysInfo.Devices
    ''' entry decides the transport. Buffer receives 512 bytes.
    ''' </summary>
    Public Function ReadBuffer(ByVal BufferType As Buffers, ByRef Buffer As Byte, Optional ByVal Index As Byte = 0) As Integer
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_ReadBuffers
        request.SubCommandCode = CType(BufferType, Integer)
        request.Aplication = 0
        request.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0
        request.Port = Index 'masterSlave

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = Index
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol
        '###############################################
        Return SendDD5Command(CommandBuffer, Buffer, 0)
    End Function
#End Region

#Region "SPI Functions"
    ''' <summary>
    ''' offset and Length become the linear address and data length given to
    ''' GenerateDD5CommandBlock. ReadEnvInformation calls this with 512-byte reads.
    ''' </summary>
    Public Function SPIFunctions(ByVal RequestType As DD5_SPIFunctions_Sub, ByRef Buffer As Byte, ByVal offset As UInteger, ByVal Length As UInteger) As Integer
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_Spi_Functios
        request.SubCommandCode = RequestType
        request.Aplication = 0
        request.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0
        request.Port = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol
        '###############################################
        Return SendDD5Command(CommandBuffer, Buffer, offset, Length)
    End Function
#End Region

#Region "Flash Upgarde Functions"
    ''' <summary>
    ''' Fills byte 9 with the save flag, bytes 12 to 15 with DataSize low byte first, and byte 20
    ''' with the flash area type. offset becomes the linear address, while the data length passed on
    ''' stays 0.
    ''' </summary>
    Public Function FlashFunctions(ByVal RequestType As DD5_FlashSupports_Sub, ByRef Buffer As Byte, ByVal offset As UInteger, ByVal DataSize As UInteger, ByVal FlashAreaType As FlashAreaType, Optional ByVal save As Boolean = False) As Integer
        Dim status As Integer
        Dim CommandBuffer(20) As Byte
        Dim request As New DD5Command()
        Try
            request.CommandCode = MIVEZO_Commands.MIVEZO_FlashSupports
            request.SubCommandCode = RequestType
            request.Aplication = 0
            request.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
            request.Adapter = 0
            request.Port = 0

            CommandBuffer(0) = request.Adapter
            CommandBuffer(1) = request.Channel
            CommandBuffer(2) = request.Port
            CommandBuffer(3) = request.Volume
            CommandBuffer(4) = request.DeviceIndex
            CommandBuffer(5) = request.CommandCode
            CommandBuffer(6) = request.SubCommandCode
            CommandBuffer(7) = request.Aplication
            CommandBuffer(8) = request.Protocol
            CommandBuffer(9) = Convert.ToByte(save)
            CommandBuffer(12) = DataSize And &HFF
            CommandBuffer(13) = (DataSize >> 8) And &HFF
            CommandBuffer(14) = (DataSize >> 16) And &HFF
            CommandBuffer(15) = (DataSize >> 24) And &HFF
            CommandBuffer(20) = FlashAreaType

        Catch ex As Exception
            MsgBox("FlashFunctions...(1)" & ex.Message)
        End Try
        ' If SendDD5Command throws, status keeps its initial 0, so the caller receives 0 after the
        ' message box.
        Try
            status = SendDD5Command(CommandBuffer, Buffer, offset)
        Catch ex As Exception
            MsgBox("FlashFunctions...(2)" & ex.Message)
        End Try
        Return status
    End Function
#End Region

#Region "Upload File From Pc Functions"
    ''' <summary>
    ''' Like FlashFunctions without the save flag or area byte, but DataSize is also passed on as
    ''' the data length for the block.
    ''' </summary>
    Public Function UpLoadFunctions(ByVal RequestType As DD5_UpLoadFiles_Sub_Functions, ByRef Buffer As Byte, ByVal offset As UInteger, ByVal DataSize As UInteger) As Integer
        Dim CommandBuffer(20) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_UpLoadFiles_Functions
        request.SubCommandCode = RequestType
        request.Aplication = 0
        request.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
        request.Adapter = 0
        request.Port = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        CommandBuffer(12) = DataSize And &HFF
        CommandBuffer(13) = (DataSize >> 8) And &HFF
        CommandBuffer(14) = (DataSize >> 16) And &HFF
        CommandBuffer(15) = (DataSize >> 24) And &HFF
        Return SendDD5Command(CommandBuffer, Buffer, offset, DataSize)
    End Function
#End Region

#Region "DupliDisk Board Functions"

    ''' <summary>
    ''' Sends MIVEZO_ScanChannel; on the serial path that returns Success after one second without
    ''' reading a reply.
    ''' </summary>
    Public Function ScanAdapter(ByRef Buffer As Byte, Optional ByVal Adapter As Byte = 0)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_ScanChannel
        request.SubCommandCode = 0
        request.Aplication = 0
        request.Protocol = DupliDisk5.DD4ProtocolTransfer.Serial_Port
        request.Adapter = Adapter
        request.Port = 0

        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, Buffer, 0)
    End Function


#End Region

#Region "Dupliadisk General Usage"
    ''' <summary>
    ''' The drive's adapter, channel and port fill bytes 0 to 2, and the sub-code stays 0.
    ''' </summary>
    Public Function ReadDiskData(ByVal drive As DiskDrive, ByRef Buffer As Byte) As Integer
        Dim CommandBuffer(32) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_Read_DiskData
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port

        CommandBuffer(0) = drive.ElteRaInfo.Adapter
        CommandBuffer(1) = drive.ElteRaInfo.Channel
        CommandBuffer(2) = drive.ElteRaInfo.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, Buffer, 0)
    End Function
    ''' <summary>
    ''' The reply lands in a local 513-byte buffer that is dropped on return, so callers get only
    ''' the status.
    ''' </summary>
    Public Function ElteRaControl(ByVal CommandCode As MIVEZO_Commands, ByVal subCode As Byte, ByRef Device As AdapterChanelPort) As Object
        Dim CommandBuffer(16) As Byte
        Dim Buffer(512) As Byte
        Dim request As New DD5Command
        request.CommandCode = CommandCode
        request.SubCommandCode = subCode
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = Device.Adapter
        request.Channel = Device.Channel
        request.Port = Device.Port


        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol


        Return SendDD5Command(CommandBuffer, Buffer(0), 0)

    End Function
    ''' <summary>
    ''' Built exactly like ElteRaControl; only the status comes back.
    ''' </summary>
    Public Function EzDiagnostic(ByVal CommandCode As MIVEZO_Commands, ByVal subCode As Byte, ByRef Device As AdapterChanelPort) As Object
        Dim CommandBuffer(16) As Byte
        Dim Buffer(512) As Byte
        Dim request As New DD5Command
        request.CommandCode = CommandCode
        request.SubCommandCode = subCode
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Adapter = Device.Adapter
        request.Channel = Device.Channel
        request.Port = Device.Port


        CommandBuffer(0) = request.Adapter
        CommandBuffer(1) = request.Channel
        CommandBuffer(2) = request.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol


        Return SendDD5Command(CommandBuffer, Buffer(0), 0)
    End Function
#End Region
#Region "Partition Function"
    ''' <summary>
    ''' Shared, so it creates its own DupliDisk5 to send with. Any nonzero status, from the
    ''' transport or the unit, is returned as -1, and 0 means Buffer, which needs at least 512
    ''' bytes, holds the reply.
    ''' </summary>
    Public Shared Function ReadDeviceDescriptorInfo(ByVal Device As Byte, ByVal Adapter As Byte, ByVal Channel As Byte, ByVal Potr As Byte, ByRef Buffer() As Byte)
        Dim CommandBuffer(16) As Byte

        Dim Request As New DD5Command
        Request.Adapter = Adapter
        Request.Channel = Channel
        Request.Port = Potr
        Request.CommandCode = MIVEZO_Commands.DD5_Get_Adapter_Channel_Port_Information
        Request.SubCommandCode = DD5_Get_Backup_Device_Port_Information_Sub.Partitions

        CommandBuffer(0) = Request.Adapter
        CommandBuffer(1) = Request.Channel
        CommandBuffer(2) = Request.Port
        CommandBuffer(3) = Request.Volume
        CommandBuffer(4) = Request.DeviceIndex
        CommandBuffer(5) = Request.CommandCode
        CommandBuffer(6) = Request.SubCommandCode
        CommandBuffer(7) = Request.Aplication
        CommandBuffer(8) = Request.Protocol

        Dim Ddupli As New DupliDisk5

        Dim status As Integer
        status = Ddupli.SendDD5Command(CommandBuffer, Buffer(0), 0)

        If status <> 0 Then
            Return -1
        End If


        Return status
    End Function
    ''' <summary>
    ''' Sends MIVEZO_RebuildChannel with Cancel_Specific_Port for the drive's adapter, channel and
    ''' port; ElteRaCancelPortDupication below sends the same bytes.
    ''' </summary>
    Public Function ElteRaCancelRebuilding(ByVal drive As DiskDrive)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_RebuildChannel
        request.SubCommandCode = DD5_RebuildChannel_Sub.Cancel_Specific_Port
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Port = drive.ElteRaInfo.Port

        CommandBuffer(0) = drive.ElteRaInfo.Adapter
        CommandBuffer(1) = drive.ElteRaInfo.Channel
        CommandBuffer(2) = drive.ElteRaInfo.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, GlobalModeul.Buffer(0), 0)
    End Function
    Public Function ElteRaCancelPortDupication(ByVal drive As DiskDrive)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.MIVEZO_RebuildChannel
        request.SubCommandCode = DD5_RebuildChannel_Sub.Cancel_Specific_Port
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Port = drive.ElteRaInfo.Port

        CommandBuffer(0) = drive.ElteRaInfo.Adapter
        CommandBuffer(1) = drive.ElteRaInfo.Channel
        CommandBuffer(2) = drive.ElteRaInfo.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, GlobalModeul.Buffer(0), 0)
    End Function
    ''' <summary>
    ''' Same layout as the rebuild cancel, but with DD5_EreaseDrives, so erasing on that one port is
    ''' cancelled.
    ''' </summary>
    Public Function ElteRaCancelPortErasing(ByVal drive As DiskDrive)
        Dim CommandBuffer(16) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_EreaseDrives
        request.SubCommandCode = DD5_EreaseChannel_Sub.Cancel_Specific_Port
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port
        request.Port = drive.ElteRaInfo.Port

        CommandBuffer(0) = drive.ElteRaInfo.Adapter
        CommandBuffer(1) = drive.ElteRaInfo.Channel
        CommandBuffer(2) = drive.ElteRaInfo.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = request.SubCommandCode
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, GlobalModeul.Buffer(0), 0)
    End Function
    ''' <summary>
    ''' UsrRequest becomes the sub-code, normally a DD5_Device_Specific_Request_Sub value: 1 shows
    ''' and 2 hides the device.
    ''' </summary>
    Public Function SetDeviceSpecificRequest(ByVal drive As DiskDrive, ByVal UsrRequest As Byte) As Integer
        Dim CommandBuffer(32) As Byte
        Dim request As New DD5Command
        request.CommandCode = MIVEZO_Commands.DD5_Device_Specific_Request
        request.Aplication = 0
        request.Protocol = DD4ProtocolTransfer.Serial_Port


        CommandBuffer(0) = drive.ElteRaInfo.Adapter
        CommandBuffer(1) = drive.ElteRaInfo.Channel
        CommandBuffer(2) = drive.ElteRaInfo.Port
        CommandBuffer(3) = request.Volume
        CommandBuffer(4) = request.DeviceIndex
        CommandBuffer(5) = request.CommandCode
        CommandBuffer(6) = UsrRequest
        CommandBuffer(7) = request.Aplication
        CommandBuffer(8) = request.Protocol

        Return SendDD5Command(CommandBuffer, GlobalBuffer(0), 0)
    End Function
#End Region
#Region "DuplicDisk-5 Env Functions"
    ''' <summary>
    ''' Read-modify-write of the env list at the given flash offset. The entry match is a
    ''' case-insensitive substring test, so any entry containing the word counts, and only the first
    ''' such entry is removed before the new one is appended.
    ''' </summary>
    Public Sub ClearUpgardeFlashFromEnv(ByVal offset As UInteger)
        Dim Envlist As New List(Of String)
        ReadEnvInformation(Envlist, offset)
        'find and remove bootfromupgrade variable
        For Each env As String In Envlist
            If env.ToLower.Contains("bootfromupgrade") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next
        'Add bootfromupgrade=no
        Envlist.Add("bootfromupgrade=no")
        SaveEnvInformation(Envlist, offset)
    End Sub

    ''' <summary>
    ''' Removes only the first entry containing bootfromflash. An existing bootfromdisk entry is
    ''' kept, so the list can end up with two of them.
    ''' </summary>
    Public Sub SetBootPathFromDisk(ByVal offset As UInteger)
        Dim Envlist As New List(Of String)
        ReadEnvInformation(Envlist, offset)

        For Each env As String In Envlist
            'find and remove bootfromflash variable
            If env.ToLower.Contains("bootfromflash") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next
        'Add bootfromdisk=yes
        Envlist.Add("bootfromdisk=yes")
        SaveEnvInformation(Envlist, offset)
    End Sub
    Public Sub SetBootPathFromFlash_base(ByVal offset As UInteger)
        Dim Envlist As New List(Of String)
        ReadEnvInformation(Envlist, offset)

        ' Removes one entry, whichever of bootfromflash or bootfromdisk comes first. If both are
        ' present, the later one stays.
        For Each env As String In Envlist
            'find and remove bootfromflash or bootfromdisk variable
            If env.ToLower.Contains("bootfromflash") = True Then
                Envlist.Remove(env)
                Exit For
            ElseIf env.ToLower.Contains("bootfromdisk") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next
        For Each env As String In Envlist
            'find and remove boot from upgrade variable
            If env.ToLower.Contains("bootfromupgrade") = True Then

                Envlist.Remove(env)
                Exit For
            End If
        Next
        'Add bootfromflash=yes
        Envlist.Add("bootfromflash=yes")
        SaveEnvInformation(Envlist, offset)
    End Sub
    ''' <summary>
    ''' Removes one entry each for bootfromflash, bootfromdisk and bootfromupgrade, then appends yes
    ''' for both flash and upgrade.
    ''' </summary>
    Public Sub SetBootPathFromFlash_upgarde(ByVal offset As UInteger)
        Dim Envlist As New List(Of String)
        ReadEnvInformation(Envlist, offset)
        For Each env As String In Envlist
            'find and remove bootfromflash variable
            If env.ToLower.Contains("bootfromflash") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next

        For Each env As String In Envlist
            'find and remove bootfromdisk variable
            If env.ToLower.Contains("bootfromdisk") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next

        For Each env As String In Envlist
            'find and remove bootfromupgrade variable
            If env.ToLower.Contains("bootfromupgrade") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next


        'Add bootfromflash=yes and bootfromupgrade=yes
        Envlist.Add("bootfromflash=yes")
        Envlist.Add("bootfromupgrade=yes")
        SaveEnvInformation(Envlist, offset)
    End Sub
    ''' <summary>
    ''' Mirror of ClearUpgardeFlashFromEnv, appending bootfromupgrade=yes instead.
    ''' </summary>
    Public Sub SetUpgardeFlashFromEnv(ByVal offset As UInteger)
        Dim Envlist As New List(Of String)
        Dim envstring As String
        ReadEnvInformation(Envlist, offset)
        For Each env As String In Envlist
            If env.ToLower.Contains("bootfromupgrade") = True Then
                Envlist.Remove(env)
                Exit For
            End If
        Next

        'Add bootfromupgrade=yes
        Envlist.Add("bootfromupgrade=yes")
        envstring = ""
        For Each env As String In Envlist
            envstring = envstring & env
        Next
        SaveEnvInformation(Envlist, offset)
    End Sub
    ''' <summary>
    ''' Fills the caller's list in place: ByVal passes the list reference, so Clear and Add change
    ''' the caller's object. offset is a copy, so advancing it does not move the caller's value.
    ''' </summary>
    Public Sub ReadEnvInformation(ByVal EnvironmentInfo As List(Of String), ByVal offset As UInteger)
        Dim Status As Integer
        Dim buffer(&H1000) As Byte
        Dim EnvSize As UInteger
        Dim Ddupli As New DupliDisk5
        Dim EvnString As String = ""
        Dim Index As Integer
        Dim TotalSize As Integer
        TotalSize = 0
        EnvironmentInfo.Clear()
        ' Reads 8 × 512 = 4096 bytes from SPI flash into a 4097-byte buffer; the status of each
        ' read is not checked.
        For j As Integer = 1 To 8
            Status = Ddupli.SPIFunctions(DD5_SPIFunctions_Sub.ReadSegment, buffer((j - 1) * 512), offset, 512)
            offset += &H200
        Next

        EnvSize = ConvertToLong(buffer(0), buffer(1), buffer(2), buffer(3))

        ' Entries start at byte 4, after the 4-byte size field. Bytes "a=1\0b=2\0\0" give ["a=1",
        ' "b=2"]: each NUL ends an entry, and a second NUL right after it ends the list.
        For Index = 4 To buffer.Length - 3
            EvnString = EvnString & Convert.ToChar(buffer(Index))
            If buffer(Index + 1) = 0 Then
                EnvironmentInfo.Add(EvnString)
                TotalSize = TotalSize + EvnString.Length + 1
                If buffer(Index + 2) = 0 Then Exit For
                EvnString = ""
                ' Changing a For variable in VB changes the next iteration, so this skips the NUL
                ' just consumed. If byte 4 is already 0, that NUL is read as a character, and a
                ' one-character entry is added when byte 5 is also 0.
                Index += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Shows size bytes as 16-bit words, high byte first and without zero padding: bytes 0x34 0x12
    ''' print as 1234, but 0x05 0x0A print as A5. It puts 16 words on a line and an extra line break
    ''' every 256 words. buffer must hold at least size bytes.
    ''' </summary>
    Public Sub DisplayBuffer(ByVal Title As String, ByRef buffer As Byte(), Optional ByVal size As Integer = 512)
        Dim hx1, hx2 As Integer
        Dim Msg As String = Title & vbCrLf
        Dim cc As Integer = 0
        Dim c4 As Integer = 0

        For i As Double = 0 To (size / 2) - 1
            hx1 = buffer(i * 2 + 1)
            hx2 = buffer(i * 2)
            Msg = Msg & Hex(hx1) & Hex(hx2) & " "
            cc += 1
            If cc = 16 Then
                Msg = Msg & vbCrLf
                cc = 0
            End If
            c4 += 1
            If c4 = 256 Then
                Msg = Msg & vbCrLf
                c4 = 0
            End If
        Next
        MsgBox(Msg)
    End Sub
    ''' <summary>
    ''' Writes the list as NUL-terminated strings from byte 4 of a zeroed 4096-byte image, after the
    ''' 4-byte size field that ReadEnvInformation skips. It sends the image in 8 chunks of 512 to
    ''' the env area, then repeats chunk 0 with save set to True.
    ''' The text must fit in 4092 bytes (one byte per character plus one per entry), and every
    ''' character must be below 256 for Convert.ToByte.
    ''' </summary>
    Public Sub SaveEnvInformation(ByVal EnvironmentInfo As List(Of String), ByVal startoffset As UInteger)
        Dim Status As Integer
        Dim buffer() As Byte
        Dim Ddupli As New DupliDisk5
        Dim CurrString As String
        Dim Index As Integer
        Dim SingleByte As Char
        Dim CurrSize As Integer
        Dim Count As Integer
        Dim ValidCrc As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim pointer As Integer
        ReDim buffer(&H1000 - 1)

        For i = 0 To buffer.Length - 1
            buffer(i) = &H0
        Next

        CurrSize = 4
        Count = 0
        For Each CurrString In EnvironmentInfo
            Count = Count + 1
            For Index = 0 To CurrString.Length - 1
                SingleByte = Convert.ToChar(CurrString.Substring(Index, 1))
                buffer(CurrSize) = Convert.ToByte(SingleByte)
                CurrSize = CurrSize + 1
            Next Index
            buffer(CurrSize) = 0
            CurrSize = CurrSize + 1
        Next
        ' Stores CurrSize - 4, the text bytes including each entry's NUL, in BitConverter's
        ' machine byte order: "a=1" and "b=2" give 8. The second NUL that ReadEnvInformation stops
        ' on comes from the zero-filled rest of the image.
        BitConverter.GetBytes(CurrSize - 4).CopyTo(buffer, 0)

        pointer = startoffset

        ValidCrc = False
        ' The return status of each of the eight writes is overwritten without being checked.
        For j = 1 To 8
            Status = Ddupli.FlashFunctions(DD5_FlashSupports_Sub.SaveEnv, buffer((j - 1) * 512), pointer, 512, FlashAreaType.Base_Flash_Area_Env)
            pointer += 512
        Next

        Status = Ddupli.FlashFunctions(DD5_FlashSupports_Sub.SaveEnv, buffer(0), startoffset, 512, FlashAreaType.Base_Flash_Area_Env, True)
    End Sub

    Public Sub ResetSerialPort()
        SendDD5ResetSerialPortCommand()
    End Sub

    ''' <summary>
    ''' Prefixes the text with "Error - " and appends the code: 36 gives "Error - Utility command is
    ''' not supported(36)", and an unlisted 62 gives "Error - Undefine error code(62)".
    ''' </summary>
    Public Function GetDD4ErrorType(ByVal errorcode As Integer) As String
        Dim ErrorMessage As String = "Undefine error code"
        Select Case errorcode
            Case DD4ErrorCodes.Err_UtilityCommandError
                ErrorMessage = "Utility command failed"
            Case DD4ErrorCodes.Err_UtilityCommandNotSupported
                ErrorMessage = "Utility command is not supported"
            Case DD4ErrorCodes.Err_UtilitySubCommandNotSupported
                ErrorMessage = "Utility  subcommand is not supported"
            Case DD4ErrorCodes.Err_FlashUpgradeFailure
                ErrorMessage = "Flash upgrade failed"
            Case DD4ErrorCodes.Err_CommandBlockChecksumError
                ErrorMessage = "Command block bad checksum"
            Case DD4ErrorCodes.Err_CommandBlockConstantError
                ErrorMessage = "Command block missing constant"
            Case DD4ErrorCodes.Err_CommandBlockParameterError
                ErrorMessage = "No logs to retrive"
            Case DD4ErrorCodes.Err_CommandBlockDataNotValid
                ErrorMessage = "log buffer is invalid"
            Case DD4ErrorCodes.Err_TagetIsSmaller
                ErrorMessage = "The Target Drive must be equal or larger then The Source Drive"
            Case DD4ErrorCodes.Err_WrongUpgradeFile
                ErrorMessage = "Incorrect upgrade file"
            Case DD4ErrorCodes.Msg_MustBePowerCycle
                ErrorMessage = "The Computer must be shutdown and restarted to continue." & vbCrLf & "    Once restarted, rerun the firmware upgarde again."
                Return ErrorMessage
        End Select
        ErrorMessage = "Error - " & ErrorMessage & "(" & errorcode & ")"
        Return ErrorMessage
    End Function
#End Region

End Class
