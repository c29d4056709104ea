' Builds an in-memory table of the volumes on one disk from a flat byte buffer that GlobalModeul
' routines fill, and exposes each volume's fields through indexed properties. GetDeviceLayOut_A
' and GetElteRaDeviceLayOut_A both follow the same steps. They fill a 16385-byte buffer, read a
' unit count and a record table from its header, and decode each unit's record bytes and its
' null-terminated strings. They then query further per-unit numbers through GlobalModeul. Both
' finish by rebuilding the passed DiskDrive's drive-letter and serial-number lists and choosing
' its first drive letter, with GetSystemType supplying the labels used to filter units. Every
' failure is logged or swallowed, so callers get a DeviceLayOut back even when it holds zero
' units.
Imports EzMsgBox
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.ServiceProcess
Imports System.Management
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinExplorerBar
Imports Scripting
Imports SOLROTIA.Win32.Win32API.Constants

''' <summary>
''' Serializable so that a loaded layout can be serialized together with its unit array; the nested
''' structure carries the same attribute because its elements are serialized with it.
''' </summary>
<Serializable()> Public Class DeviceLayOut
#Region "UnitInfo"

    ''' <summary>
    ''' Per-unit record, with one element of m_UnitInfo for each unit the layout buffer reports.
    ''' Because the elements sit in an array, each indexed property below changes the stored element
    ''' in place rather than a copy. m_SystemID holds the text label from GetSystemType, not the raw
    ''' byte. m_DriveLetter is either empty or of the form "X:\".
    ''' </summary>
    <Serializable()> Public Structure UnitLayOut
        Dim m_DriveLetter As String
        Dim m_SystemID As String
        ''' <summary>
        ''' m_Format, m_Delete and m_CreateNewPartition are not assigned by either loader in this
        ''' class; they change only through their properties.
        ''' </summary>
        Dim m_Format As Boolean
        Dim m_Delete As Boolean
        Dim m_CreateNewPartition As Boolean
        Dim m_Expabdable As Boolean
        Dim m_MoveAble As Boolean
        Dim m_LogicalDrive As Boolean
        ''' <summary>
        ''' Not assigned by either loader here; only the TotalLogicalDrives property writes it.
        ''' </summary>
        Dim m_TotalLogicalDrives As Byte
        Dim m_HiddenSectors As UInt64
        Dim m_StartLBA As UInt64
        Dim m_Size As UInt64
        Dim m_offset As UInt64
        ''' <summary>
        ''' Filled directly by both loaders from the LayoutWidth data item; the LayoutWidth property
        ''' exposes it as UInt32, so values read through it must fit that range.
        ''' </summary>
        Dim m_LayoutSize As UInt64
        ''' <summary>
        ''' m_Percent, m_SplitVolume and m_TotalVolumeSize are likewise left at their defaults by
        ''' the loaders.
        ''' </summary>
        Dim m_Percent As Byte
        Dim m_SplitVolume As Boolean
        Dim m_TotalVolumeSize As UInt64
        Dim m_TotalUsedSpace As UInt64
        Dim m_TotalFreeSpace As UInt64
        Dim m_SerialNumber As String
        Dim m_VolumeName As String
        ''' <summary>
        ''' First receives the null-terminated string read from the buffer, then is overwritten by
        ''' GetVolumeGuid later in the same unit's pass.
        ''' </summary>
        Dim m_Guid As String
        Dim m_partition_type As System.Guid
        Dim m_SymbolicName As String
        Dim m_DeviceName As String
        Dim m_TotalClusters As UInt64
        Dim m_SectorsPerCluster As UInt64
        Dim m_BytesPerSector As UInt64
    End Structure
#End Region
    ''' <summary>
    ''' Stays -1 until a loader runs, and the loader sets it from byte 0 of the buffer. A value of 0
    ''' after loading means the buffer reported no units; m_UnitInfo then stays Nothing.
    ''' </summary>
    Public m_Units As Integer = -1
    ''' <summary>
    ''' A single count for the whole layout, not a per-unit value.
    ''' </summary>
    Public m_TotalValidPartitions As Integer = 0
    ''' <summary>
    ''' ReDim'd by the loaders to Units elements, indexes 0 to Units - 1. Every indexed property
    ''' throws while it is Nothing or when the index falls outside that range.
    ''' </summary>
    Public m_UnitInfo() As UnitLayOut
