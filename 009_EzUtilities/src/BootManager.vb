' Reconnects a target disk after it is reloaded and, when the source disk boots through a BCD
' store, runs the boot manager preparation on the target. RefreshDisk drives the sequence: reload
' and online the target, check the source for a BCD record, poll until the target reappears with
' enough units, give its EFI partition a temporary letter, wait for volume letters, rescan, call
' bcd.PrepareVistaBootManager, then remove the letter. Disks are always matched across rescans by
' Guid, because each scan returns new DiskDrive objects. The drivesList field is shared, and
' RefreshDisk and WaitforDriveLetterAssignment both overwrite it with each fresh scan.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DevCon

Public Class BootManager

    ''' <summary>
    ''' Holds only the most recent scan; the scans here use different product types
    ''' (DISKIMAGEEXPRESS, and DISKPARTITIONEXPRESS in RefreshDisk), so its contents depend on which
    ''' call ran last.
    ''' </summary>
    Public drivesList() As DiskDrive
    ''' <summary>
    ''' Ends with the directory separator so that a file name such as skipbcd.txt can be appended
    ''' directly.
    ''' </summary>
    Public AppPath As String = Application.StartupPath & System.IO.Path.DirectorySeparatorChar

    ''' <summary>
    ''' Returns True only on the early exit, when the reload call gives a nonzero result; every
    ''' other path, including the full BCD path, returns False.
    ''' </summary>
    Public Function RefreshDisk(ByVal productid As ProductsType, ByVal Sourcedrive As SOLROTIA.DataType.DiskDrive, ByVal disk As SOLROTIA.DataType.DiskDrive) As Boolean
        Dim IsDriveReloaded As Boolean = False
        Dim IsDriveReconnect As Boolean = False
        Dim ret As Integer
        Dim Refreshsource As DiskDrive = Nothing
        Dim RefreshTarget As DiskDrive = Nothing
        Dim Availabledriverletter As String = ""
        Dim ScriptCMD As New ArrayList
        Dim efipartition_number As Integer = 0
        Dim efipartitionexist As Boolean = False
        Dim reconnect_counter As Integer = 0

        drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKIMAGEEXPRESS, True)
        ' Ten reconnect attempts with a 500 ms pause each, so the target gets about five seconds
        ' plus scan time to reappear.
        reconnect_counter = 10

        Try
            WriteToLog("entering.....ReloadDiskDrive...")
            ' A nonzero result sets IsDriveReloaded, and the check after the Try block then
            ' returns at once, skipping every later step.
            ret = DevCon.ReloadDiskDrive(disk.DiskIndex, disk.Guid)
            WriteToLog("exiting.....ReloadDiskDrive...")
            ' Zero letter and partition values are passed because only the disk index matters for
            ' bringing the disk online.
            DiskPartFunctions(disk.DiskIndex, 0, 0, DiskPart_Functions.OnLine, ScriptCMD)

            efipartitionexist = DoesTheSourceDeviceIncludeBcdBootRecord(Sourcedrive)
            ' A skipbcd.txt file beside the executable turns off the whole EFI letter and boot
            ' manager stage.
            If (System.IO.File.Exists(AppPath & "skipbcd.txt")) Then
                efipartitionexist = False
            End If

            ' Pauses three seconds and pumps window messages so that the reload can settle before
            ' the disk is scanned again.
            Threading.Thread.Sleep(3000)
            Application.DoEvents()
            If (ret <> 0) Then
                IsDriveReloaded = True
            End If
        Catch ex As Exception
            ' Errors are only shown to the user; the flow then goes on as though the reload had
            ' returned zero.
            MsgBox(ex.ToString)
        End Try

        If (IsDriveReloaded = True) Then Return IsDriveReloaded
        Refreshsource = Nothing
        RefreshTarget = Nothing

        WriteToLog("wait for drive to be refresh...")
        drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKIMAGEEXPRESS, True)
        For Each drive As DiskDrive In drivesList
            If (drive.Guid = Sourcedrive.Guid) Then
                Refreshsource = drive
                Exit For
            End If
        Next

        ' A matching target is accepted when it has at least as many units as the source. For
        ' example, if the source has 4 units, a target with 2 is skipped and polled again, while a
        ' target with 4 or 5 is taken.
        While IsDriveReconnect = False AndAlso reconnect_counter > 0
            drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKIMAGEEXPRESS, True)
            For Each drive As DiskDrive In drivesList
                If (drive.Guid = disk.Guid) Then
                    If (drive.DeviceLayOut.Units) <> Refreshsource.DeviceLayOut.Units Then
                        If (drive.DeviceLayOut.Units <= Refreshsource.DeviceLayOut.Units) Then
                            Exit For
                        End If
                    End If
                    RefreshTarget = drive
                    IsDriveReconnect = True
                    Exit For
                End If
            Next

            System.Threading.Thread.Sleep(500)
            WriteToLog("Target drive is reconnected")
            reconnect_counter -= 1
        End While
        WriteToLog(String.Format("reconnect_counter - {0}", reconnect_counter))
        ' After ten failed polls the target counts as not reconnected.
        If Not (IsDriveReconnect) Then Return False

        If (efipartitionexist) Then
            If (Sourcedrive.PartitinStyle = Enums.PartitionStyles.GPT) Then
                ' The helper returns a root such as "F:\", and Substring(0, 2) turns it into "F:"
                ' for diskpart.
                Availabledriverletter = BootManager.GetNextAvailableDriveLetter.Substring(0, 2)
                ' The number is 1-based; a result of 0 means no partition has the EFI system type,
                ' and the method returns False.
                efipartition_number = BootManager.GetEFIIndexPartition(RefreshTarget)
                WriteToLog("efi index is...." & efipartition_number)
                If (efipartition_number = 0) Then
                    WriteToLog("Unable to find index to th efi partition")
                    Return False
                Else
                    DiskPartFunctions(RefreshTarget.DiskIndex, Availabledriverletter, efipartition_number, DiskPart_Functions.AssignLetter, ScriptCMD)
                End If
            End If
            ' Rescans so that the newly assigned EFI letter appears in the disk objects used
            ' below.
            drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKIMAGEEXPRESS, True)
        End If

        Try
            ' Both disks are looked up again, because the earlier objects come from a scan taken
            ' before the letter change.
            For Each drive As DiskDrive In drivesList
                If (drive.Guid = Sourcedrive.Guid) Then
                    Refreshsource = drive
                    Exit For
                End If
            Next

            For Each drive As DiskDrive In drivesList
                If (drive.Guid = disk.Guid) Then
                    RefreshTarget = drive
                    Exit For
                End If
            Next
        Catch ex As Exception
            WriteToLog("Source Drive Letters " & ex.Message)
            Return False
        End Try


        Try
            ' If the letters do not appear, the hardware is rescanned and the wait is tried once
            ' more; the result of that second try is not checked, and any exceptions are
            ' discarded.
            If Not (WaitforDriveLetterAssignment(RefreshTarget, Refreshsource, False)) Then
                DevCon.ScanDiskDrive()
                Application.DoEvents()
                WaitforDriveLetterAssignment(RefreshTarget, Refreshsource, False)
            End If
        Catch ex As Exception

        End Try

        Threading.Thread.Sleep(2000)
        drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKPARTITIONEXPRESS, True)

        Try
            For Each drive As DiskDrive In drivesList
                If (drive.Guid = Sourcedrive.Guid) Then
                    Refreshsource = drive
                    Exit For
                End If
            Next
        Catch ex As Exception
            WriteToLog("Source Drive Letters " & ex.Message)
        End Try
        Try
            For Each drive As DiskDrive In drivesList
                If (drive.Guid = disk.Guid) Then
                    RefreshTarget = drive
                    Exit For
                End If
            Next
        Catch ex As Exception
            WriteToLog("Target Drive Letters->(2) " & ex.Message)
        End Try


        'add bcd if exist
        If (efipartitionexist = True) Then
            Dim bcd As New bcd
            Dim bcdret As Integer
            ' The refreshed source and target are passed so that the boot manager code sees the
            ' current letters. The temporary EFI letter is removed afterwards whatever the result.
            bcdret = bcd.PrepareVistaBootManager(Refreshsource, RefreshTarget)

            If (Availabledriverletter <> "") Then
                DiskPartFunctions(RefreshTarget.DiskIndex, Availabledriverletter, efipartition_number, DiskPart_Functions.RemoveLetter, ScriptCMD)
            End If
            ' A failed boot record update is logged but does not change the returned value.
            If (bcdret <> SOLROTIA.DataType.Enums.VStatus.Success) Then
                WriteToLog(String.Format("{0} The Boot record was Failed to updated....error code ({1} try boot editor ", Now, bcdret))
            End If
        End If
        Return IsDriveReloaded
    End Function

    ''' <summary>
    ''' Scans PartitionType from index 0 and returns the 1-based position of the first entry whose
    ''' string equals the EFI system GUID constant. For example, a match at PartitionType(1) returns
    ''' 2. If there is no match, it returns 0.
    ''' </summary>
    Public Shared Function GetEFIIndexPartition(ByVal Disk As DiskDrive) As Integer
        Dim i As Integer = 0
        WriteToLog("total units .... " & Disk.DeviceLayOut.Units)
        For i = 1 To Disk.DeviceLayOut.Units
            WriteToLog(String.Format("unit - {0} guid - {1}", i, Disk.DeviceLayOut.PartitionType(i - 1).ToString))
            If (Disk.DeviceLayOut.PartitionType(i - 1).ToString = SOLROTIA.DataType.Enums.PARTITION_SYSTEM_EFI_GUID) Then
                Return i
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Returns the first of "D:\" through "Z:\" that is not among the logical drives, so A to C are
    ''' never offered. It returns Nothing when all 23 are in use.
    ''' </summary>
    Public Shared Function GetNextAvailableDriveLetter() As String
        Dim arrDriveList() As String
        Dim strNextDriveLetter As String
        Dim strArrayAvailableLetters() As String
        Dim blnDriveLetterFound As Boolean = False
        Dim strAvailableDriveLetter As String
        Dim PartialAlphabet(22) As String
        PartialAlphabet(0) = "D:\"
        PartialAlphabet(1) = "E:\"
        PartialAlphabet(2) = "F:\"
        PartialAlphabet(3) = "G:\"
        PartialAlphabet(4) = "H:\"
        PartialAlphabet(5) = "I:\"
        PartialAlphabet(6) = "J:\"
        PartialAlphabet(7) = "K:\"
        PartialAlphabet(8) = "L:\"
        PartialAlphabet(9) = "M:\"
        PartialAlphabet(10) = "N:\"
        PartialAlphabet(11) = "O:\"
        PartialAlphabet(12) = "P:\"
        PartialAlphabet(13) = "Q:\"
        PartialAlphabet(14) = "R:\"
        PartialAlphabet(15) = "S:\"
        PartialAlphabet(16) = "T:\"
        PartialAlphabet(17) = "U:\"
        PartialAlphabet(18) = "V:\"
        PartialAlphabet(19) = "W:\"
        PartialAlphabet(20) = "X:\"
        PartialAlphabet(21) = "Y:\"
        PartialAlphabet(22) = "Z:\"
        strArrayAvailableLetters = PartialAlphabet
        ' GetLogicalDrives returns roots in the same "X:\" form, which lets IndexOf compare them
        ' exactly.
        arrDriveList = System.IO.Directory.GetLogicalDrives()

        For Each strAvailableDriveLetter In strArrayAvailableLetters
            If (System.Array.IndexOf(arrDriveList, strAvailableDriveLetter) < 0) Then
                strNextDriveLetter = strAvailableDriveLetter
                Exit For
            End If
        Next

        Return strNextDriveLetter
    End Function

    ''' <summary>
    ''' Polls until the target has at least the source's unit count and a letter wherever the
    ''' source has one, then returns True with the refreshed target in disk.
    ''' </summary>
    Public Function WaitforDriveLetterAssignment(ByRef disk As DiskDrive, ByRef Source As DiskDrive, Optional ByVal skipServer2003 As Boolean = True) As Boolean
        ' Tick on this forms timer fires only while messages are pumped, which is why each pass
        ' calls DoEvents. The 200 passes take at least 500 ms each, so the 60-second timer
        ' normally ends the wait first.
        Dim tm As New Timer
        Dim j As Integer
        Dim UnitsCount As Integer
        Dim sourceLettersCount As Integer
        Dim l As Integer
        Dim ret As Boolean = False
        Dim checker As Integer = 0

        AddHandler tm.Tick, AddressOf TimeoutCounterTimeOut
        tm.Interval = 60000
        tm.Tag = ""
        tm.Enabled = True

        j = 0
        Try
            ' If Source cannot be read, both counts stay 0. The unit loop then never runs, and the
            ' first target whose Guid matches is returned as True.
            sourceLettersCount = Source.Volumes.Length
            UnitsCount = Source.DeviceLayOut.Units
        Catch ex As Exception
            WriteToLog("WaitforDriveLetterAssignment Invalid Source Drive ->" & ex.Message)
        End Try

        For j = 1 To 200 'time out 60sec
            ' Every 25 passes, about 12.5 seconds of sleep, a hardware rescan is forced.
            If (checker = 25) Then
                DevCon.ScanDiskDrive()
                checker = 0
            End If

            Try
                drivesList = DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.DISKIMAGEEXPRESS, True)
                Application.DoEvents()
            Catch ex As Exception
                WriteToLog("WaitforDriveLetterAssignment Error Scanning ->" & ex.Message)

            End Try

            For Each drive As DiskDrive In drivesList
                Try
                    If (drive.Guid.ToLower = disk.Guid.ToLower) Then
                        Try
                            ' A target with fewer units than the source ends the wait with False
                            ' at once, without further polling.
                            If (drive.DeviceLayOut.Units) < UnitsCount Then
                                tm.Dispose()
                                Return False
                            End If
                            ' Units whose system ID contains "unallocated " are skipped, and so
                            ' are units with no letter on both disks. A target unit without a
                            ' letter where the source has one stops the loop early. For example,
                            ' with 3 units and unit 2 lettered only on the source, l stays 2 and
                            ' polling goes on.
                            For l = 1 To (UnitsCount)
                                If (drive.DeviceLayOut.SystemID(l - 1).ToLower.Contains("unallocated ")) Then
                                    Continue For
                                End If
                                If (drive.DeviceLayOut.DriveLetter(l - 1) = String.Empty AndAlso Source.DeviceLayOut.DriveLetter(l - 1) = String.Empty) Then
                                    Continue For
                                End If
                                If (drive.DeviceLayOut.DriveLetter(l - 1) = String.Empty) Then Exit For
                            Next
                            ' The loop ran to completion only if l ended at UnitsCount + 1.
                            If (l > UnitsCount) Then
                                ' The ByRef parameter hands the refreshed target object back to
                                ' the caller.
                                disk = drive
                                tm.Dispose()
                                Return True
                            End If
                        Catch ex As Exception
                            WriteToLog("WaitforDriveLetterAssignment(Backup)->" & ex.Message)
                            ' A failure while reading the layout abandons this pass; the next pass
                            ' scans again.
                            Exit For
                        End Try
                    End If
                Catch ex As Exception
                    WriteToLog("WaitforDriveLetterAssignment ->" & ex.Message)
                End Try
            Next

            For Each drive As DiskDrive In drivesList
                If (drive.Guid.ToLower = disk.Guid.ToLower) Then
                    WriteToLog("disk.Guid -> " & disk.Guid)
                    WriteToLog("drive.DeviceLayOut.Units ->" & drive.DeviceLayOut.Units & " Expecting: " & UnitsCount)
                    Exit For
                End If
            Next

            System.Threading.Thread.Sleep(500)
            checker += 1
            ' Tag is set by TimeoutCounterTimeOut once the 60-second interval elapses.
            If (tm.Tag = "Time Out") Then
                tm.Dispose()
                WriteToLog(Now & " Time -> WaitforDriveLetterAssignment")
                Return False
            End If
        Next

        tm.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Disables the timer so that it fires once, then sets the Tag text that the polling loop
    ''' checks.
    ''' </summary>
    Private Shared Sub TimeoutCounterTimeOut(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim t As Timer = CType(sender, Timer)
        t.Enabled = False
        t.Tag = "Time Out"
    End Sub

    ''' <summary>
    ''' Returns True at once when BcdPath contains "efi" (a case-sensitive check). Otherwise it
    ''' checks whether the BcdPath file exists under each volume root of the drive, and returns
    ''' False if it finds none.
    ''' </summary>
    Public Function DoesTheSourceDeviceIncludeBcdBootRecord(ByVal drive As DiskDrive) As Boolean
        Dim ret As Boolean = False
        Dim ispathefi As Boolean
        Dim ScriptCMD As New ArrayList
        If (drive Is Nothing) Then Return False


        'I need to know the source computer boot path generation
        Try
            ispathefi = drive.BcdPath.Contains("efi")
            If (ispathefi) Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        'I need to find the vlume # of the EFI type boot record base on source boot record style (mbr/efi)

        Dim Lettervolume As String = ""
        Dim VolIndex As Integer = 1
        WriteToLog(String.Format("Indentify source device boot record type....(2) total volumes: {0} total units: {1} ", drive.Volumes.Length, drive.DeviceLayOut.Units))

        For Each vol As String In drive.Volumes
            WriteToLog(String.Format("volume....{0} index - {1}", vol, VolIndex))
            ' A volume without a letter gets a temporary one for the file check. VolIndex is
            ' passed as the partition number, which assumes that volumes are listed in partition
            ' order starting at 1.
            If (vol = "") Then
                WriteToLog("Indentify source device boot record type....(3)")
                Lettervolume = BootManager.GetNextAvailableDriveLetter
                WriteToLog("New volume   " & Lettervolume)
                ' Assignment passes only the letter, for example "F", while removal below passes
                ' "F:".
                DiskPartFunctions(drive.DiskIndex, Lettervolume.Substring(0, 1), VolIndex, DiskPart_Functions.AssignLetter, ScriptCMD)
                WriteToLog(String.Format("Indentify boot record type------ {0}", Lettervolume & drive.BcdPath))
                If (System.IO.File.Exists(Lettervolume & drive.BcdPath)) Then
                    WriteToLog(String.Format("(1) Bcd type boot record found on path: {0}", Lettervolume & drive.BcdPath))
                    ret = True
                End If
                ' The temporary letter is removed before returning, so a found record leaves no
                ' extra letter on the source.
                DiskPartFunctions(drive.DiskIndex, Lettervolume.Substring(0, 2), VolIndex, DiskPart_Functions.RemoveLetter, ScriptCMD)
                If (ret) Then
                    Return True
                End If

                VolIndex += 1
            Else
                WriteToLog(String.Format("(3) serach for ...{0}", vol & drive.BcdPath))
                If (System.IO.File.Exists(vol & drive.BcdPath)) Then
                    WriteToLog(String.Format("(2) Bcd type boot record found on path: {0}", vol & drive.BcdPath))
                    Return True
                End If
                VolIndex += 1
            End If
        Next

        WriteToLog(String.Format("bcd not found", New Object() {}))

        Return False
    End Function
End Class
