' Listens for Windows device-change broadcasts on this form's window and keeps the shared disk and
' volume lists in step with them, passing status strings to other application windows.
' RegisterPhsicalDeviceNotification must run first: it registers the window handle and sets
' EnabeNotification, and only after that does WndProc hand WM_DEVICECHANGE messages to
' OnDeviceChange. OnDeviceChange reads the common broadcast header to pick a layout. It sends
' volume arrivals and removals, with their drive letter, to ProcessDriveLetterArivalRemoval, and
' sends disk and volume interface events, keyed by class GUID and symbolic link name, to
' DiskDrive. The IsThatConfiguration helpers compare a device with the current configuration's
' source and backup drives and report through SendEzBackupMessage, which sends WM_COPYDATA to two
' windows found by title; most failures are caught and appended to a log by WriteToLog.
Imports System.Runtime.InteropServices
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Management
Imports System.ServiceProcess

Public Class Notification
    Inherits Form

    ''' <summary>
    ''' These are compared with Guid.ToString(), which yields lowercase hyphenated text without
    ''' braces, so both constants must stay in exactly that form to match in OnDeviceChange.
    ''' </summary>
    Const Diskclass As String = "53f56307-b6bf-11d0-94f2-00a0c91efb8b"
    Const VolumeClass As String = "53f5630d-b6bf-11d0-94f2-00a0c91efb8b"
    Public Class Win32
        ''' <summary>
        ''' For WM_DEVICECHANGE the WParam carries the event (arrival or removal complete), and the
        ''' header's device type says how the LParam must be read.
        ''' </summary>
        Public Const WM_DEVICECHANGE As Integer = &H219 '537
        Public Const DBT_DEVICEARRIVAL As Integer = &H8000 '32768
        Public Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004 '32772
        Public Const DEVICE_NOTIFY_WINDOW_HANDLE As Integer = &H0
        Public Const DEVICE_NOTIFY_SERVICE_HANDLE As Integer = &H1
        Public Const DBT_DEVTYP_VOLUME As Integer = &H2
        Public Const DBT_DEVTYP_DEVICEINTERFACE As Integer = &H5
        ''' <summary>
        ''' Used as the registration flag; with it the system ignores the filter's class GUID and
        ''' reports every device interface class, which is why OnDeviceChange filters by GUID
        ''' itself.
        ''' </summary>
        Public Const DEVICE_NOTIFY_ALL_INTERFACE_CLASSES As Integer = 4
        Public Shared GUID_IO_MEDIA_ARRIVAL As Guid
        Public Shared WPD_EVENT_NOTIFICATION As Guid

        ''' <summary>
        ''' Returns a notification handle, or zero when registration fails.
        ''' </summary>
        Declare Function RegisterDeviceNotification Lib "user32.DLL" (ByVal IntPtr As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Integer) As IntPtr

        <DllImport("kernel32.DLL", EntryPoint:="GetLastError")> _
        Public Shared Function GetLastError() As Integer
        End Function

        ''' <summary>
        ''' Filter used only for registration; dbcc_name is a one-element placeholder because no
        ''' name is sent, and dbcc_size is filled from Marshal.SizeOf of this class.
        ''' </summary>
        <StructLayoutAttribute(LayoutKind.Sequential)> _
        Public Class DEV_BROADCAST_DEVICEINTERFACE
            Public dbcc_size As Integer
            Public dbcc_devicetype As Integer
            Public dbcc_reserved As Integer
            Public dbcc_classguid As Guid
            Public dbcc_name As Short
        End Class

        ''' <summary>
        ''' Volume broadcast layout; dbcv_unitmask holds one bit per drive letter with bit 0 for A,
        ''' decoded by DriveMaskToLetter.
        ''' </summary>
        <StructLayoutAttribute(LayoutKind.Sequential)> _
        Public Class DEV_BROADCAST_VOLUME
            Public dbcv_size As Integer
            Public dbcv_devicetype As Integer
            Public dbcv_reserved As Integer
            Public dbcv_unitmask As Integer
            Public dbcv_falgs As Integer
        End Class

        ''' <summary>
        ''' Receiving layout for interface broadcasts: three Integers (12 bytes) plus the 16-byte
        ''' class GUID put the name at byte 28, and the Unicode charset reads it as two-byte
        ''' characters, up to 128 of them, which OnDeviceChange scans for a terminating null.
        ''' </summary>
        <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
        Public Class DEV_BROADCAST_DEVICEINTERFACE1
            Public dbcc_size As Integer
            Public dbcc_devicetype As Integer
            Public dbcc_reserved As Integer
            <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> Public dbcc_classguid As Byte()
            <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=128)> Public dbcc_name As Char()
        End Class

        ''' <summary>
        ''' Header shared by every broadcast type; it is read first so dbcc_devicetype can choose
        ''' which full layout to marshal from the same pointer.
        ''' </summary>
        <StructLayoutAttribute(LayoutKind.Sequential)> _
        Public Class DEV_BROADCAST_HDR
            Public dbcc_size As Integer
            Public dbcc_devicetype As Integer
            Public dbcc_reserved As Integer
        End Class
    End Class

    ''' <summary>
    ''' Product type recorded at registration; IsThatConfigurationDriveLetterd reads it to decide
    ''' whether to report drive-letter changes.
    ''' </summary>
    Public MyApplication As Enums.ProductsType = Enums.ProductsType.EzBackup50

    ''' <summary>
    ''' Builds the filter in unmanaged memory and registers this form's Handle, so a window handle
    ''' is needed (reading Handle creates one if missing). On success EnabeNotification is set and
    ''' WndProc starts forwarding device changes; on a zero handle the Windows error code is shown
    ''' in a message box and the flag is left unchanged.
    ''' </summary>
    Public Sub RegisterPhsicalDeviceNotification(ByVal Application As Enums.ProductsType)

        Dim devBroadcastDeviceInterface As New Win32.DEV_BROADCAST_DEVICEINTERFACE
        Dim devBroadcastDeviceInterfacebuffer As IntPtr
        Dim size As Integer = Marshal.SizeOf(devBroadcastDeviceInterface)
        devBroadcastDeviceInterface.dbcc_size = size
        devBroadcastDeviceInterface.dbcc_devicetype = Win32.DBT_DEVTYP_DEVICEINTERFACE
        devBroadcastDeviceInterface.dbcc_reserved = 0
        devBroadcastDeviceInterface.dbcc_classguid = Win32.WPD_EVENT_NOTIFICATION
        ' Unmanaged copy of the filter for the API to read, sized to match dbcc_size.
        devBroadcastDeviceInterfacebuffer = Marshal.AllocHGlobal(size)
        Marshal.StructureToPtr(devBroadcastDeviceInterface, devBroadcastDeviceInterfacebuffer, True)
        Dim hdevNotify As IntPtr
        hdevNotify = Win32.RegisterDeviceNotification(Handle, devBroadcastDeviceInterfacebuffer, Win32.DEVICE_NOTIFY_ALL_INTERFACE_CLASSES)
        MyApplication = Application
        Marshal.PtrToStructure(devBroadcastDeviceInterfacebuffer, devBroadcastDeviceInterface)
        Dim registeredHandle As Integer
        Dim noHandle As IntPtr
        registeredHandle = hdevNotify.ToInt32
        noHandle = IntPtr.Zero
        If registeredHandle = noHandle.ToInt32 Then
            MessageBox.Show(Win32.GetLastError.ToString)
        Else
            EnabeNotification = True
        End If
    End Sub
    ''' <summary>
    ''' Only WM_DEVICECHANGE is inspected, and only once EnabeNotification is set; every message,
    ''' handled or not, still reaches the base WndProc so normal form behaviour continues.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        If m.Msg = Win32.WM_DEVICECHANGE Then
            If EnabeNotification Then
                OnDeviceChange(m)
            End If

        End If
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Acts on arrivals and completed removals only; other WParam events are ignored. Both branches
    ''' mirror each other: volume events are handled through their drive letter, interface events
    ''' through their class GUID and symbolic name.
    ''' </summary>
    Private Sub OnDeviceChange(ByVal msg As Message)

        Dim drives As String = ""

        Dim devType As Integer
        'The next line is equialent to msg.WPparam
        'See the plaform invoke help files for an explination
        'of why you can explicitly call ToInt32
        devType = msg.WParam.ToInt32

        If devType = Win32.DBT_DEVICEARRIVAL Then ' a device has been inserted
            Dim devBroadcastDeviceInterface As New Win32.DEV_BROADCAST_HDR
            Dim devBroadcastDeviceInterfaceVolume As New Win32.DEV_BROADCAST_DEVICEINTERFACE1
            Dim devBroadcastDeviceVolume As New Win32.DEV_BROADCAST_VOLUME

            ' LParam points to a structure whose real layout depends on dbcc_devicetype, so only
            ' the header is read at this point.
            Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceInterface)
            Select Case devBroadcastDeviceInterface.dbcc_devicetype
                Case Win32.DBT_DEVTYP_VOLUME
                    Try
                        Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceVolume)
                        ' The mask becomes a root path; for example, mask 8 gives D and so D:\.
                        ProcessDriveLetterArivalRemoval("Arival", DriveMaskToLetter(devBroadcastDeviceVolume.dbcv_unitmask) & ":\")
                    Catch ex As Exception
                        WriteToLog("Win32.DBT_DEVTYP_VOLUME -> " & ex.Message)
                    End Try

                Case Win32.DBT_DEVTYP_DEVICEINTERFACE
                    Try
                        Dim i As Integer
                        Dim Symbolic_Name As String = ""
                        Dim size As Integer
                        ' Number of characters in the name: the total size minus the 28 bytes
                        ' before dbcc_name, halved for two-byte characters. For dbcc_size 120 that
                        ' is (120 - 28) / 2 = 46; VB's / is floating-point, so 93 / 2 = 46.5 is
                        ' rounded to the even 46 on assignment.
                        size = (devBroadcastDeviceInterface.dbcc_size - 28) / 2
                        ReDim devBroadcastDeviceInterfaceVolume.dbcc_name(size)
                        Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceInterfaceVolume)
                        Dim guid As Guid = New Guid(devBroadcastDeviceInterfaceVolume.dbcc_classguid)
                        Dim guidstr As String = guid.ToString()
                        i = 0
                        ' Copies characters up to the first null; a name with no null inside the
                        ' array runs past its end, and that exception is caught by the enclosing
                        ' Try, so the event is dropped.
                        Do While Convert.ToByte(devBroadcastDeviceInterfaceVolume.dbcc_name(i)) <> 0
                            Symbolic_Name &= devBroadcastDeviceInterfaceVolume.dbcc_name(i)
                            i += 1
                        Loop
                        ' Only the two interface classes held in the constants are acted on; any
                        ' other class is read and then ignored.
                        Select Case guidstr
                            Case Diskclass
                                ' A disk already in SystemDisks with the same symbolic name ends
                                ' the handler, so a repeated arrival adds nothing and sends no
                                ' configuration message.
                                For Each device As DiskDrive In SystemDisks
                                    If device.SymbolicName = Symbolic_Name Then Exit Sub
                                Next
                                Try
                                    Call DiskDrive.AddDiskDrive(Symbolic_Name)
                                    ' Runs only if AddDiskDrive returns without an exception; the
                                    ' name is lowercased to match the lowercased configuration
                                    ' names.
                                    IsThatConfigurationDriveArived(Symbolic_Name.ToLower)
                                Catch ex As Exception
                                    WriteToLog("DiskDrive.AddDiskDrive -> " & ex.Message)
                                End Try

                            Case VolumeClass
                                Call DiskDrive.AddVolume(Symbolic_Name.ToLower)
                        End Select
                    Catch ex As Exception
                    End Try

            End Select
        ElseIf devType = Win32.DBT_DEVICEREMOVECOMPLETE Then 'A Device has been removed
            Dim devBroadcastDeviceInterface As New Win32.DEV_BROADCAST_HDR
            Dim devBroadcastDeviceInterfaceVolume As New Win32.DEV_BROADCAST_DEVICEINTERFACE1
            Dim devBroadcastDeviceVolume As New Win32.DEV_BROADCAST_VOLUME

            Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceInterface)
            Select Case devBroadcastDeviceInterface.dbcc_devicetype
                Case Win32.DBT_DEVTYP_VOLUME
                    Try
                        Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceVolume)
                        ProcessDriveLetterArivalRemoval("Removed", DriveMaskToLetter(devBroadcastDeviceVolume.dbcv_unitmask) & ":\")
                    Catch ex As Exception
                        WriteToLog("Win32.DBT_DEVTYP_VOLUME -> " & ex.Message)
                    End Try


                Case Win32.DBT_DEVTYP_DEVICEINTERFACE
                    Try
                        Dim i As Integer
                        Dim Symbolic_Name As String = ""
                        Dim size As Integer

                        size = (devBroadcastDeviceInterface.dbcc_size - 28) / 2
                        ReDim devBroadcastDeviceInterfaceVolume.dbcc_name(size)
                        ' Starts as a value no GUID string can equal, so if the class GUID cannot
                        ' be built neither Case below matches and nothing is removed.
                        Dim guidstr As String = "'"
                        Marshal.PtrToStructure(msg.LParam, devBroadcastDeviceInterfaceVolume)
                        Try
                            Dim guid As Guid = New Guid(devBroadcastDeviceInterfaceVolume.dbcc_classguid)
                            guidstr = guid.ToString 'return the string that represent the device name/guid
                        Catch ex As Exception
                            WriteToLog("Win32.DBT_DEVTYP_DEVICEINTERFACE(1) ->" & ex.Message)
                        End Try
                        i = 0
                        Symbolic_Name = ""
                        Try
                            ' A failure while scanning keeps whatever part of the name was already
                            ' built, and the removal goes on with it.
                            Do While Convert.ToByte(devBroadcastDeviceInterfaceVolume.dbcc_name(i)) <> 0
                                Symbolic_Name &= devBroadcastDeviceInterfaceVolume.dbcc_name(i)
                                i += 1
                            Loop

                        Catch ex As Exception
                        End Try

                        Select Case guidstr
                            Case Diskclass
                                Try
                                    ' Removal has no duplicate check, and the configuration check
                                    ' runs only if RemoveDiskDrive returns without an exception.
                                    DiskDrive.RemoveDiskDrive(Symbolic_Name)
                                    IsThatConfigurationDriveRemoved(Symbolic_Name.ToLower)
                                Catch ex As Exception
                                    WriteToLog("DiskDrive.RemoveDiskDrive -> " & ex.Message)
                                End Try

                            Case VolumeClass
                                Try
                                    DiskDrive.RemoveVolume(Symbolic_Name.ToLower)
                                Catch ex As Exception
                                    WriteToLog("DiskDrive.RemoveVolume -> " & ex.Message)
                                End Try

                        End Select

                    Catch ex As Exception
                        WriteToLog("Win32.DBT_DEVTYP_DEVICEINTERFACE -> " & ex.Message)
                    End Try

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Each halving moves one bit towards zero, so for a single set bit the count is the letter
    ''' index, with bit 0 as A. For example, mask 4 gives shiftedMask 2, then 1, then 0, so
    ''' letterIndex is 2 and the letter is C.
    ''' </summary>
    Private Function DriveMaskToLetter(ByVal mask As Integer) As String
        Dim letters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim letterIndex As Integer
        Dim shiftedMask As Integer

        ' / is floating-point division that is rounded to even when assigned to an Integer, so
        ' mask 1 gives 0.5, which rounds to 0, and the letter is A; a mask of zero also yields A.
        shiftedMask = mask / 2
        letterIndex = 0

        While shiftedMask <> 0
            shiftedMask = shiftedMask / 2
            letterIndex = letterIndex + 1
        End While

        ' A bit at position 26 or above has no letter and yields "?".
        If letterIndex < letters.Length Then
            DriveMaskToLetter = letters.Substring(letterIndex, 1)
        Else
            DriveMaskToLetter = "?"
        End If
    End Function
    ''' <summary>
    ''' Type is the literal "Arival" or "Removed" passed by OnDeviceChange, and DriveLetter is a
    ''' root such as "E:\". Each call first asks the other windows to refresh their volume list,
    ''' then updates SystemVolumes and the letter recorded against the matching disk partition,
    ''' stopping at the first match.
    ''' </summary>
    Private Sub ProcessDriveLetterArivalRemoval(ByVal Type As String, ByVal DriveLetter As String)

        Dim d_type As IO.DriveType
        Dim Current_DiskDrive As DiskDrive = Nothing
        Dim Current_Volume As DiskDrive = Nothing
        Dim Current_DiskDrive_Index As Integer = 0
        Try
            ' If the drive query throws, d_type keeps its default value, DriveType.Unknown.
            d_type = FSys.GetDrive(DriveLetter).DriveType
        Catch ex As Exception
        End Try
        SendEzBackupMessage("Configuration", "Update Volumes List")
        Try
            Select Case Type
                Case "Arival"
                    ' Current_DiskDrive_Index counts the For Each passes so that
                    ' SystemDisks(Current_DiskDrive_Index) is the same disk as dsk; the increment
                    ' at the end of each pass keeps the two in step.
                    Current_DiskDrive_Index = 0
                    Try
                        If d_type <> IO.DriveType.CDRom OrElse d_type <> IO.DriveType.Removable Then
                            SystemVolumes.Add(DriveLetter)
                        End If
                    Catch ex As Exception
                    End Try

                    For Each dsk As DiskDrive In SystemDisks
                        ' A result of 0 is what marks the volume as lying on this disk.
                        If IsVolumeOnCurentDiskDrive(dsk.DiskIndex, DriveLetter) = 0 Then
                            IsThatConfigurationDriveLetterd(dsk.SymbolicName.ToLower)
                            Try
                                If FSys.GetDrive(DriveLetter).IsReady Then
                                    ' The volume is matched to a partition by serial number: the
                                    ' layout unit (1-based loop, 0-based arrays) whose serial
                                    ' equals the volume's gets the letter, then the disk's letter
                                    ' list is rebuilt and the method ends.
                                    Dim CurrentVolumeSerialNumber As String = GetCurrentVolumeSerialNumber(DriveLetter)
                                    For ix As Integer = 1 To dsk.DeviceLayOut.Units
                                        If dsk.DeviceLayOut.SerialNumber(ix - 1) = CurrentVolumeSerialNumber Then
                                            SystemDisks(Current_DiskDrive_Index).DeviceLayOut.DriveLetter(ix - 1) = DriveLetter
                                            SystemDisks(Current_DiskDrive_Index).m_DriveLetters.Clear()
                                            ListAllDriveLetters(SystemDisks(Current_DiskDrive_Index))
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            Catch ex As Exception
                                ' Any failure here ends the method, so the mapped-drive pass below
                                ' is skipped as well.
                                Exit Sub
                            End Try

                        End If
                        Current_DiskDrive_Index += 1
                    Next
                    Dim Di As DriveInfo
                    ' Reached only when no disk partition took the letter; with the type filter
                    ' and the Network test, only a mapped network drive whose root name equals
                    ' DriveLetter is passed to DiskDrive.AddNewMapDrives.
                    For Each Di In DriveInfo.GetDrives
                        If Di.DriveType <> DriveType.CDRom AndAlso Di.DriveType <> DriveType.Removable AndAlso Di.Name = DriveLetter Then
                            If Di.DriveType = IO.DriveType.Network Then
                                Call DiskDrive.AddNewMapDrives(Di.Name)
                            End If
                        End If
                    Next

                Case "Removed"
                    Current_DiskDrive_Index = 0
                    Try
                        If d_type <> IO.DriveType.CDRom OrElse d_type <> IO.DriveType.Removable Then
                            SystemVolumes.Add(DriveLetter)
                        End If
                    Catch ex As Exception
                    End Try
                    SystemVolumes.Remove(DriveLetter)
                    Try

                        ' Finds the first layout unit on any disk that holds the removed letter,
                        ' blanks it, rebuilds that disk's letter list and returns; the index again
                        ' tracks the position of dsk.
                        For Each dsk As DiskDrive In SystemDisks
                            For i As Integer = 1 To dsk.DeviceLayOut.Units
                                If dsk.DeviceLayOut.DriveLetter(i - 1) = DriveLetter Then
                                    IsThatConfigurationDriveLetterd(dsk.SymbolicName.ToLower)

                                    SystemDisks(Current_DiskDrive_Index).DeviceLayOut.DriveLetter(i - 1) = ""
                                    SystemDisks(Current_DiskDrive_Index).m_DriveLetters.Clear()
                                    ListAllDriveLetters(SystemDisks(Current_DiskDrive_Index))
                                    Exit Sub
                                End If
                            Next
                            Current_DiskDrive_Index += 1
                        Next
                    Catch ex As Exception
                        WriteToLog("ProcessDriveLetterArivalRemoval ->(1)" & ex.Message)
                    End Try


            End Select
        Catch ex As Exception
            WriteToLog("ProcessDriveLetterArivalRemoval ->(2)" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends, in unit order, each partition whose SystemID is not exactly "Unallocated "
    ''' (trailing space included) and that has a letter, adding its serial number alongside.
    ''' m_FirstDriveLetter then becomes the first non-empty entry, or stays empty: for units with
    ''' letters "", "E:\", "F:\" the list is E:\, F:\ and the first letter is E:\.
    ''' </summary>
    Private Sub ListAllDriveLetters(ByRef disk As DiskDrive)
        For ix As Integer = 1 To disk.DeviceLayOut.Units
            If disk.DeviceLayOut.SystemID(ix - 1) <> "Unallocated " AndAlso disk.DeviceLayOut.DriveLetter(ix - 1) <> "" Then
                disk.m_DriveLetters.Add(disk.DeviceLayOut.DriveLetter(ix - 1))
                disk.m_VolumeSerialNumber.Add(disk.DeviceLayOut.SerialNumber(ix - 1))
            End If
        Next
        disk.m_FirstDriveLetter = ""
        If disk.m_DriveLetters.Count > 0 Then
            For ix As Integer = 1 To disk.m_DriveLetters.Count
                If disk.m_DriveLetters(ix - 1) <> "" Then
                    disk.m_FirstDriveLetter = disk.m_DriveLetters(ix - 1)
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Compares the lowercased symbolic name with the configuration's source drive, then its backup
    ''' drive, so the source message wins if both names are equal. Any other disk, or an exception
    ''' while comparing, sends the general drive-list update instead.
    ''' </summary>
    Private Function IsThatConfigurationDriveArived(ByVal DeviceName As String) As Boolean
        Try
            Select Case DeviceName
                Case Current_Configuration.SourceDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration", "Source Disk Arival")

                Case Current_Configuration.BackupDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration", "Backup Disk Arival")
                Case Else
                    SendEzBackupMessage("Configuration", "Update Drives List")
            End Select
        Catch ex As Exception
            SendEzBackupMessage("Configuration", "Update Drives List")
        End Try
    End Function
    ''' <summary>
    ''' Removal counterpart of IsThatConfigurationDriveArived, with the same order and fallbacks,
    ''' sending the Removed messages.
    ''' </summary>
    Private Function IsThatConfigurationDriveRemoved(ByVal DeviceName As String) As Boolean

        Try
            Select Case DeviceName
                Case Current_Configuration.SourceDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration", "Source Disk Removed")

                Case Current_Configuration.BackupDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration", "Backup Disk Removed")
                Case Else
                    SendEzBackupMessage("Configuration", "Update Drives List")
            End Select
        Catch ex As Exception
            SendEzBackupMessage("Configuration", "Update Drives List")
        End Try

    End Function
    ''' <summary>
    ''' Reports a new or lost letter on the source or backup disk under the "Configuration Update"
    ''' requester. It returns at once for the product type tested first, sends nothing for other
    ''' disks, and logs when the comparison throws instead of falling back.
    ''' </summary>
    Private Function IsThatConfigurationDriveLetterd(ByVal DeviceName As String) As Boolean
        If MyApplication = Enums.ProductsType.EzDuplicator Then Exit Function
        Try
            Select Case DeviceName
                Case Current_Configuration.SourceDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration Update", "Source Drive Letter Arival")

                Case Current_Configuration.BackupDriveSymbolicName.ToLower
                    SendEzBackupMessage("Configuration Update", "Backup Drive Letter Arival")
            End Select
        Catch ex As Exception
            WriteToLog("IsThatConfigurationDriveArived ->" & ex.Message)
        End Try

    End Function
    Public Sub SendEzGuardNotification()

    End Sub

    ''' <summary>
    ''' Sends the numeric custom command Fun to a named Windows service through
    ''' ServiceController.ExecuteCommand; Windows accepts custom codes only from 128 to 255, and any
    ''' failure, including a missing service, is logged.
    ''' </summary>
    Private Sub ServiceControls(ByVal Fun As Integer)
        Dim Sc As ServiceController
        Try
            Sc = New ServiceController("EzGuard")
            Sc.ExecuteCommand(Fun)
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sends "Requester@Message" as WM_COPYDATA to two windows looked up by title, one after the
    ''' other; FindWindow returns zero for a window that is not open. For "Configuration" and
    ''' "Update Volumes List" the text is 33 characters, so cbData is 34 to count a terminating
    ''' null.
    ''' </summary>
    Public Sub SendEzBackupMessage(ByVal Requester As String, ByVal Message As String)
        Dim copyData As New COPYDATASTRUCT
        Dim senderHandle As IntPtr = Me.Handle
        Dim retval As IntPtr
        Dim ezBackupWindow As IntPtr = FindWindow(0, "EzBackup 5.0")
        Dim ezBackupWindowRef As New HandleRef(Me, ezBackupWindow)
        Dim ezDuplicatorWindow As IntPtr = FindWindow(0, "EzDuplicator")
        Dim ezDuplicatorWindowRef As New HandleRef(Me, ezDuplicatorWindow)
        ' The caption shows the first window's handle as a number, which is 0 when that window is
        ' not found.
        Me.Text = ezBackupWindow.ToInt32.ToString
        Dim sendmsg As IntPtr
        copyData.lpData = Requester & "@" & Message
        copyData.cbData = copyData.lpData.Length + 1
        sendmsg = SendMessage(ezBackupWindowRef, WM_COPYDATA, senderHandle, copyData)

        retval = SendMessage(ezDuplicatorWindowRef, WM_COPYDATA, senderHandle, copyData)

        ' Keeps the form, and with it the sender handle, alive until both SendMessage calls have
        ' returned.
        System.GC.KeepAlive(Me)
    End Sub

    Public Const WM_COPYDATA As Integer = &H4A
    Public Structure COPYDATASTRUCT
        Dim dwData As Integer
        Dim cbData As Integer
        Dim lpData As String
    End Structure
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As HandleRef, _
        ByVal Msg As UInteger, ByVal wParam As IntPtr, ByRef lParam As COPYDATASTRUCT) As IntPtr
    End Function
    Private Declare Function FindWindow Lib "user32.dll" Alias "FindWindow" (ByVal lpClassName As Integer, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Appends one entry per call, opening and closing the file each time; vbCrLf followed by
    ''' WriteLine leaves a blank line between entries. When IsWow64 is set, WOW64 file-system
    ''' redirection is switched off around the write so the log path resolves to the native system
    ''' folders, then restored with the saved value; a write failure goes only to debug output.
    ''' </summary>
    Public Sub WriteToLog(ByVal sText As String)
        Dim OldValue As Long '11/2/2016
        Dim objWriter As StreamWriter

        If IsWow64 Then Wow64DisableWow64FsRedirection(OldValue) '11/2/2016
        Try
            objWriter = File.AppendText(DataTypeLogPath)
            objWriter.WriteLine(sText & vbCrLf)
            objWriter.Close()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
        If IsWow64 Then Wow64RevertWow64FsRedirection(OldValue) '11/2/2016
    End Sub

End Class