#Region "properties Device LayOut"
    ''' <summary>
    ''' Plain accessor over m_Units; setting it does not resize m_UnitInfo.
    ''' </summary>
    Public Property Units() As Integer
        Get
            Return m_Units
        End Get
        Set(ByVal Value As Integer)
            m_Units = Value
        End Set
    End Property
    ''' <summary>
    ''' Default property, so layout(i) resolves here. Index is ignored, and every index reads and
    ''' writes the same count. That count is narrowed to Byte on read, so it must stay within 0 to
    ''' 255.
    ''' </summary>
    Default Public Property TotalValidPartitions(ByVal Index As Integer) As Byte
        Get
            Return m_TotalValidPartitions
        End Get
        Set(ByVal Value As Byte)
            m_TotalValidPartitions = Value
        End Set
    End Property
    Public Property PartitionType(ByVal Index As Integer) As System.Guid
        Get
            Return m_UnitInfo(Index).m_partition_type
        End Get
        Set(ByVal Value As System.Guid)
            m_UnitInfo(Index).m_partition_type = Value
        End Set
    End Property
    ''' <summary>
    ''' Values are "X:\" or empty; GetVolumeGuid and the first-drive-letter choice in the loaders
    ''' both rely on exactly this form.
    ''' </summary>
    Public Property DriveLetter(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_DriveLetter
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_DriveLetter = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the label text; the loaders test it against "Unallocated " including the trailing
    ''' space.
    ''' </summary>
    Public Property SystemID(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_SystemID
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_SystemID = Value
        End Set
    End Property
    Public Property Format_(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_Format
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_Format = Value
        End Set
    End Property
    Public Property Delete(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_Delete
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_Delete = Value
        End Set
    End Property
    Public Property CreateNewPartition(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_CreateNewPartition
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_CreateNewPartition = Value
        End Set
    End Property
    Public Property Expabdable(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_Expabdable
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_Expabdable = Value
        End Set
    End Property
    Public Property MoveAble(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_MoveAble
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_MoveAble = Value
        End Set
    End Property
    ''' <summary>
    ''' Set only by GetDeviceLayOut_A, from byte 8 of the unit record; GetElteRaDeviceLayOut_A
    ''' leaves it False.
    ''' </summary>
    Public Property LogicalDrive(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_LogicalDrive
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_LogicalDrive = Value
        End Set
    End Property
    Public Property SplitVolume(ByVal Index As Integer) As Boolean
        Get
            Return m_UnitInfo(Index).m_SplitVolume
        End Get
        Set(ByVal Value As Boolean)
            m_UnitInfo(Index).m_SplitVolume = Value
        End Set
    End Property
    Public Property TotalLogicalDrives(ByVal Index As Integer) As Byte
        Get
            Return m_UnitInfo(Index).m_TotalLogicalDrives
        End Get
        Set(ByVal Value As Byte)
            m_UnitInfo(Index).m_TotalLogicalDrives = Value
        End Set
    End Property
    Public Property HiddenSectors(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_HiddenSectors
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_HiddenSectors = Value
        End Set
    End Property

    Public Property StartLBA(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_StartLBA
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_StartLBA = Value
        End Set
    End Property
    Public Property Size(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_Size
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_Size = Value
        End Set
    End Property
    Public Property offset(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_offset
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_offset = Value
        End Set
    End Property

    Public Property Percent(ByVal Index As Integer) As Byte
        Get
            Return m_UnitInfo(Index).m_Percent
        End Get
        Set(ByVal Value As Byte)
            m_UnitInfo(Index).m_Percent = Value
        End Set
    End Property

    Public Property TotalVolumeSize(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_TotalVolumeSize
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_TotalVolumeSize = Value
        End Set
    End Property
    Public Property TotalUsedSpace(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_TotalUsedSpace
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_TotalUsedSpace = Value
        End Set
    End Property
    Public Property TotalFreeSpace(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_TotalFreeSpace
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_TotalFreeSpace = Value
        End Set
    End Property
    Public Property VolumeName(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_VolumeName
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_VolumeName = Value
        End Set
    End Property

    ''' <summary>
    ''' Narrows the UInt64 field to UInt32 on get and widens on set.
    ''' </summary>
    Public Property LayoutWidth(ByVal Index As Integer) As UInt32
        Get
            Return m_UnitInfo(Index).m_LayoutSize
        End Get
        Set(ByVal Value As UInt32)
            m_UnitInfo(Index).m_LayoutSize = Value
        End Set
    End Property
    Public Property SerialNumber(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_SerialNumber
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_SerialNumber = Value
        End Set
    End Property
    Public Property Guid(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_Guid
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_Guid = Value
        End Set
    End Property
    Public Property SymbolicName(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_SymbolicName
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_SymbolicName = Value
        End Set
    End Property
    Public Property DeviceName(ByVal Index As Integer) As String
        Get
            Return m_UnitInfo(Index).m_DeviceName
        End Get
        Set(ByVal Value As String)
            m_UnitInfo(Index).m_DeviceName = Value
        End Set
    End Property
    Public Property TotalClusters(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_TotalClusters
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_TotalClusters = Value
        End Set
    End Property
    Public Property SectorsPerCluster(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_SectorsPerCluster
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_SectorsPerCluster = Value
        End Set
    End Property
    Public Property BytesPerSector(ByVal Index As Integer) As UInt64
        Get
            Return m_UnitInfo(Index).m_BytesPerSector
        End Get
        Set(ByVal Value As UInt64)
            m_UnitInfo(Index).m_BytesPerSector = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Loads the layout of Disk through SetDeviceLayOut_B, keyed by the disk's SymbolicName, and
    ''' returns a new DeviceLayOut. Disk is changed as a side effect: its drive-letter and serial
    ''' lists are rebuilt, and m_TotalValidPartitions and m_FirstDriveLetter are overwritten.
    ''' </summary>
    Public Shared Function GetDeviceLayOut_A(ByRef Disk As DiskDrive) As DeviceLayOut
        Dim Index, StartLine, LineWidth As Integer
        Dim DeviceLayOutA As New DeviceLayOut
        ' The upper bound 16384 gives 16385 bytes, passed by reference through element 0. In the
        ' header, byte 0 is the unit count, and bytes 2-3 and 4-5 hold the little-endian start
        ' offset and record width of the unit table.
        Dim DeviceInfo(16384) As Byte
        Dim strMsg As String = ""
        Try
            ' A failure here is ignored. The buffer then stays all zero, so Units becomes 0, the
            ' unit loop is skipped and Disk's lists are left untouched.
            GlobalModeul.SetDeviceLayOut_B(Disk.SymbolicName, DeviceInfo(0))
        Catch ex As Exception
        End Try
        Try
            DeviceLayOutA.Units = DeviceInfo(0)
            ' Two bytes form one 16-bit value, low byte first; 0x40 then 0x01 gives 64 + 1 * 256 =
            ' 320.
            StartLine = DeviceInfo(2) + DeviceInfo(3) * 256
            LineWidth = DeviceInfo(4) + DeviceInfo(5) * 256
            If DeviceLayOutA.Units <> 0 Then
                ReDim DeviceLayOutA.m_UnitInfo(DeviceLayOutA.Units - 1)
                ' Units comes from one byte, so there are at most 255 units. Each pass fills slot
                ' Index - 1. An error inside one Try block is logged and the loop moves on,
                ' leaving the rest of that block's fields at their defaults.
                For Index = 1 To DeviceLayOutA.Units '   4 line pro Unit definiert
                    Dim OffsetValue As Integer
                    ' With StartLine 320 and LineWidth 32, unit 3 starts at 320 + 2 * 32 = 384.
                    ' The record bytes used are +0 drive letter, +2 system ID, +6 expandable, +7
                    ' movable and +8 logical.
                    OffsetValue = StartLine + (Index - 1) * LineWidth
                    ' Written to the field directly rather than through the UInt32 LayoutWidth
                    ' property.
                    DeviceLayOutA.m_UnitInfo(Index - 1).m_LayoutSize = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.LayoutWidth)
                    DeviceLayOutA.SystemID(Index - 1) = GetSystemType(DeviceInfo(OffsetValue + 2))
                    ' Cleared first so that units without a letter hold an empty string;
                    ' GetVolumeGuid skips those, and the Disk lists record "" for them.
                    DeviceLayOutA.DriveLetter(Index - 1) = ""
                    ' Only this function fills PartitionType; units from
                    ' GetElteRaDeviceLayOut_A keep an empty Guid there.
                    DeviceLayOutA.PartitionType(Index - 1) = GlobalModeul.GetGptPartionType_B(DeviceInfo(0), Index - 1)
                    ' Record byte 0 is an ASCII drive letter, with 0 meaning none; 0x44 becomes
                    ' "D:\".
                    If DeviceInfo(OffsetValue) <> 0 Then
                        DeviceLayOutA.DriveLetter(Index - 1) = Convert.ToChar(DeviceInfo(OffsetValue)) & ":\"
                        Try
                            ' An exception from this lookup is logged, and VolumeName stays unset
                            ' for this unit.
                            DeviceLayOutA.VolumeName(Index - 1) = GlobalModeul.FSys.GetDrive(DeviceLayOutA.DriveLetter(Index - 1)).VolumeName
                        Catch ex As Exception
                            GlobalFunctions.WriteToLog("GetDeviceLayOut_A ->" & ex.Message)
                        End Try
                    End If
                    Try
                        ' Convert.ToBoolean on a byte gives True for any nonzero value.
                        DeviceLayOutA.MoveAble(Index - 1) = Convert.ToBoolean(DeviceInfo(OffsetValue + 7))
                        DeviceLayOutA.Expabdable(Index - 1) = Convert.ToBoolean(DeviceInfo(OffsetValue + 6))
                        DeviceLayOutA.SerialNumber(Index - 1) = GlobalModeul.GetVolumeSerialNumber_A(Index - 1, GlobalModeul.VolumeDataType.SerialNumber, DeviceInfo(0)).ToString
                        DeviceLayOutA.LogicalDrive(Index - 1) = (DeviceInfo(OffsetValue + 8) <> 0)
                        Dim SymbolicNameString(256) As Byte
                        Dim DeviceNameStartOffset, GuidStartOffset, SymblicNameStartOffset, Offset As Integer
                        ' The string fields sit at offsets computed by GetDeviceLayOutOffset_A for
                        ' each unit, not inside the unit record read above.
                        SymblicNameStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.SymbolinkName)
                        Offset = SymblicNameStartOffset
                        ' Reads one null-terminated single-byte string, turning each byte into a
                        ' Char. If no zero byte comes before the buffer end, the index runs past
                        ' it and the resulting exception ends this block.
                        While DeviceInfo(Offset) <> 0
                            ' Each character is appended to the property's current value; on a
                            ' fresh instance that value is Nothing, and Nothing concatenated with
                            ' a Char yields just the Char.
                            DeviceLayOutA.SymbolicName(Index - 1) = DeviceLayOutA.SymbolicName(Index - 1) & Convert.ToChar(DeviceInfo(Offset))
                            Offset += 1
                        End While
                        DeviceNameStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.DeviceName)
                        Offset = DeviceNameStartOffset
                        While DeviceInfo(Offset) <> 0
                            DeviceLayOutA.DeviceName(Index - 1) = DeviceLayOutA.DeviceName(Index - 1) & Convert.ToChar(DeviceInfo(Offset))
                            Offset += 1
                        End While


                        GuidStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.Guid)
                        Offset = GuidStartOffset
                        ' The value read here is temporary, because the next block replaces Guid
                        ' with the result of GetVolumeGuid.
                        While DeviceInfo(Offset) <> 0
                            DeviceLayOutA.Guid(Index - 1) = DeviceLayOutA.Guid(Index - 1) & Convert.ToChar(DeviceInfo(Offset))
                            Offset += 1
                        End While
                    Catch ex As Exception
                        GlobalFunctions.WriteToLog("GetDeviceLayOut_1 -> " & ex.Message)
                    End Try

                    Try
                        ' Each numeric field is a separate GetDiskVolumeData_A query for this
                        ' unit. An exception skips the remaining queries for this unit only.
                        DeviceLayOutA.Size(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.Size)
                        DeviceLayOutA.StartLBA(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.StartLba)
                        DeviceLayOutA.offset(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.OffsetLba)
                        ' Replaces the buffer string: the result is empty when the unit has no
                        ' drive letter, and the space-padded "none" text when the lookup fails.
                        DeviceLayOutA.Guid(Index - 1) = GetVolumeGuid(DeviceLayOutA.DriveLetter(Index - 1))
                        DeviceLayOutA.HiddenSectors(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.HiddenSectors)
                        DeviceLayOutA.TotalClusters(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.TotalClusters)
                        DeviceLayOutA.TotalFreeSpace(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.TotalFreeSpace)
                        DeviceLayOutA.TotalUsedSpace(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.TotalUsedSpace)
                        DeviceLayOutA.SectorsPerCluster(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.SectorsPerCluster)
                        DeviceLayOutA.BytesPerSector(Index - 1) = GlobalModeul.GetDiskVolumeData_A(DeviceInfo(0), Index - 1, GlobalModeul.VolumeDataType.BytesPerSector)
                    Catch ex As Exception
                        GlobalFunctions.WriteToLog("GetDeviceLayOut_2 -> " & ex.Message)
                    End Try
                Next

                Try
                    ' Both lists are rebuilt in step, so index i of m_DriveLetters and of
                    ' m_VolumeSerialNumber describe the same unit.
                    Disk.m_DriveLetters.Clear()
                    Disk.m_VolumeSerialNumber.Clear()
                    ' StartLine is reused here as the buffer offset of the valid-partition count
                    ' byte.
                    StartLine = GlobalModeul.GetDeviceLayOutOffset_A(0, GlobalModeul.VolumeDataType.TotalValidPatitions)
                    Disk.m_TotalValidPartitions = DeviceInfo(StartLine)
                    For Index = 1 To DeviceLayOutA.Units
                        ' Uses the exact "Unallocated " label from GetSystemType, trailing space
                        ' included. Unallocated units are left out of both lists, while allocated
                        ' units without a letter add an empty entry.
                        If DeviceLayOutA.SystemID(Index - 1) <> "Unallocated " Then
                            Disk.m_DriveLetters.Add(DeviceLayOutA.DriveLetter(Index - 1))
                            Disk.m_VolumeSerialNumber.Add(DeviceLayOutA.SerialNumber(Index - 1))
                        End If
                    Next
                    ' Result: "C:\" whenever any listed letter is C:\; otherwise the last
                    ' non-empty letter; otherwise empty. Trace ["D:\", "", "E:\"]: D:\ is set and
                    ' no C:\ is found, then E:\ overwrites it and is kept. With ["D:\", "C:\"],
                    ' the inner scan sets C:\, and the outer loop then stops at C:\.
                    Disk.m_FirstDriveLetter = ""
                    If Disk.m_DriveLetters.Count > 0 Then
                        Dim Index1 As Integer
                        For Index = 1 To Disk.m_DriveLetters.Count
                            If Disk.m_DriveLetters(Index - 1) <> "" Then
                                Disk.m_FirstDriveLetter = Disk.m_DriveLetters(Index - 1)
                                If Disk.m_DriveLetters(Index - 1) = "C:\" Then Exit For
                                For Index1 = 1 To Disk.m_DriveLetters.Count
                                    ' Empty entries and letters other than C:\ fall through the
                                    ' two empty branches; only C:\ is taken.
                                    If Disk.m_DriveLetters(Index1 - 1) = "" Then
                                    ElseIf Disk.m_DriveLetters(Index1 - 1) <> "C:\" Then
                                    Else
                                        Disk.m_FirstDriveLetter = Disk.m_DriveLetters(Index1 - 1)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                Catch ex As Exception
                    GlobalFunctions.WriteToLog("GetDeviceLayOut_3 -> " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            GlobalFunctions.WriteToLog("GetDeviceLayOut_4 -> " & ex.Message)
        End Try
        ' Returned even after errors, so callers should check Units and m_UnitInfo before
        ' indexing.
        Return DeviceLayOutA
    End Function
    ''' <summary>
    ''' Decodes the same way as GetDeviceLayOut_A, but SetElteRaDeviceLayOut_A fills the buffer from
    ''' the caller's DeviceInfo, passed by reference as its first byte. It differs in four ways:
    ''' volume-name failures are dropped without a log entry, LogicalDrive and PartitionType are not
    ''' set, and the log tags match GetDeviceLayOut_A's.
    ''' </summary>
    Public Shared Function GetElteRaDeviceLayOut_A(ByRef DeviceInfo As Byte, ByRef Disk As DiskDrive) As DeviceLayOut
        Dim Index, StartLine, LineWidth As Integer
        Dim DeviceLayOutA As New DeviceLayOut
        Dim LayoutBuffer(16384), TmpBuffer(512) As Byte
        Dim strMsg As String = ""
        Try
            ' The third argument is the buffer's upper bound, 16384. A failure is ignored: an
            ' all-zero buffer gives Units 0 and leaves Disk unchanged.
            GlobalModeul.SetElteRaDeviceLayOut_A(DeviceInfo, LayoutBuffer(0), LayoutBuffer.Length - 1)
        Catch ex As Exception
        End Try
        Try
            DeviceLayOutA.Units = LayoutBuffer(0)
            StartLine = LayoutBuffer(2) + LayoutBuffer(3) * 256
            LineWidth = LayoutBuffer(4) + LayoutBuffer(5) * 256
            If DeviceLayOutA.Units <> 0 Then
                ReDim DeviceLayOutA.m_UnitInfo(DeviceLayOutA.Units - 1)
                For Index = 1 To DeviceLayOutA.Units '   4 line pro Unit definiert
                    Dim OffsetValue As Integer
                    ' Same record arithmetic, StartLine + (Index - 1) * LineWidth, over
                    ' LayoutBuffer.
                    OffsetValue = StartLine + (Index - 1) * LineWidth
                    DeviceLayOutA.m_UnitInfo(Index - 1).m_LayoutSize = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.LayoutWidth)
                    DeviceLayOutA.SystemID(Index - 1) = GetSystemType(LayoutBuffer(OffsetValue + 2))
                    DeviceLayOutA.DriveLetter(Index - 1) = ""
                    If LayoutBuffer(OffsetValue) <> 0 Then
                        DeviceLayOutA.DriveLetter(Index - 1) = Convert.ToChar(LayoutBuffer(OffsetValue)) & ":\"
                        ' Exceptions from this lookup are discarded here without a log entry.
                        Try
                            DeviceLayOutA.VolumeName(Index - 1) = GlobalModeul.FSys.GetDrive(DeviceLayOutA.DriveLetter(Index - 1)).VolumeName
                        Catch ex As Exception
                        End Try
                    End If
                    Try
                        DeviceLayOutA.MoveAble(Index - 1) = Convert.ToBoolean(LayoutBuffer(OffsetValue + 7))
                        DeviceLayOutA.Expabdable(Index - 1) = Convert.ToBoolean(LayoutBuffer(OffsetValue + 6))
                        DeviceLayOutA.SerialNumber(Index - 1) = GlobalModeul.GetVolumeSerialNumber_A(Index - 1, GlobalModeul.VolumeDataType.SerialNumber, LayoutBuffer(0)).ToString
                        Dim SymbolicNameString(256) As Byte
                        Dim DeviceNameStartOffset, GuidStartOffset, SymblicNameStartOffset, Offset As Integer
                        ' String offsets come from GetDeviceLayOutOffset_A, exactly as in
                        ' GetDeviceLayOut_A.
                        SymblicNameStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.SymbolinkName)
                        Offset = SymblicNameStartOffset
                        While LayoutBuffer(Offset) <> 0
                            DeviceLayOutA.SymbolicName(Index - 1) = DeviceLayOutA.SymbolicName(Index - 1) & Convert.ToChar(LayoutBuffer(Offset))
                            Offset += 1
                        End While
                        DeviceNameStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.DeviceName)
                        Offset = DeviceNameStartOffset
                        While LayoutBuffer(Offset) <> 0
                            DeviceLayOutA.DeviceName(Index - 1) = DeviceLayOutA.DeviceName(Index - 1) & Convert.ToChar(LayoutBuffer(Offset))
                            Offset += 1
                        End While


                        GuidStartOffset = GlobalModeul.GetDeviceLayOutOffset_A(Index - 1, GlobalModeul.VolumeDataType.Guid)
                        Offset = GuidStartOffset
                        While LayoutBuffer(Offset) <> 0
                            DeviceLayOutA.Guid(Index - 1) = DeviceLayOutA.Guid(Index - 1) & Convert.ToChar(LayoutBuffer(Offset))
                            Offset += 1
                        End While
                    Catch ex As Exception
                        GlobalFunctions.WriteToLog("GetDeviceLayOut_1 -> " & ex.Message)
                    End Try

                    Try
                        DeviceLayOutA.Size(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.Size)
                        DeviceLayOutA.StartLBA(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.StartLba)
                        DeviceLayOutA.offset(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.OffsetLba)
                        ' Overwrites the Guid string read from the buffer above.
                        DeviceLayOutA.Guid(Index - 1) = GetVolumeGuid(DeviceLayOutA.DriveLetter(Index - 1))
                        DeviceLayOutA.HiddenSectors(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.HiddenSectors)
                        DeviceLayOutA.TotalClusters(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.TotalClusters)
                        DeviceLayOutA.TotalFreeSpace(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.TotalFreeSpace)
                        DeviceLayOutA.TotalUsedSpace(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.TotalUsedSpace)
                        DeviceLayOutA.SectorsPerCluster(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.SectorsPerCluster)
                        DeviceLayOutA.BytesPerSector(Index - 1) = GlobalModeul.GetDiskVolumeData_A(LayoutBuffer(0), Index - 1, GlobalModeul.VolumeDataType.BytesPerSector)
                    Catch ex As Exception
                        GlobalFunctions.WriteToLog("GetDeviceLayOut_2 -> " & ex.Message)
                    End Try
                Next

                ' Same Disk list rebuild and first-letter choice as GetDeviceLayOut_A, so a change
                ' to either copy has to be matched in the other.
                Try
                    Disk.m_DriveLetters.Clear()
                    Disk.m_VolumeSerialNumber.Clear()
                    StartLine = GlobalModeul.GetDeviceLayOutOffset_A(0, GlobalModeul.VolumeDataType.TotalValidPatitions)
                    ' Offset of the valid-partition count byte, now read from LayoutBuffer.
                    Disk.m_TotalValidPartitions = LayoutBuffer(StartLine)
                    For Index = 1 To DeviceLayOutA.Units
                        If DeviceLayOutA.SystemID(Index - 1) <> "Unallocated " Then
                            Disk.m_DriveLetters.Add(DeviceLayOutA.DriveLetter(Index - 1))
                            Disk.m_VolumeSerialNumber.Add(DeviceLayOutA.SerialNumber(Index - 1))
                        End If
                    Next
                    Disk.m_FirstDriveLetter = ""
                    If Disk.m_DriveLetters.Count > 0 Then
                        Dim Index1 As Integer
                        For Index = 1 To Disk.m_DriveLetters.Count
                            If Disk.m_DriveLetters(Index - 1) <> "" Then
                                Disk.m_FirstDriveLetter = Disk.m_DriveLetters(Index - 1)
                                If Disk.m_DriveLetters(Index - 1) = "C:\" Then Exit For
                                For Index1 = 1 To Disk.m_DriveLetters.Count
                                    If Disk.m_DriveLetters(Index1 - 1) = "" Then
                                    ElseIf Disk.m_DriveLetters(Index1 - 1) <> "C:\" Then
                                    Else
                                        Disk.m_FirstDriveLetter = Disk.m_DriveLetters(Index1 - 1)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                Catch ex As Exception
                    GlobalFunctions.WriteToLog("GetDeviceLayOut_3 -> " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            GlobalFunctions.WriteToLog("GetDeviceLayOut_4 -> " & ex.Message)
        End Try
        ' Returned even after errors; with Units 0, m_UnitInfo is Nothing.
        Return DeviceLayOutA
    End Function
    ''' <summary>
    ''' Returns an empty string for an empty letter without calling GetVolumeUniqueName; otherwise
    ''' it returns that function's result.
    ''' </summary>
    Public Shared Function GetVolumeGuid(ByVal Volume As String) As String
        Dim vol As String = ""
        If Volume <> "" Then
            vol = GetVolumeUniqueName(Volume)
        End If
        Return vol
    End Function

    ''' <summary>
    ''' Asks GetVolumeNameForVolumeMountPoint in GlobalModeul to write the volume name for a mount
    ''' point such as "C:\" into a StringBuilder.
    ''' </summary>
    Public Shared Function GetVolumeUniqueName(ByVal vol As String) As String
        ' The StringBuilder capacity and the size passed to the call are the same value, 261,
        ' terminator included.
        Dim bufSize As Integer = 261 ' 260 + 1
        Dim ret As Integer

        Dim sb As New StringBuilder(bufSize)
        ret = GlobalModeul.GetVolumeNameForVolumeMountPoint(vol, sb, bufSize)
        ' A zero return is treated as failure and yields this fixed space-padded text rather than
        ' an empty string. That keeps a failed lookup distinguishable from a unit without a
        ' letter, which gets "".
        If ret = 0 Then Return "none                                   "

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Maps the system-ID byte of a unit record to a display label. Several codes share a label,
    ''' such as 0x04 and 0x06 both giving "FAT16 ", so the byte cannot be recovered from the text.
    ''' </summary>
    Public Shared Function GetSystemType(ByVal SystemID As Byte) As String
        Select Case SystemID
            ' Every label except "HPA" carries a trailing space, and comparisons elsewhere, such
            ' as the "Unallocated " filter, depend on this exact text.
            Case &H1
                Return "FAT12 "
            Case &H4
                Return "FAT16 "
            Case &H6
                Return "FAT16 "
            Case &H7
                Return "NTFS "
            Case &HB
                Return "FAT32 "
            Case &HC
                Return "FAT32 "
            Case &HE
                Return "FAT   "
            Case &HDB
                Return "FAT32 "
            Case &H20
                Return "Unallocated "
            Case &H21
                Return "HPA"
            ' Any unlisted code, 0 included, becomes "Unknown ", which the loaders treat as
            ' allocated.
            Case Else
                Return "Unknown "
        End Select
    End Function
End Class
