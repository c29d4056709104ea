' Packs a drive's backup state into a fixed 512-byte signature block and moves that block to and
' from storage. The block is reached either through a native library by drive index or as a file
' at a volume root. EzBackupSignature holds the state as public fields; WriteToDrive runs
' Serialize to put each field at a fixed offset, add a 16-bit byte-sum checksum and a closing
' marker, then hands the buffer to the native write or to WriteSignatureFile. ReadFromDrive takes
' the reverse path, filling a buffer from the native read or ReadSignatureFile and passing it to
' Deserialize. The shared helpers convert booleans, strings and dates to and from fixed-width byte
' fields, and the file paths clear the read-only and hidden attributes before opening the file and
' set them again after. Initialize must run first: until it does, the validity flag is False and
' Serialize yields an all-zero block.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Partial Public Class Signature

#Region " Class Constants "

    ''' <summary>
    ''' Name of the signature file; GetSignatureFilePath appends it directly to the volume string
    ''' with no separator.
    ''' </summary>
    Public Const SignatureFile As String = "ezbackupsignature"
    ''' <summary>
    ''' Text written after the block in each signature file; ReadSignatureFile takes only the first
    ''' 512 bytes, so this tail never reaches Deserialize.
    ''' </summary>
    Private Const SignatureFileEpilogue As String = vbCrLf & vbCrLf & vbCrLf & "This file is used by the EzBackup application." & vbCrLf & _
                                              "Please do not remove or tamper with this file."
    ''' <summary>
    ''' Exposed as CurrentFormatVersion and written big-endian into bytes 6 and 7; for 4 those bytes
    ''' are 0x00 and 0x04.
    ''' </summary>
    Private Const SIGNATURE_FORMAT_VERSION As Integer = 4
    ''' <summary>
    ''' Width of a flag written by CopyBoolFlag2AsciiBuffer.
    ''' </summary>
    Public Const FlagBytesLength As Integer = 2
    ''' <summary>
    ''' Result codes of the helpers here; a native call counts as succeeding only when it returns
    ''' SUCCESS.
    ''' </summary>
    Public Const SUCCESS As Integer = 0
    Public Const FAILURE As Integer = 1
    ''' <summary>
    ''' Width of a packed date: second, minute, hour, day, month and year, one byte each.
    ''' </summary>
    Private Const DateBytesLength As Integer = 6

#End Region

