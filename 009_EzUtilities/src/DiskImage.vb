''' <summary>
''' Describes a disk-imaging request as fixed-layout bytes and sends it, with a progress callback,
''' to the native EzImage engine. ImageDrive fills a Backup request with RefreshDisk set, serializes
''' it through GetByte, and passes the buffer's first element by reference together with the two
''' disks' symbolic names. The engine's integer result becomes an EzImageStatus. SetByte reads the
''' same layout back into the fields.
''' </summary>
Public Class DiskImage
    Public Structure EzWatchParameters
        Public Pause As Byte
        Public StopWatching As Byte
        Public GlobalErease As Byte
        Public EraesetDeleteFiles As Byte
    End Structure
    Public Structure ImageRequestParameters
        Public Logging As Byte
        Public EreaseClipingRecord As Byte
        Public EzWatch As EzWatchParameters
        Public FunctionType As SOLROTIA.DataType.Enums.RequestType 'Specify Function To Preform
        Public BackupMode As SOLROTIA.DataType.Enums.BackupModes  'Specify Backup Mode
        Public RefreshDisk As Byte 'Update Disk
        Public Application As Byte 'StoAger or EzWatcher
        Public Compresion As Byte 'EzomProCompresed / EzomProRaw
        Public OldDataSnapShot As Byte
        Public NewDataSnapShot As Byte
        Public DeleteSnapFileAfterMerging As Byte
        Public SnapFileEzLogs As Byte
        Public RestoreType As Byte '0 Compresed 1 Raw
        Public Reserved() As Byte

        ''' <summary>
        ''' Returns a 32-byte array in which only bytes 0 to 9 are written, in field order, and the
        ''' rest stay zero. Logging, EreaseClipingRecord, EzWatch and Reserved are not serialized.
        ''' </summary>
        Public Function GetByte() As Byte()
            Dim TheByte() As Byte
            ReDim TheByte(31)

            '0
            TheByte(0) = Me.FunctionType
            ' Enum fields are narrowed to Byte here, so an enum value above 255 raises an
            ' overflow.
            TheByte(1) = Me.BackupMode
            TheByte(2) = Me.RefreshDisk
            TheByte(3) = Me.Application
            TheByte(4) = Me.Compresion
            TheByte(5) = Me.OldDataSnapShot
            TheByte(6) = Me.NewDataSnapShot
            TheByte(7) = Me.DeleteSnapFileAfterMerging
            TheByte(8) = Me.SnapFileEzLogs
            TheByte(9) = Me.RestoreType
            Return TheByte
        End Function
        Public Sub SetByte(ByVal Input() As Byte)
            ' Input shorter than 23 bytes leaves every field unchanged without any error, even
            ' though only bytes 0 to 9 are read.
            If Input.Length < 23 Then Exit Sub 'data corrup to short

            Me.FunctionType = Input(0)
            Me.BackupMode = Input(1)
            Me.RefreshDisk = Input(2)
            Me.Application = Input(3)
            Me.Compresion = Input(4)
            Me.OldDataSnapShot = Input(5)
            Me.NewDataSnapShot = Input(6)
            Me.DeleteSnapFileAfterMerging = Input(7)
            Me.SnapFileEzLogs = Input(8)
            Me.RestoreType = Input(9)

        End Sub
    End Structure

    Public Declare Function DuplicateDiskData_B Lib "EzImage" ( _
    ByRef Reqest As Byte, _
    ByVal callback As ImagingProgressCallback, _
    ByVal source As String, _
    ByVal destination As String, _
    ByVal guid As System.Guid) As Integer


    ''' <summary>
    ''' CancelOperation is ByRef, so a value the callback writes to it is seen by the native caller.
    ''' </summary>
    Delegate Sub ImagingProgressCallback( _
        ByVal percent As Byte, _
        ByVal volume As Byte, _
        ByVal RequestType As Byte, _
        ByVal Phase As Byte, _
        ByVal ImageType As Byte, _
        ByRef CancelOperation As Byte)

    ''' <summary>Copies the source disk onto the target disk through the engine, reporting to callback.</summary>
    Public Shared Function ImageDrive(ByVal source As SOLROTIA.DataType.DiskDrive, ByVal target As SOLROTIA.DataType.DiskDrive, ByVal callback As ImagingProgressCallback) As SOLROTIA.DataType.Enums.EzImageStatus
        Dim request As New ImageRequestParameters
        request.FunctionType = SOLROTIA.DataType.Enums.RequestType.Backup
        request.RefreshDisk = 1
        Dim buffer As Byte() = request.GetByte()
        Dim result As Integer = DuplicateDiskData_B(buffer(0), callback, source.SymbolicName, target.SymbolicName, Guid.Empty)
        ' Zero is mapped to SUCCESS_IMAGED. Any other code is cast directly, so a code with no
        ' matching enum member still comes back as its number.
        If result = 0 Then Return SOLROTIA.DataType.Enums.EzImageStatus.SUCCESS_IMAGED
        Return CType(result, SOLROTIA.DataType.Enums.EzImageStatus)
    End Function

End Class
