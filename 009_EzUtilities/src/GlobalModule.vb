Imports System.Runtime.InteropServices
Imports SOLROTIA.DataType

''' <summary>
''' Shared state, file names and native entry points of the utilities, used unqualified by the
''' files of this part and as GlobalModule.X. What 004's GlobalModeul and GlobalFunctions already
''' hold is reached through the project imports; only what they lack stands here.
''' </summary>
Partial Public Module GlobalModule

    ''' <summary>The program's folder, with a trailing separator.</summary>
    Public ReadOnly Property AppPath() As String
        Get
            Return GlobalModeul.AppPath
        End Get
    End Property

    ''' <summary>004's 64-bit Windows check, as the bcd class makes it (file-system redirection applies).</summary>
    Public ReadOnly Property IsWow64() As Boolean
        Get
            Return GlobalFunctions.AreWeRunningWindows64Bit()
        End Get
    End Property

    Public Sub WriteToLog(ByVal sText As String)
        GlobalFunctions.WriteToLog(sText)
    End Sub

    ''' <summary>A diagnostic line for the log (DiskPart's format steps).</summary>
    Public Sub WriteToDebug(ByVal sText As String)
        GlobalFunctions.WriteToLog(sText)
    End Sub

#Region "Logs and data files"
    ' Logs of the file duplicator and the file/volume compare (General, FileDuplicator, FilesOpertaion).
    Public DuplicationErrors As String = AppPath & "DuplicationErrors.txt"
    Public Duplication_Lock_Files As String = AppPath & "DuplicationLockFiles.txt"
    Public ReachEndOfFileList As String = AppPath & "ReachEndOfFile.txt"
    Public EmptyDirectoriesList As String = AppPath & "EmptyDirectories.txt"
    Public FailedCopy As String = AppPath & "FailedCopy.txt"
    Public CompareErrors As String = AppPath & "CompareErrors.txt"
    Public Comapre_Lock_Files As String = AppPath & "CompareLockFiles.txt"
    Public HiddenFilesLog As String = AppPath & "HiddenFiles.txt"
    Public Hidden_Files As String = HiddenFilesLog
    Public MissinfFiles As String = AppPath & "MissingFiles.txt"
    Public SourceMissingFiles As String = AppPath & "SourceMissingFiles.txt"
    Public TargetMissingFiles As String = AppPath & "TargetMissingFiles.txt"

    ''' <summary>The OEM licence matrix (BinaryFormatter), edited by OemManger, NewAccount and Coupons.</summary>
    Public AllowedFeatursList As String = AppPath & GlobalFunctions.EzBackupCouponsList
    ''' <summary>The hex editor's manual, set when the editor starts.</summary>
    Public HelpPath As String = AppPath
#End Region

#Region "EzImage.dll"
    Public Delegate Sub DuplicateFileProgress(ByVal percent As Byte)
    Public Delegate Sub FileCompareProgress(ByVal percent As Byte, ByVal offset As ULong, ByVal value1 As Byte, ByVal value2 As Byte)

    ''' <summary>Copies one file. 0 done; 5 or 32 locked; 38 end of file reached early; 83, 84, 85 compressed, encrypted, sparse.</summary>
    Public Declare Ansi Function DuplicateFile Lib "EzImage" (ByVal SourceFile As String, ByVal TargetFile As String, ByVal Progress As DuplicateFileProgress) As Integer
    Public Declare Ansi Function DuplicateFileEx Lib "EzImage" (ByVal SourceFile As String, ByVal TargetFile As String) As Integer
    ''' <summary>Compares two files byte by byte; 0 when equal.</summary>
    Public Declare Ansi Function FileCompare Lib "EzImage" (ByVal SourceFile As String, ByVal TargetFile As String) As Integer
    Public Declare Ansi Function FileCompare_A Lib "EzImage" (ByVal Progress As FileCompareProgress, ByVal Device1 As String, ByVal Device2 As String, ByRef Differences As ULong) As Integer
    Public Declare Ansi Function FileCompare_B Lib "EzImage" (ByVal Progress As FileCompareProgress, ByVal Device1 As String, ByVal Device2 As String, ByRef Differences As ULong) As Integer
    Public Declare Ansi Function GetDriveLayOutInformation Lib "EzImage" (ByVal DeviceName As String, ByRef PartitionCount As UInteger, ByRef DiskSignature As UInteger, ByVal Partition As UInteger, ByRef Buffer As Byte) As Integer
    Public Declare Function GetElteRaDriveLayOutInformation Lib "EzImage" (ByRef ElteRaInfo As Byte, ByVal Partition As UInteger, ByRef DiskSignature As UInteger, ByRef Buffer As Byte) As Integer
    Public Declare Ansi Function DumpVolumeBitMap Lib "EzImage" (ByVal VolumeName As String, ByVal BitMapFileName As String) As Integer
    Public Declare Function FlushRegistryKey Lib "EzImage" () As Integer
    Public Declare Function ChageDiskSignature Lib "EzImage" (ByVal DiskIndex As Integer) As Integer
    Public Declare Ansi Function DD5BackupDeviceControl Lib "EzImage" (ByVal DeviceName As String, ByVal Volume As Char, ByVal Device As Byte, ByVal Command As Integer, ByVal SubCommand As Integer, ByVal SubCommand2 As Integer, ByRef Status As Byte) As Integer
    Public Declare Ansi Function DD5BackupDeviceRdWRData Lib "EzImage" (ByVal DeviceName As String, ByVal Volume As Char, ByVal DeviceType As Integer, ByVal Command As Byte, ByVal Lba As UInteger, ByVal Sectors As UShort, ByVal TransferMode As Integer, ByRef Buffer As Byte) As Integer
    Public Declare Function LoadSunPlusCommandBlock Lib "EzImage" (ByRef CommandPacket As DataTypes.PassTruPacket) As Integer
    Public Declare Ansi Function SATA_ATA_PassThru Lib "EzImage" (ByVal DevicePath As String, ByRef TaskRegisters As DataTypes.TaskRegisters, ByRef Buffer As Byte) As Integer
    Public Declare Ansi Function SendDD4Device_Command Lib "EzImage" (ByVal DeviceName As String, ByRef CommandBuffer As Byte, ByRef DataBuffer As Byte) As Integer
    Public Declare Ansi Function SendSecurityCommand_A Lib "EzImage" (ByVal DeviceName As String, ByRef CommandBuffer As Byte, ByRef DataBuffer As Byte) As Integer
#End Region

End Module