#Region " DLL Imports "

    ''' <summary>
    ''' Fills the caller's array with the stored block for the given drive index; the array is
    ''' marshalled both ways so the native side can write into it.
    ''' </summary>
    <DllImport("EzDupliwin.dll", EntryPoint:="GetSigBuffer", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
        Private Shared Function ReadSignatureBlock(<[In](), Out()> ByVal sigBuffer As Byte(), Optional ByVal drive_index As Integer = -1) As Integer
    End Function

    ''' <summary>
    ''' Stores the caller's serialized block for the given drive index; WriteToDrive passes its
    ''' return value straight back.
    ''' </summary>
    <DllImport("EzDupliwin.dll", EntryPoint:="SetEzbSigBuffer", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
        Private Shared Function WriteSignatureBlock(<[In](), Out()> ByVal sigBuffer As Byte(), Optional ByVal drive_index As Integer = -1) As Integer
    End Function

    ''' <summary>
    ''' Clears the stored block for the given drive index; ClearFromDrive returns its result
    ''' unchanged.
    ''' </summary>
    <DllImport("EzDupliwin.dll", EntryPoint:="ClearEzbSig", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
        Private Shared Function ClearSignatureBlock(ByVal drive_index As Integer) As Integer
    End Function

    ''' <summary>
    ''' Native debug hook that prints the stored block to standard output.
    ''' </summary>
    <DllImport("EzDupliwin.dll", EntryPoint:="Dbg_PrintSignature", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
        Private Shared Function PrintSignatureBlockToStdOut() As Integer
    End Function

    ''' <summary>
    ''' When True, the file read, write and delete paths log a progress line before they act.
    ''' </summary>
    Public Shared m_TestDebug As Boolean = False

#End Region

#Region " Shared Methods "

    ''' <summary>
    ''' Only the three app types with a matching product type are mapped; every other value,
    ''' including InitDriveMode and Not_Yet_Set, becomes Any. IM and EzMigration share ImageOnly's
    ''' value, so they map to IM as well.
    ''' </summary>
    Public Shared Function AppType2ProductType(ByVal app_type As EzbAppType) As DataTypes.EzBackupProductType
        If app_type = EzbAppType.ImageOnly Then
            Return DataTypes.EzBackupProductType.IM
        ElseIf app_type = EzbAppType.Full Then
            Return DataTypes.EzBackupProductType.Full
        ElseIf app_type = EzbAppType.StandAlone Then
            Return DataTypes.EzBackupProductType.SA
        Else
            Return DataTypes.EzBackupProductType.Any
        End If
    End Function

    ''' <summary>
    ''' Joins volume and file name directly, so the volume must already end in a separator: "E:\"
    ''' gives "E:\ezbackupsignature". An empty or Nothing volume yields an empty path, which the
    ''' callers check before touching any file.
    ''' </summary>
    Private Shared Function GetSignatureFilePath(ByVal drive_volume As String) As String
        If drive_volume = "" Then
            Return String.Empty
        End If
        Return drive_volume & SignatureFile
    End Function

    'Note: *Not* thread safe. Make sure to wrap the call to this method in Try / Catch
    '      in case the file is being modified by another thread.
    Public Function GetSignatureFileCreatedTime(ByVal drive_volume As String) As System.DateTime
        ' Returns Date.MinValue when the volume is empty or no signature file exists, so callers
        ' test for MinValue rather than handle a missing-file case.
        Dim create_date As System.DateTime = Date.MinValue
        Dim sigFilePath As String = GetSignatureFilePath(drive_volume)
        If sigFilePath <> "" Then
            If FSys.FileExists(sigFilePath) Then
                create_date = FSys.GetFile(sigFilePath).DateCreated
            End If
        End If
        Return create_date
    End Function

    'Note: *Not* thread safe. Make sure to wrap the call to this method in Try / Catch
    '      in case the file is being modified by another thread.
    Public Function GetSignatureFileLastModifiedTime(ByVal drive_volume As String) As System.DateTime
        ' Same fallback as the created time: Date.MinValue means no path or no file.
        Dim modified_date As System.DateTime = Date.MinValue
        Dim sigFilePath As String = GetSignatureFilePath(drive_volume)
        If sigFilePath <> "" Then
            If FSys.FileExists(sigFilePath) Then
                modified_date = FSys.GetFile(sigFilePath).DateLastModified
            End If
        End If
        Return modified_date
    End Function

    ''' <summary>
    ''' Adds read-only and hidden to the attributes the file already has; a missing file is left
    ''' alone.
    ''' </summary>
    Private Shared Sub LockSignatureFile(ByVal sig_file_path As String)
        Dim file_attr As FileAttributes
        If FSys.FileExists(sig_file_path) Then
            file_attr = File.GetAttributes(sig_file_path)
            File.SetAttributes(sig_file_path, file_attr Or (FileAttributes.ReadOnly Or FileAttributes.Hidden))
        End If
    End Sub

    ''' <summary>
    ''' Removes only read-only and hidden, keeps every other attribute, and skips the write when
    ''' neither is set.
    ''' </summary>
    Public Shared Sub UnlockSignatureFile(ByVal sig_file_path As String)
        Dim file_attr As FileAttributes
        If FSys.FileExists(sig_file_path) Then
            file_attr = File.GetAttributes(sig_file_path)
            If (file_attr And FileAttributes.ReadOnly) <> 0 OrElse (file_attr And FileAttributes.Hidden) <> 0 Then
                File.SetAttributes(sig_file_path, file_attr And Not (FileAttributes.ReadOnly Or FileAttributes.Hidden))
            End If
        End If
    End Sub

    Public Shared Sub CopyBoolFlag2AsciiBuffer(ByVal flag As Boolean, ByVal buffer As Byte(), ByVal start As Integer)
        Dim bytes As Byte() = New Byte(1) {}
        bytes.Initialize()
        If flag Then
            ' The set pattern is 0xA5 then 0x5A; False writes two zero bytes.
            bytes(0) = &HA5
            bytes(1) = &H5A
        End If
        ' Always writes two bytes at start, so buffer must have room for both there.
        Array.Copy(bytes, 0, buffer, start, 2)
    End Sub

    Public Shared Function GetBoolFlagFromAsciiBuffer(ByVal buffer As Byte(), ByVal start As Integer) As Boolean
        Dim bytes As Byte() = New Byte(1) {}
        Array.Copy(buffer, start, bytes, 0, 2)
        ' True only for the exact 0xA5, 0x5A pair; any other pair, including the reversed 0x5A,
        ' 0xA5 used at the block end, reads as False.
        Return ((bytes(0) = &HA5) And (bytes(1) = &H5A))
    End Function

    ''' <summary>
    ''' Writes one byte per character into a field of count bytes. A shorter string gets one zero
    ''' byte after its last character and the rest of the field is left as it was: "ABC" with start
    ''' 10 and count 5 writes bytes 10 to 12 and a zero at 13. A string of count or more characters
    ''' fills the field with no terminator and is cut at count.
    ''' </summary>
    Public Shared Function CopyStr2AsciiBuffer(ByVal str As String, ByVal buffer As Byte(), ByVal start As Integer, ByVal count As Integer) As Integer
        Dim i As Integer
        Try
            ' In VB a Nothing string equals String.Empty, so an unset field writes nothing and
            ' returns SUCCESS.
            If ( (str = String.Empty ) OrElse (count = 0) ) Then
                Return SUCCESS
            End If
            Dim len As Integer = str.Length
            Dim index1 As Integer = 0
            ' When the loop runs to the end of the field, control falls out of the Try and the
            ' function returns Integer's default 0, which equals SUCCESS.
            For i = start To start + count - 1
                If index1 >= len Then
                    buffer(i) = Nothing
                    Return SUCCESS
                End If
                ' Asc gives the character's code in the current ANSI code page; a code that does
                ' not fit a byte throws, and FAILURE is returned with the earlier bytes already
                ' written.
                buffer(i) = Asc(str.Chars(index1))
                index1 = index1 + 1
            Next
        Catch ex As Exception
            WriteToLog("Error in CopyStr2AsciiBuffer(): " & ex.ToString)
            Return FAILURE
        End Try
    End Function

    ''' <summary>
    ''' Converts each character to its ANSI code; an empty or Nothing string gives a zero-length
    ''' array. If a conversion throws, the error is logged and the bytes gathered so far are
    ''' returned, so the result can be shorter than the string.
    ''' </summary>
    Public Function Str2AsciiChars(ByVal str As String) As Byte()
        Dim byteList As New ArrayList
        If str = String.Empty Then
            Return New Byte(-1) {}
        End If
        Try
            For Each ch As Char In str.ToCharArray
                byteList.Add(CByte(Asc(ch)))
            Next
        Catch ex As Exception
            WriteToLog("Error in Str2AsciiChars(): " & ex.ToString)
        End Try
        Return CType(byteList.ToArray(GetType(Byte)), Byte())
    End Function

    ''' <summary>
    ''' Decodes bytes up to the first zero, so a zero-padded fixed-width field comes back without
    ''' its padding; with no zero, the whole array is decoded.
    ''' </summary>
    Public Shared Function AsciiChars2Str(ByVal buffer As Byte()) As String
        Dim strb As New System.Text.StringBuilder
        Try
            For Each c As Byte In buffer
                ' A Byte is never negative, so this test ends the loop only on a zero byte.
                If (c <= 0) Then
                    Exit For
                End If
                strb.Append(Chr(c))
            Next
        Catch ex As Exception
            WriteToLog("Error in AsciiChars2Str(): " & ex.ToString)
        End Try
        Return strb.ToString
    End Function

    ''' <summary>
    ''' Packs dt with Date2ByteArray and copies the six bytes to start; MinValue writes six zeros.
    ''' </summary>
    Public Shared Sub CopyDateTime2AsciiBuffer(ByVal dt As Date, ByVal buffer As Byte(), ByVal start As Integer)
        Dim dateArry As Byte() = Date2ByteArray(dt)
        Array.Copy(dateArry, 0, buffer, start, DateBytesLength)
    End Sub

    ''' <summary>
    ''' Reads six bytes at start and unpacks them with ByteArray2Date.
    ''' </summary>
    Public Shared Function GetDateTimeFromAsciiBuffer(ByVal buffer As Byte(), ByVal start As Integer) As Date
        Dim dateArry As Byte() = New Byte(DateBytesLength - 1) {}
        Array.Copy(buffer, start, dateArry, 0, DateBytesLength)
        Return ByteArray2Date(dateArry)
    End Function

    ''' <summary>
    ''' Layout: byte 0 second, 1 minute, 2 hour, 3 day, 4 month minus one, 5 year minus 2000. A time
    ''' of 14:05:09 gives bytes 0 to 2 of 9, 5 and 14, and month 3 is stored as 2.
    ''' </summary>
    Public Shared Function Date2ByteArray(ByVal dt As Date) As Byte()
        Dim byteArray() As Byte
        byteArray = New Byte(DateBytesLength - 1) {}
        byteArray.Initialize()
        ' MinValue stays six zero bytes, which ByteArray2Date turns back into MinValue because day
        ' 0 is not a valid date.
        If (dt <> Date.MinValue) Then
            byteArray(2) = dt.Hour
            byteArray(1) = dt.Minute
            byteArray(0) = dt.Second
            ' The assignment to Byte is range-checked, so the year must lie between 2000 and 2255
            ' or this line throws.
            byteArray(5) = dt.Year - 2000
            byteArray(4) = dt.Month - 1
            byteArray(3) = dt.Day
        End If
        Return byteArray
    End Function

    ''' <summary>
    ''' Rebuilds the date from the Date2ByteArray layout; an invalid field combination, such as all
    ''' zeros, makes the constructor throw and MinValue is returned.
    ''' </summary>
    Public Shared Function ByteArray2Date(ByVal dateBytes As Byte()) As Date
        Try
            Return New Date(dateBytes(5) + 2000, dateBytes(4) + 1, dateBytes(3), _
                             dateBytes(2), dateBytes(1), dateBytes(0))
        Catch ex As Exception
            Return Date.MinValue
        End Try
    End Function

    ''' <summary>
    ''' Copies count bytes from start and decodes them up to the first zero. return_value gets
    ''' SUCCESS, or FAILURE with an empty string when start and count fall outside buffer; count 0
    ''' returns an empty string at once.
    ''' </summary>
    Public Shared Function GetStrFromAsciiBuffer(ByVal buffer As Byte(), _
                                                 ByVal start As Integer, _
                                                 ByVal count As Integer, _
                                      Optional ByRef return_value As Integer = -1) As String
        If count = 0 Then
            return_value = SUCCESS
            Return String.Empty
        End If
        Dim bytes As Byte() = Nothing
        Dim result As String
        Try
            bytes = CType(Array.CreateInstance(GetType(Byte), count), Byte())
            Array.Copy(buffer, start, bytes, 0, count)
            result = AsciiChars2Str(bytes)
        Catch ex As Exception
            WriteToLog("Error in GetStrFromAsciiBuffer(): " & ex.ToString)
            return_value = FAILURE
            Return String.Empty
        End Try
        return_value = SUCCESS
        Return result
    End Function

    Public Shared Function Int2InterfaceType(ByVal interface_type As Integer) As InterfaceType
        Try
            ' Parses the number as text into the Byte-based enum; a value that does not fit a
            ' byte, such as -1 or 256, throws and maps to Other.
            Return CType(System.Enum.Parse(GetType(InterfaceType), CStr(interface_type)), Byte)
        Catch ex As Exception
            WriteToLog("Error in Int2InterfaceType(" & CStr(interface_type) & "): " & ex.ToString)
            Return InterfaceType.Other
        End Try
    End Function

    ''' <summary>
    ''' Returns the enum's byte value; on an exception it returns 0xFF, the same number as Other.
    ''' </summary>
    Public Shared Function InterfaceType2Int(ByVal interface_type As InterfaceType) As Integer
        Try
            Return Convert.ToByte(interface_type)
        Catch ex As Exception
            WriteToLog("Error in InterfaceType2Int(" & interface_type.ToString & "): " & ex.ToString)
            Return &HFF
        End Try
    End Function

#End Region

    <Serializable> _
        Partial Public Structure EzBackupSignature

#Region " Class Properties "

        ' offset 0: four bytes: aRCO
        ' offset 4: one byte: current format (each new release, the start pattern will change in this byte)
        ' offset 5: one byte: 0x25, which is the rank in the cypher block chain
        ' offset 6: two bytes: format version number (from constant "SIGNATURE_FORMAT_VERSION")
        ' offset 8: 88 bytes: product-type specific data
        ' offset 102: two bytes of ASCII data/flag to indicate whether EzBackup created an image on this drive
        ' offset 104: six bytes of ASCII date data (backup date)
        ' offset 112: sixteen bytes of ASCII data to indicate the EzBackup Serial Number
        ' offset 128: forty bytes of model number data
        ' offset 196: one byte of ASCII data/flag to indicate whether EzBackup has a valid license
        ' offset 197: four bytes of ASCII data to indicate the amount of data transferred (in MB)
        ' offset 208: thirty-two bytes of ASCII data to store the username and computer_id of the current user
        ' offset 448: four bytes to store the serial number of the volume on which the restore point confiuration file is stored
        ' offset 456: four bytes of zeroes (to facilitate other modes of file backup in the future)
        ' offset 460: four bytes of zeroes (to facilitate other modes of file backup in the future)
        ' offset 464: two bytes of ASCII data/flag to indicate whether a image-based redo-backup is performed on this drive
        ' offset 466: six bytes of ASCII date data (last image restore date)
        ' offset 476: one byte of zeroes (reserved for future use)
        ' offset 477: three bytes of zeroes (reserved for future use)
        ' offset 480: thirty-two bytes of zeroes (to facilitate scheduling in the future)
        ' offset 512: reserved for future usage
        ' size of this property must be a 512 bytes
        Public Const SignatureBlock_Length As Integer = 512
        ''' <summary>
        ''' Offsets and widths of the fixed string fields, each written with CopyStr2AsciiBuffer, so
        ''' a field is cut to its width and, when shorter, followed by one zero byte. Backup model
        ''' spans 16 to 55 and backup serial 64 to 83; the source model spans 128 to 167 and source
        ''' serial 176 to 195.
        ''' </summary>
        Private Const EzBackup_SerialNumber_Length As Integer = 16
        Private Const EzBackup_SerialNumber_StartIndex As Integer = 112
        Private Const ModelNumber_Length As Integer = 40
        Private Const SerialNumber_Length As Integer = 20
        Private Const BackupDrive_ModelNumber_StartIndex As Integer = 16
        Private Const BackupDrive_SerialNumber_StartIndex As Integer = 64
        Private Const SourceDrive_ModelNumber_StartIndex As Integer = 128
        Private Const SourceDrive_SerialNumber_StartIndex As Integer = 176
        Private Const User_Computer_ID_StartIndex As Integer = 208
        Private Const User_Name_StartIndex As Integer = 240
        Private Const SharedVolumeSerialNumber_StartIndex As Integer = 480
        ''' <summary>
        ''' Set True only by Initialize; while False, Serialize returns SUCCESS with an all-zero
        ''' buffer.
        ''' </summary>
        Private m_IsValidSignature As Boolean
        ''' <summary>
        ''' Set through the ProductType property, which replaces CurrentAppType with a concrete
        ''' value.
        ''' </summary>
        Private m_ProductType As DataTypes.EzBackupProductType
        Private m_CurrentLicenseFlag As DataTypes.LicenseFlag

        Public FormatVersion As Integer
        Public Initialization_Date As Date
        Public EzBackup_SerialNumber As String
        Public HasValidLicense As Boolean
        Public ContainsValidImage As Boolean
        Public ImageBackupType As Enums.DedicationModes
        Public BackupDrive_ModelNumber As String
        Public BackupDrive_SerialNumber As String
        ''' <summary>
        ''' Stored as 512-byte sectors, MB times 2048, in six big-endian bytes at 56 to 61.
        ''' </summary>
        Public BackupDrive_Capacity_MB As Long
        ''' <summary>
        ''' Expected in the form FillInMyBusType returns, with a leading space, because
        ''' GetBusTypeInHex matches those strings exactly.
        ''' </summary>
        Public BackupDrive_InterfaceType As String
        Public SourceDrive_ModelNumber As String
        Public SourceDrive_SerialNumber As String
        Public SourceDrive_Capacity_MB As Long
        ''' <summary>
        ''' Encoded twice: byte 174 through GetBusTypeInHex, which expects a leading space, and byte
        ''' 205 through ConvertDeviceInterfaceToInt, which expects none, so one string sets at most
        ''' one of the two to a nonzero code.
        ''' </summary>
        Public SourceDrive_InterfaceType As String
        Public LastImage_BackupDate As Date
        ''' <summary>
        ''' Only the low 32 bits are stored, big-endian at 197 to 200.
        ''' </summary>
        Public LastImage_BytesTransferred_MB As Long
        ''' <summary>
        ''' Only the low 16 bits are stored, big-endian at 201 to 202.
        ''' </summary>
        Public LastImage_TimeTaken_Mins As Long
        Public LastImage_RestoreDate_IsValid As Boolean
        Public LastImage_RestoreDate As Date
        Public IncrementalRestorePending As Boolean
        ''' <summary>
        ''' Written to the single byte 473, so it must lie in 0 to 255 or Serialize fails.
        ''' </summary>
        Public LastRestorePointIndex As Integer
        Public UserName As String
        Public User_Computer_ID As String
        Public BackupMode As GlobalModeul.BackupModes
        Public SharedVolumeSerialNumber As String
        Private ImageRequest As ImageCopyDirection
        Private ImageType As ImageCopyType
        Private ImagePhase As ImageCopyPhase
        Private KeyboardInteraction As EzImageKeyboardInteraction
        Public IncrementalBackupSetting As IncrementalBackupMode
        ''' <summary>
        ''' Stored little-endian at 448 to 451 when nonzero.
        ''' </summary>
        Public IncrementalBackupVolume_SerialNumber As Integer
        Public SourceDrive_ProductID As String
        Public SourceDrive_VendorID As String
        Public BackupDrive_ProductID As String
        Public BackupDrive_VendorID As String
        ''' <summary>
        ''' When True, byte 88 is set to 1 and the two disk IDs are stored; when False all of those
        ''' bytes stay zero.
        ''' </summary>
        Public DiskIDIsValid As Boolean
        Public SourceDrive_DiskID As Integer
        Public BackupDrive_DiskID As Integer

        ''' <summary>
        ''' Returns the flag set by Initialize.
        ''' </summary>
        Public ReadOnly Property IsValidSignature(Optional ByVal product_type As DataTypes.EzBackupProductType = DataTypes.EzBackupProductType.Any) As Boolean
            Get
                Return m_IsValidSignature
            End Get
        End Property

        Public Property ProductType() As DataTypes.EzBackupProductType
            Get
                Return m_ProductType
            End Get
            Set(ByVal value As DataTypes.EzBackupProductType)
                ' CurrentAppType is resolved to the product type for EzbAppType.Full, so the
                ' stored value is always a concrete type.
                If value = DataTypes.EzBackupProductType.CurrentAppType Then
                    m_ProductType = Signature.AppType2ProductType( EzbAppType.Full )
                Else
                    m_ProductType = value
                End If
            End Set
        End Property

        Public Property CurrentLicenseFlag() As DataTypes.LicenseFlag
            Get
                Return m_CurrentLicenseFlag
            End Get
            Set(ByVal value As DataTypes.LicenseFlag)
                m_CurrentLicenseFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Shared so callers can compare a FormatVersion read from a drive with the version this
        ''' code writes.
        ''' </summary>
        Public Shared ReadOnly Property CurrentFormatVersion() As Integer
            Get
                Return SIGNATURE_FORMAT_VERSION
            End Get
        End Property

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Serves as the constructor, since a structure's fields start at their defaults: it marks
        ''' the signature valid, stamps the current time and version, sets the product type and
        ''' gives the serial field a default string.
        ''' </summary>
        Public Sub Initialize(Optional ByVal product_type As DataTypes.EzBackupProductType = DataTypes.EzBackupProductType.CurrentAppType)
            m_IsValidSignature = True
            FormatVersion = CurrentFormatVersion
            Initialization_Date = Now
            ProductType = product_type
            EzBackup_SerialNumber = "EzBackup Win"
        End Sub

#End Region

#Region " Instance Methods "

        ''' <summary>
        ''' Serializes into a fresh buffer and calls the native writer only when that succeeded;
        ''' otherwise the serializer's result is returned.
        ''' </summary>
        Public Function WriteToDrive(Optional ByVal drive_index As Integer = -1) As Integer
            Dim return_value As Integer
            ' New Byte(n) in VB makes n + 1 elements, so this buffer has 513 bytes; the length
            ' checks only require at least 512.
            Dim sigBuffer As Byte() = New Byte(SignatureBlock_Length) {}

            return_value = Serialize(sigBuffer)
            If return_value = SUCCESS Then
                return_value = Signature.WriteSignatureBlock(sigBuffer, drive_index)
            End If
            Return return_value
        End Function

        ''' <summary>
        ''' File variant: the same serialized block is written to the signature file on
        ''' drive_volume.
        ''' </summary>
        Public Function WriteToDrive(ByVal drive_volume As String) As Integer
            Dim return_value As GlobalModeul.ReturnCodes
            Dim sigBuffer As Byte() = New Byte(SignatureBlock_Length) {}

            return_value = Serialize(sigBuffer)
            If return_value = GlobalModeul.ReturnCodes.SUCCESS Then
                return_value = WriteSignatureFile(sigBuffer, drive_volume)
            End If
            Return CInt(return_value)
        End Function

        ''' <summary>
        ''' Builds the block in place: buffers under 512 bytes are rejected, every byte is zeroed,
        ''' and only for a valid signature are the header, fields and checksum written. An exception
        ''' in the fill is logged and returns FAILURE with the buffer partly written.
        ''' </summary>
        Private Function Serialize(ByRef buffer As Byte()) As GlobalModeul.ReturnCodes
            Dim start_index As Integer
            If buffer.Length < SignatureBlock_Length Then
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            Try
                ' Zeroing first makes each field skipped below, such as a zero capacity or an
                ' unset flag, read back as zero and keeps the checksum repeatable.
                For index1 As Integer = 0 To buffer.Length - 1
                    buffer(index1) = Nothing
                Next
                ' Everything from the fixed six-byte header at 0 to 5 down to the checksum is
                ' written only inside this branch.
                If IsValidSignature(DataTypes.EzBackupProductType.Any) Then
                    'copy AE constants
                    buffer(0) = &H41
                    buffer(1) = &H52
                    buffer(2) = &H43
                    buffer(3) = &H4F
                    buffer(4) = &H1
                    buffer(5) = &H25

                    'copy constants shared by all product-types
                    buffer(6) = (FormatVersion >> 8) And &HFF
                    ' FormatVersion big-endian: version 4 gives byte 6 = 0 and byte 7 = 4.
                    buffer(7) = (FormatVersion >> 0) And &HFF
                    ' The backup type goes into one byte; a value above 255 throws and fails the
                    ' whole call through the outer Catch.
                    buffer(8) = ImageBackupType

                    'copy date of first installation
                    If Initialization_Date > Date.MinValue Then
                        ' Packs the initialization time into 96 to 101 with day, month minus one
                        ' and year minus 2000 first, then second, minute and hour, the reverse of
                        ' Date2ByteArray's two halves, so GetDateTimeFromAsciiBuffer does not
                        ' decode these bytes.
                        buffer(98) = Initialization_Date.Year - 2000
                        buffer(97) = Initialization_Date.Month - 1
                        buffer(96) = Initialization_Date.Day
                        buffer(101) = Initialization_Date.Hour
                        buffer(100) = Initialization_Date.Minute
                        buffer(99) = Initialization_Date.Second
                    End If

                    Try
                        ' Negative product types are skipped, and one above 255 throws inside this
                        ' inner Try, which only logs, so byte 206 stays zero and serialization
                        ' goes on.
                        If ProductType >= 0 Then
                            buffer(206) = Convert.ToByte(ProductType)
                        End If
                    Catch ex As Exception
                        WriteToLog("Error in ProductType2Int(" & CStr(CInt(ProductType)) & "): " & ex.ToString)
                    End Try

                    'copy EzBackup number
                    If EzBackup_SerialNumber.Length > 0 Then
                        ' The serial string is cut to 16 bytes at 112 to 127.
                        CopyStr2AsciiBuffer(EzBackup_SerialNumber, buffer, EzBackup_SerialNumber_StartIndex, EzBackup_SerialNumber_Length)
                    End If

                    ' Booleans become 1 or 0 through Convert.ToByte.
                    buffer(196) = Convert.ToByte(HasValidLicense)
                    ' License flag in byte 175, between the source bus code at 174 and the source
                    ' serial at 176.
                    buffer(175) = Convert.ToByte(CurrentLicenseFlag)

                    'copy image-present flag and backup drive model number
                    CopyBoolFlag2AsciiBuffer(ContainsValidImage, buffer, 102)
                    ' These calls discard CopyStr2AsciiBuffer's result, so a string that fails to
                    ' convert is logged while serialization continues.
                    CopyStr2AsciiBuffer(BackupDrive_ModelNumber, buffer, BackupDrive_ModelNumber_StartIndex, ModelNumber_Length)
                    CopyStr2AsciiBuffer(BackupDrive_SerialNumber, buffer, BackupDrive_SerialNumber_StartIndex, SerialNumber_Length)
                    CopyStr2AsciiBuffer(User_Computer_ID, buffer, User_Computer_ID_StartIndex, 32)

                    ' Byte 62 holds the bus code; text not in GetBusTypeInHex's list gives 0.
                    buffer(62) = GetBusTypeInHex(BackupDrive_InterfaceType)

                    'Convert Backup drive capacity to sectors and write to buffer
                    Dim cap As Long
                    If BackupDrive_Capacity_MB > 0 Then
                        ' MB to 512-byte sectors. 500 MB is 1,024,000 sectors, 0x0FA000, stored at
                        ' 56 to 61 as 00 00 00 0F A0 00; bits above 48 are dropped.
                        cap = BackupDrive_Capacity_MB * 2048
                        buffer(56) = (cap >> 40) And &HFF
                        buffer(57) = (cap >> 32) And &HFF
                        buffer(58) = (cap >> 24) And &HFF
                        buffer(59) = (cap >> 16) And &HFF
                        buffer(60) = (cap >> 8) And &HFF
                        buffer(61) = (cap >> 0) And &HFF
                    End If

                    'Copy source drive model #, S/N, & interface ascii and convert to hex
                    CopyStr2AsciiBuffer(SourceDrive_ModelNumber, buffer, SourceDrive_ModelNumber_StartIndex, ModelNumber_Length)
                    ' Source drive fields sit 112 bytes above their backup-drive counterparts:
                    ' model 128, capacity 168 to 173, bus code 174, serial 176.
                    CopyStr2AsciiBuffer(SourceDrive_SerialNumber, buffer, SourceDrive_SerialNumber_StartIndex, SerialNumber_Length)
                    buffer(174) = GetBusTypeInHex(SourceDrive_InterfaceType)

                    'convert Source drive capacity to sectors and write to buffer
                    If SourceDrive_Capacity_MB > 0 Then
                        ' Same sector conversion as the backup drive, big-endian at 168 to 173.
                        cap = SourceDrive_Capacity_MB * 2048
                        buffer(168) = (cap >> 40) And &HFF
                        buffer(169) = (cap >> 32) And &HFF
                        buffer(170) = (cap >> 24) And &HFF
                        buffer(171) = (cap >> 16) And &HFF
                        buffer(172) = (cap >> 8) And &HFF
                        buffer(173) = (cap >> 0) And &HFF
                    End If

                    'convert Source drive interface to hex and write to buffer
                    buffer(205) = ConvertDeviceInterfaceToInt(SourceDrive_InterfaceType)

                    'copy last cloned date
                    CopyDateTime2AsciiBuffer(LastImage_BackupDate, buffer, 104)

                    'Copy "Amount of data transferred" to buffer
                    If LastImage_BytesTransferred_MB > 0 Then
                        ' Low 32 bits big-endian: 70,000 MB is 0x00011170, so 197 to 200 become 00
                        ' 01 11 70. Zero or negative leaves the bytes zero.
                        buffer(197) = (LastImage_BytesTransferred_MB >> 24) And &HFF
                        buffer(198) = (LastImage_BytesTransferred_MB >> 16) And &HFF
                        buffer(199) = (LastImage_BytesTransferred_MB >> 8) And &HFF
                        buffer(200) = (LastImage_BytesTransferred_MB >> 0) And &HFF
                    End If

                    'Copy "Time Taken to transfer data" to buffer
                    If LastImage_TimeTaken_Mins > 0 Then
                        ' Low 16 bits big-endian; 300 minutes gives 0x01 at 201 and 0x2C at 202.
                        buffer(201) = (LastImage_TimeTaken_Mins >> 8) And &HFF
                        buffer(202) = (LastImage_TimeTaken_Mins >> 0) And &HFF
                    End If

                    'Copy last image restore date, restore date valid flag, and current restore point index to buffer
                    If LastImage_RestoreDate_IsValid Then
                        ' The flag at 464 to 465 and the date at 466 to 471 are written together
                        ' only when the flag is set, so a restore date is never stored without its
                        ' flag.
                        CopyBoolFlag2AsciiBuffer(LastImage_RestoreDate_IsValid, buffer, 464)
                        CopyDateTime2AsciiBuffer(LastImage_RestoreDate, buffer, 466)
                    End If
                    ' Written whatever the restore flag is; a value outside 0 to 255 throws and
                    ' the outer Catch returns FAILURE.
                    buffer(473) = LastRestorePointIndex

                    'copy incremental restore pending flag:
                    If IncrementalRestorePending Then
                        ' Pending flag at 474 to 475, using the same 0xA5, 0x5A pattern.
                        CopyBoolFlag2AsciiBuffer(IncrementalRestorePending, buffer, 474)
                    End If

                    Dim ErrMsg As String

                    'convert the ImageCopyDirection to byte and write to buffer:
                    Try
                        ' Each enum below is written in its own Try so a bad value only logs and
                        ' leaves its byte zero: direction 86, copy type 85, phase 84, keyboard
                        ' setting 90 and incremental mode 87.
                        If ImageRequest >= 0 Then
                            buffer(86) = Convert.ToByte(ImageRequest)
                        End If
                    Catch ex As Exception
                        ErrMsg = "Error in EzBackupSignature.Serialize(): ImageCopyDirection2Int(" & CStr(CInt(ImageRequest)) & "): " & ex.ToString
                        WriteToLog(ErrMsg)
                    End Try

                    'convert the image copy type to byte and write to buffer:
                    Try
                        If ImageType >= 0 Then
                            buffer(85) = Convert.ToByte(ImageType)
                        End If
                    Catch ex As Exception
                        ErrMsg = "Error in EzBackupSignature.Serialize(): ImageCopyType2Int(" & CStr(CInt(ImageType)) & "): " & ex.ToString
                        WriteToLog(ErrMsg)
                    End Try

                    'convert the ImagePhase to a byte and write to buffer:
                    Try
                        If ImagePhase >= 0 Then
                            buffer(84) = Convert.ToByte(ImagePhase)
                        End If
                    Catch ex As Exception
                        ErrMsg = "Error in EzBackupSignature.Serialize(): ImageCopyPhase2Byte(" & CStr(CInt(ImagePhase)) & "): " & ex.ToString
                        WriteToLog(ErrMsg)
                    End Try

                    'convert the EzImageKeyboardInteraction to a byte and write to buffer:
                    Try
                        If KeyboardInteraction >= 0 Then
                            buffer(90) = Convert.ToByte(KeyboardInteraction)
                        End If
                    Catch ex As Exception
                        ErrMsg = "Error in EzBackupSignature.Serialize(): EzImageKeyboardInteraction2Byte(" & CStr(CInt(KeyboardInteraction)) & "): " & ex.ToString
                        WriteToLog(ErrMsg)
                    End Try

                    'convert the IncrementalBackupMode to a byte and write to buffer:
                    Try
                        If IncrementalBackupSetting >= 0 Then
                            buffer(87) = Convert.ToByte(IncrementalBackupSetting)
                        End If
                    Catch ex As Exception
                        ErrMsg = "Error in EzBackupSignature.Serialize(): IncrementalBackupMode2Byte(" & CStr(CInt(IncrementalBackupSetting)) & "): " & ex.ToString
                        WriteToLog(ErrMsg)
                    End Try

                    'Copy volume serial number where restore point configuration file is stored to buffer
                    If IncrementalBackupVolume_SerialNumber <> Nothing Then
                        ' Little-endian, unlike the big-endian capacity fields: 0x12345678 becomes
                        ' 78 56 34 12 at 448 to 451. Zero counts as unset and is skipped.
                        buffer(448) = (IncrementalBackupVolume_SerialNumber >> 0) And &HFF
                        buffer(449) = (IncrementalBackupVolume_SerialNumber >> 8) And &HFF
                        buffer(450) = (IncrementalBackupVolume_SerialNumber >> 16) And &HFF
                        buffer(451) = (IncrementalBackupVolume_SerialNumber >> 24) And &HFF
                    End If

                    'copy ProductID, VendorId, and Serial# strings and DiskId flag to buffer
                    CopyStr2AsciiBuffer(SourceDrive_ProductID, buffer, 256, ModelNumber_Length)
                    ' Second set of source identifiers in the 256 to 339 area: product ID 256 to
                    ' 295, vendor 296 to 315, serial 316 to 335, disk ID 336 to 339.
                    CopyStr2AsciiBuffer(SourceDrive_VendorID, buffer, 296, SerialNumber_Length)
                    CopyStr2AsciiBuffer(SourceDrive_SerialNumber, buffer, 316, SerialNumber_Length)

                    ' Backup identifiers follow the same layout 100 bytes higher: 356, 396, 416,
                    ' with the disk ID at 436 to 439.
                    CopyStr2AsciiBuffer(BackupDrive_ProductID, buffer, 356, ModelNumber_Length)
                    CopyStr2AsciiBuffer(BackupDrive_VendorID, buffer, 396, SerialNumber_Length)
                    CopyStr2AsciiBuffer(BackupDrive_SerialNumber, buffer, 416, SerialNumber_Length)

                    If DiskIDIsValid Then
                        buffer(88) = Convert.ToByte(DiskIDIsValid)

                        'Copy DiskId's to buffer
                        If SourceDrive_DiskID <> Nothing Then
                            ' Disk IDs are little-endian like the volume serial; a zero ID is
                            ' skipped.
                            buffer(336) = (SourceDrive_DiskID >> 0) And &HFF
                            buffer(337) = (SourceDrive_DiskID >> 8) And &HFF
                            buffer(338) = (SourceDrive_DiskID >> 16) And &HFF
                            buffer(339) = (SourceDrive_DiskID >> 24) And &HFF
                        End If
                        If BackupDrive_DiskID <> Nothing Then
                            buffer(436) = (BackupDrive_DiskID >> 0) And &HFF
                            buffer(437) = (BackupDrive_DiskID >> 8) And &HFF
                            buffer(438) = (BackupDrive_DiskID >> 16) And &HFF
                            buffer(439) = (BackupDrive_DiskID >> 24) And &HFF
                        End If
                    End If

                    'copy the block validity flag
                    buffer(510) = &H5A
                    ' Bytes 510 and 511 end every valid block with 0x5A, 0xA5, the reverse of the
                    ' boolean flag pattern.
                    buffer(511) = &HA5
                    ' Checksum: the sum of every byte except 508 and 509, so a reader can
                    ' recompute it over the finished block by skipping the same two bytes.
                    For index1 As Integer = 0 To buffer.Length - 1
                        If ((index1 = 508) Or (index1 = 509)) Then
                        Else
                            ' start_index starts at 0 and holds the running sum; 513 bytes of at
                            ' most 255 each cannot overflow an Integer.
                            start_index += CInt(buffer(index1))
                        End If
                    Next
                    ' Only the low 16 bits are kept, big-endian: a sum of 0x1A2B3 stores 0xA2 at
                    ' 508 and 0xB3 at 509.
                    buffer(508) = (start_index >> 8) And &HFF
                    buffer(509) = (start_index >> 0) And &HFF

                End If
            Catch ex As Exception
                WriteToLog("Error serializing drive signature: " & ex.ToString & " at " & Now)
                Return ReturnCodes.FAILURE
            End Try

            Return GlobalModeul.ReturnCodes.SUCCESS
        End Function

        ''' <summary>
        ''' Maps an interface name to a code from 0 to 8 by exact match; names with a leading space,
        ''' the form FillInMyBusType produces, fall to 0.
        ''' </summary>
        Private Function ConvertDeviceInterfaceToInt(ByVal busType As String) As Byte
            Select Case busType
                Case "SCSI"
                    Return &H1
                Case "ATAPI"
                    Return &H2
                Case "ATA"
                    Return &H3
                Case "IEEE 1394"
                    Return &H4
                Case "SSA"
                    Return &H5
                Case "FIBER"
                    Return &H6
                Case "USB"
                    Return &H7
                Case "RAID"
                    Return &H8
                Case Else
                    Return &H0
            End Select
        End Function

        ''' <summary>
        ''' Writes the buffer and then the epilogue, replacing any existing file. On local volumes
        ''' the read-only and hidden attributes are cleared first and set again afterwards, on
        ''' success and on failure; network volumes keep their attributes untouched.
        ''' </summary>
        Private Function WriteSignatureFile(ByVal sigBuffer As Byte(), ByVal drive_volume As String) As GlobalModeul.ReturnCodes
            Dim fileWriter As BinaryWriter
            ' Rejects a buffer too short to hold a block before any file is touched.
            If sigBuffer.Length < SignatureBlock_Length Then
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            Dim sig_file_path As String = GetSignatureFilePath(drive_volume)
            If sig_file_path = String.Empty Then
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            If Signature.m_TestDebug Then
                WriteToLog("--> Writing signature to Drive " & drive_volume & " ...")
            End If
            ' The drive type comes from the root of the full path, so relative and absolute volume
            ' strings give the same answer.
            Dim targetDrive As New System.IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetFullPath(drive_volume)))
            If Not (targetDrive.DriveType = IO.DriveType.Network) Then
                UnlockSignatureFile(sig_file_path)
            End If
            Try
                ' FileMode.Create truncates an existing file, which fails while the file is
                ' read-only; the unlock above comes first for that reason.
                fileWriter = New BinaryWriter(File.Open(sig_file_path, FileMode.Create))
                Try
                    fileWriter.Write(sigBuffer)
                    ' BinaryWriter writes the string with a length prefix after the buffer, so the
                    ' file is longer than the block.
                    fileWriter.Write(SignatureFileEpilogue)
                Finally
                    fileWriter.Close()
                End Try
            Catch ex As Exception
                WriteToLog("Error occurred writing " & sig_file_path & " to drive: " & ex.Message & " at " & CStr(Now))
                If Not (targetDrive.DriveType = IO.DriveType.Network) Then
                    ' Relocks even after a failed write, so a partly written file is still marked
                    ' hidden and read-only.
                    LockSignatureFile(sig_file_path)
                End If
                Return GlobalModeul.ReturnCodes.FAILURE
            End Try
            targetDrive = New System.IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetFullPath(drive_volume)))
            If Not (targetDrive.DriveType = IO.DriveType.Network) Then
                LockSignatureFile(sig_file_path)
            End If
            Return GlobalModeul.ReturnCodes.SUCCESS
        End Function

        ''' <summary>
        ''' Reads the block by drive index and deserializes it only on success; a native failure
        ''' code is returned as is.
        ''' </summary>
        Public Function ReadFromDrive(Optional ByVal drive_index As Integer = -1) As Integer
            Dim return_value As Integer
            Dim sigBuffer As Byte() = New Byte(SignatureBlock_Length) {}

            return_value = Signature.ReadSignatureBlock(sigBuffer, drive_index)
            If return_value = SUCCESS Then
                return_value = CInt(Deserialize(sigBuffer))
            End If
            Return return_value
        End Function

        ''' <summary>
        ''' File variant: fills the buffer from the signature file and deserializes it.
        ''' </summary>
        Public Function ReadFromDrive(ByVal drive_volume As String) As Integer
            Dim return_value As GlobalModeul.ReturnCodes
            Dim sigBuffer As Byte() = New Byte(SignatureBlock_Length) {}
            ' ReadSignatureFile returns the SUCCESS and FAILURE constants; the cast result is
            ' compared with ReturnCodes.SUCCESS, so the two success values must be the same
            ' number.
            return_value = CType(ReadSignatureFile(sigBuffer, drive_volume), GlobalModeul.ReturnCodes)

            If return_value = GlobalModeul.ReturnCodes.SUCCESS Then
                return_value = Deserialize(sigBuffer)
            End If
            Return CInt(return_value)
        End Function

        ''' <summary>
        ''' Copies the first 512 bytes of the signature file into sigBuffer and returns SUCCESS or
        ''' FAILURE. It fails without touching the file when the buffer is too small, the volume
        ''' string is empty or the file is absent. Attributes are handled as in WriteSignatureFile:
        ''' unlock on local volumes, then relock whether or not the read worked.
        ''' </summary>
        Public Function ReadSignatureFile(ByVal sigBuffer As Byte(), ByVal drive_volume As String) As Integer
            Dim fileReader As BinaryReader
            Dim return_value As Integer
            If sigBuffer.Length < SignatureBlock_Length Then
                Return FAILURE
            End If
            Dim sig_file_path As String = GetSignatureFilePath(drive_volume)
            If sig_file_path = String.Empty Then
                Return FAILURE
            End If
            If FSys.FileExists(sig_file_path) Then
                If Signature.m_TestDebug Then
                    WriteToLog("--> Reading signature found on Drive " & drive_volume & " ...")
                End If
            Else
                Return FAILURE
            End If
            Dim targetDrive As New System.IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetFullPath(drive_volume)))
            If Not (targetDrive.DriveType = IO.DriveType.Network) Then
                UnlockSignatureFile(sig_file_path)
            End If
            Try
                ' File.Open with only a mode opens for read and write, which is refused on a
                ' read-only file; hence the unlock first.
                fileReader = New BinaryReader(File.Open(sig_file_path, FileMode.Open))
                Try
                    return_value = fileReader.Read(sigBuffer, 0, SignatureBlock_Length)
                    ' A file shorter than 512 bytes gives a short read; throwing sends it down the
                    ' same FAILURE path as an I/O error.
                    If return_value <> SignatureBlock_Length Then
                        Throw New IO.IOException("Invalid signature file read from " & sig_file_path)
                    End If
                Finally
                    fileReader.Close()
                End Try
                return_value = SUCCESS
            Catch ex As Exception
                WriteToLog("Error occurred reading " & sig_file_path & " from drive: " & ex.Message & " at " & CStr(Now))
                return_value = FAILURE
            End Try
            targetDrive = New System.IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetFullPath(drive_volume)))
            If Not (targetDrive.DriveType = IO.DriveType.Network) Then
                LockSignatureFile(sig_file_path)
            End If
            Return return_value
        End Function

        ''' <summary>
        ''' Clears the block by drive index through the native call.
        ''' </summary>
        Public Shared Function ClearFromDrive(Optional ByVal drive_index As Integer = -1) As Integer
            Return ClearSignatureBlock(drive_index)
        End Function

        ''' <summary>
        ''' Clears the signature file on the given volume.
        ''' </summary>
        Public Shared Function ClearFromDrive(ByVal drive_volume As String) As Integer
            Return CInt(ClearSignatureFile(drive_volume))
        End Function

        ''' <summary>
        ''' Returns FAILURE for an empty volume or a missing file. Otherwise it unlocks the file,
        ''' overwrites it with a zeroed block and the epilogue, closes it and deletes it, so the
        ''' signature data is cleared before the file goes away.
        ''' </summary>
        Private Shared Function ClearSignatureFile(ByVal drive_volume As String) As GlobalModeul.ReturnCodes
            Dim fileWriter As BinaryWriter
            Dim sig_file_path As String = GetSignatureFilePath(drive_volume)
            If sig_file_path = String.Empty Then
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            If FSys.FileExists(sig_file_path) Then
                If Signature.m_TestDebug Then
                    WriteToLog("--> Deleting signature found on Drive " & drive_volume & " ...")
                End If
            Else
                Return GlobalModeul.ReturnCodes.FAILURE
            End If
            UnlockSignatureFile(sig_file_path)
            Try
                ' A zeroed buffer of the same size WriteToDrive uses.
                Dim sigBuffer As [Byte]() = New [Byte](Signature.EzBackupSignature.SignatureBlock_Length) {}
                sigBuffer.Initialize()
                fileWriter = New BinaryWriter(File.Open(sig_file_path, FileMode.Create))
                Try
                    fileWriter.Write(sigBuffer)
                    fileWriter.Write(SignatureFileEpilogue)
                Finally
                    fileWriter.Close()
                End Try
                ' Delete runs only after the zeroed write succeeded; an exception in either step
                ' returns FAILURE and leaves the file unlocked.
                System.IO.File.Delete(sig_file_path)
            Catch ex As Exception
                WriteToLog("Error occurred deleting " & sig_file_path & " from drive: " & ex.Message & " at " & CStr(Now))
                Return GlobalModeul.ReturnCodes.FAILURE
            End Try
            LockSignatureFile(sig_file_path)
            If Signature.m_TestDebug Then
                WriteToLog("--> Successfully deleted signature on Drive " & drive_volume)
            End If
            Return GlobalModeul.ReturnCodes.SUCCESS
        End Function

        ''' <summary>
        ''' Turns a bus code from 1 to 8 into its name with a leading space; 0 and unknown codes
        ''' give an empty string. GetBusTypeInHex reverses this mapping.
        ''' </summary>
        Public Function FillInMyBusType(ByVal BusType As Byte) As String
            Dim ByteToStr As String = ""

            Select Case BusType
                Case 0
                    ByteToStr = ""
                Case 1 'scsi
                    ByteToStr = " SCSI"
                Case 2 'atapi
                    ByteToStr = " ATAPI"
                Case 3 'ata
                    ByteToStr = " ATA"
                Case 4 'IEEE1394
                    ByteToStr = " IEEE 1394"
                Case 5 'SSA
                    ByteToStr = " SSA"
                Case 6 'fibre
                    ByteToStr = " FIBRE"
                Case 7 'usb
                    ByteToStr = " USB"
                Case 8 'raid
                    ByteToStr = " RAID"
            End Select

            Return ByteToStr
        End Function

        ''' <summary>
        ''' Exact match on the strings FillInMyBusType returns, leading space included; any other
        ''' text, such as "USB" without the space, gives 0.
        ''' </summary>
        Public Function GetBusTypeInHex(ByVal BusType As String) As Byte
            Select Case BusType
                Case " SCSI" 'scsi
                    Return &H1
                Case " ATAPI" 'atapi
                    Return &H2
                Case " ATA" 'ata
                    Return &H3
                Case " IEEE 1394" 'IEEE1394
                    Return &H4
                Case " SSA" 'SSA
                    Return &H5
                Case " FIBRE" 'fibre
                    Return &H6
                Case " USB" 'usb
                    Return &H7
                Case " RAID" 'raid
                    Return &H8
                Case Else
                    Return &H0
            End Select

        End Function

        ''' <summary>
        ''' Both print methods pass an Output flag to Print; ToAll in the Output enum combines both
        ''' targets.
        ''' </summary>
        Public Sub PrintToLog()
            Print(Output.ToLogFile)
        End Sub

        Public Sub PrintToDbgWnd()
            Print(Output.ToDebugWindow)
        End Sub

        ''' <summary>
        ''' Returns only the source drive's model number string.
        ''' </summary>
        Public ReadOnly Property SourceDriveInfo() As String
            Get
                SourceDriveInfo = SourceDrive_ModelNumber
            End Get
        End Property

        ''' <summary>
        ''' Returns only the backup drive's model number string.
        ''' </summary>
        Public ReadOnly Property BackupDriveInfo() As String
            Get
                BackupDriveInfo = BackupDrive_ModelNumber
            End Get
        End Property

        ''' <summary>
        ''' The numeric values of these private enums are what Serialize stores in bytes 84 to 86
        ''' and 90, so reordering members changes the stored bytes.
        ''' </summary>
        Private Enum ImageCopyDirection As Integer
            Backup
            Restore
        End Enum

        Private Enum ImageCopyType As Integer
            SmartBlockCopy
            FullCopy
        End Enum

        Private Enum ImageCopyPhase As Integer
            StartImageCopy
        End Enum

        Private Enum EzImageKeyboardInteraction As Integer
            Enable
            Disable
        End Enum

#End Region

#Region " Private Members "

        ''' <summary>
        ''' Flags enum, so targets combine with Or; ToAll is 3.
        ''' </summary>
        <Flags()> _
        Private Enum Output As Integer
            ToLogFile = &H1
            ToDebugWindow = &H2
            ToAll = ToLogFile Or ToDebugWindow
        End Enum

#End Region

    End Structure


    ''' <summary>
    ''' Several names share one value, so turning such a value back into a name may give any of its
    ''' aliases. AppType2ProductType maps only ImageOnly, StandAlone and Full; Not_Yet_Set is -1.
    ''' </summary>
    Public Enum EzbAppType As Integer
        InitDriveMode = 0
        ImageOnly	= 1
        IM = 1
        EzMigration = 1
        FileSafe    = 2
        FS          = 2
        OEM         = 2
        _101        = 2
        StandAlone  = 3
        SA          = 3
        Full        = 4
        RaidCase    = 5
        RC          = 5
        BayMount    = 6
        BM          = 6
		SingleSwap  = 7
		SS			= 7
		Not_Yet_Set = -1
    End Enum

    ''' <summary>
    ''' Byte-based so each value fits one byte; names share values, and Other, 255, is both
    ''' Int2InterfaceType's fallback and InterfaceType2Int's error value.
    ''' </summary>
    Public Enum InterfaceType As Byte
        PATA = 0                    ' value:  0
        IDE = 0                     ' value:  0
        ATA = 0
        SATA = 1                    ' value:  1
        USB = 2                     ' value  2
        IEEE1394b = 3               ' value  3
        FireWire = 3                ' value  3
        SCSI = 4                    ' value  4
        Other = 255                 ' value:  255 - contains a random interface type (drive not recognized)
        ' in this version. This is a "drive-type reading",
        ' and not a reading for the "interface type",
        ' because, among other things, all USB drives
        ' appear as SCSI at the transport layer.
    End Enum

    ''' <summary>
    ''' Serialize stores this in byte 87, so its values must stay within 0 to 255.
    ''' </summary>
    Public Enum IncrementalBackupMode
        NoIncrementalBackup = 0                     ' value:  0
        SaveRPsWithImageBackups = 1                 ' value:  1
        SaveRPsInNewBackupVolume = 2                 ' value:  2
    End Enum

End Class
