' Runs the Windows disk tools diskpart, format.com and label.exe as hidden child processes.
' DiskPartFunctions writes the commands for one request into PartScript.txt in the startup folder.
' RunDiskPart runs diskpart on that script, captures and logs its output, then deletes the script;
' the two listing requests also parse that output into the caller's ArrayList. FormatVolume and
' FormatNewVolume run format.com and count a run as successful only if its output contains "Format
' complete."; FormatNewVolume then labels the volume through AssaignLabel. Calls must not overlap,
' because each one deletes and rewrites the same script file.
Option Explicit On
#Region " Imports "
Imports System.IO

Imports EzUtilities
Imports EzMigration.Utilities
Imports System.Diagnostics
#End Region

Namespace Global.EzMigration
Public Module DiskPart

#Region "Error Messages"
    Private Const COULD_NOT_CREATE_PARTITION As String = "EzBackup could not create the incremental backup partition."
    Private Const COULD_NOT_FIND_PARTITION As String = "EzBackup could not find the incremental backup partition."
    Private Const COULD_NOT_FORMAT_PARTITION As String = "EzBackup could not format the incremental backup partition."
    Private Const UNKNOWN_ERROR As String = "Unknown error while creating the incremental backup partition."
#End Region

#Region "Enums"

    ''' <summary>
    ''' DiskPartFunctions has a Case for only some of these values. The others, such as Detail or
    ''' DeletePartition, reach the common tail with an empty script, so diskpart runs with no
    ''' commands.
    ''' </summary>
    Public Enum DiskPart_Functions
        CreateInputFile
        SelectDisk
        SelectPartition
        CreatePartition
        DeletePartition
        ExtendVolume
        FormatVolume
        AssignLetter
        CreateEzBackupIncremetalVolume
        Detail
        List_Partition
        CreateAndFormatPartition
        GetTotalPartitions
        CreateLogicalVolume
        CreateAndFormaLogicaltPartition
        OnLine
        OffLine
        RemoveLetter
    End Enum

    ''' <summary>
    ''' SUCCESS is the first member and so has the value 0. The format functions return SUCCESS or
    ''' FAILURE depending on the text in the tool's output.
    ''' </summary>
    Public Enum ReturnCodes
        SUCCESS
        FAILURE
        Cancled
    End Enum

#End Region

#Region "Types"

    Public Structure NewPartition
        Public PartitionType As String
        Public AssignDriveLetter As String
        Public VolumeLetter As String
        Public FormatPartition As String
        Public QuickFormat As String
        Public VolumeLabel As String
        Public PrivateFileSystem As String
        Public CurrentLabel As String
        Public PartitionSize As Long

    End Structure

#End Region

#Region "Variables"
    Public PartitionInfo As NewPartition
    ''' <summary>
    ''' Holds the startup folder, ending in a separator. It is both where the script is written and
    ''' diskpart's working directory, which lets RunDiskPart pass the script by file name alone.
    ''' </summary>
    Dim AppPath As String = Application.StartupPath & Path.DirectorySeparatorChar
    Private _InProgress As Boolean = False

#End Region

#Region "Functions"
    ''' <summary>
    ''' Index is the disk number and Partition the partition number; Volume is usually a drive
    ''' letter, but SelectPartition and ExtendVolume write it as a number. Every path returns True,
    ''' so failures surface only as exceptions or in the logged output. Partitions must be a list,
    ''' not Nothing, for CreateAndFormatPartition and the two listing requests.
    ''' </summary>
    Public Function DiskPartFunctions(ByVal Index As Byte, _
                                      ByVal Volume As String, _
                                      ByVal Partition As Byte, _
                                      ByVal Request As DiskPart_Functions, _
                                      Optional ByRef Partitions As ArrayList = Nothing) As Boolean


        Dim ScriptFile As String = AppPath & "PartScript.txt"
        Dim results As String = ""
        ' Deleting first makes AppendText start an empty file, so the script holds only this
        ' call's commands.
        If File.Exists(ScriptFile) Then File.Delete(ScriptFile)
        Dim Writer As StreamWriter = File.AppendText(ScriptFile)
        Select Case Request


            Case DiskPart_Functions.SelectDisk
                Writer.WriteLine("select disk " & Index)

            Case DiskPart_Functions.SelectPartition

                ' The partition number is taken from the Volume string here, not from the
                ' Partition byte.
                Writer.WriteLine("select partition " & Volume)

            Case DiskPart_Functions.CreatePartition

                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("create partition primary")
                Writer.WriteLine("assign letter=" & Volume)

            ' The new partition's number is computed from the Partitions list the caller passes
            ' in, before diskpart runs. That list should come from an earlier List_Partition call
            ' on the same disk: if its last row is numbered 2, the script selects partition 3.
            Case DiskPart_Functions.CreateAndFormatPartition
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("create partition primary")
                'look to see what partition # was just created
                Writer.WriteLine("select partition " & GetPartitionNumber(Partitions))
                'format the new partition
                Writer.WriteLine("Format FS=NTFS LABEL=EzBackup QUICK")
                ' The letter is assigned after formatting, on the partition selected above.
                Writer.WriteLine("assign letter=" & Volume)
            Case DiskPart_Functions.AssignLetter
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("select partition " & Partition)
                Writer.WriteLine("assign letter=" & Volume)
            Case DiskPart_Functions.RemoveLetter
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("select partition " & Partition)
                Writer.WriteLine("remove letter=" & Volume)
            Case DiskPart_Functions.CreateLogicalVolume
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("select partition " & Partition)
                Writer.WriteLine("create partition logical")
                Writer.WriteLine("Format FS=NTFS LABEL=EzBackup QUICK")
                Writer.WriteLine("assign letter=" & Volume)

            ' Runs the script at once and returns, skipping the common tail. Replacing "Partition"
            ' with "@" splits the output into one piece per row, e.g. " 1    Primary  ...". Only
            ' pieces with a type keyword after a space are kept, which drops the column header.
            ' Rows are added to whatever Partitions already contains.
            Case DiskPart_Functions.List_Partition
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("list partition")

                'write rest of statments to close the file and run the script
                Writer.Close()
                RunDiskPart(ScriptFile, results)
                Dim PartitionList As New ArrayList
                results = results.Replace("Partition", "@")
                PartitionList.AddRange(results.Split("@"c))
                Dim entry As String
                For Each entry In PartitionList
                    If entry.Contains(" Primary") OrElse entry.Contains(" Logical") OrElse _
                    entry.Contains(" Extended") Then
                        Partitions.Add(entry)
                    End If
                Next
                Return True
            ' Writes the same script and parses it the same way as List_Partition; no count is
            ' computed here, only the list is filled.
            Case DiskPart_Functions.GetTotalPartitions
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("list partition")
                'write rest of statments to close the file and run the script
                Writer.Close()
                RunDiskPart(ScriptFile, results)
                Dim PartitionList As New ArrayList
                results = results.Replace("Partition", "@")
                PartitionList.AddRange(results.Split("@"c))
                Dim entry As String
                For Each entry In PartitionList
                    If entry.Contains(" Primary") OrElse entry.Contains(" Logical") OrElse _
                       entry.Contains(" Extended") Then
                        Partitions.Add(entry)
                    End If
                Next
                Return True
            ' Selects the volume by the number or letter in Volume and extends it into adjacent
            ' free space. The writer is closed here and again in the common tail.
            Case DiskPart_Functions.ExtendVolume
                Writer.WriteLine("select Volume " & Volume)
                Writer.WriteLine("extend")
                Writer.Close()
            Case DiskPart_Functions.OnLine
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("online disk")

            Case DiskPart_Functions.OffLine
                Writer.WriteLine("select disk " & Index)
                Writer.WriteLine("offline disk")

        End Select
        'write rest of statments to close the file and run the script
        Writer.Close()
        ' All requests except the two listings end here: the script is closed so its contents are
        ' flushed, and then it is run.
        RunDiskPart(ScriptFile, results)

        Return True

    End Function
    'get the last partition # from partitions  and add 1 for logical partition
    Private Function GetPartitionNumber(ByVal Partitions As ArrayList) As Integer

        ' Drops the first character of the last listed row, which is the space left after
        ' "Partition", then takes the text up to the next space. For " 2    Primary  ...",
        ' parts(0) is "2" and the result is 3. An empty list throws.
        Dim plist As String = Partitions(Partitions.Count - 1).ToString.Remove(0, 1)
        Dim parts() As String = plist.Split(" "c)
        Return CInt(CDbl(parts(0)) + 1)
    End Function
    ''' <summary>
    ''' Always returns True, and Result receives diskpart's whole standard output. If diskpart.exe
    ''' is missing from the system directory, another path is chosen only for major version 2 with
    ''' minor 0 or 2; otherwise the missing system path is still used.
    ''' </summary>
    Private Function RunDiskPart(ByVal scriptFile As String, ByRef Result As String) As Boolean

        Dim diskpart As New Process
        Dim DiskpartLocation As String = Path.Combine(Environment.SystemDirectory, "diskpart.exe")
        Dim OSVersion As Version = Environment.OSVersion.Version
        If Not File.Exists(DiskpartLocation) Then
            'if there is no diskpart set the call for the ezBackup diskpart
            Select Case Environment.OSVersion.Version.Major
                Case 2
                    Select Case OSVersion.Minor
                        Case 0 'nt
                            DiskpartLocation = "C:\Winnt\System32\diskpart.exe"

                        Case 2
                            DiskpartLocation = _
                                "C:\Program Files (x86)\SOLROTIA\EzBackup 5.0\diskpart.exe"

                    End Select
            End Select


        End If
        ' /s makes diskpart read its commands from the script. Only the file name is passed, which
        ' works because the working directory set below is AppPath, where the script lives.
        diskpart.StartInfo.Arguments = "/s " & Path.GetFileName(scriptFile)
        diskpart.StartInfo.CreateNoWindow = True
        diskpart.StartInfo.FileName = DiskpartLocation
        diskpart.StartInfo.RedirectStandardOutput = True
        diskpart.StartInfo.UseShellExecute = False
        diskpart.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        diskpart.StartInfo.RedirectStandardInput = False
        diskpart.StartInfo.WorkingDirectory = AppPath
        WriteToLog(diskpart.StartInfo.FileName & " " & diskpart.StartInfo.Arguments)
        diskpart.Start()
        ' Output is read only after the process exits, and is then logged together with the
        ' command line.
        diskpart.WaitForExit()
        Result = diskpart.StandardOutput.ReadToEnd
        WriteToLog(Result)
        diskpart.Close()
        diskpart.Dispose()

        ' The script is removed after every run; DiskPartFunctions also deletes any leftover copy
        ' before writing.
        File.Delete(scriptFile)
        Return True
    End Function

    ' Reports the progress of a format operation.
    Public Delegate Sub UpdateFormatProgressDlgt(ByVal percentDone As Integer)

    ' Formats the specified volume using the "format.com" utility, and updates
    ' progress display during the process.
    Public Function FormatVolume(ByVal vol As String, ByVal progressCallback As UpdateFormatProgressDlgt) As ReturnCodes

        ' The drive's total size is needed to turn format.com's megabyte counts into a percentage.
        Dim exeFormat As New Process

        Dim volumeSize As Long
        Try
            volumeSize = (New DriveInfo(vol)).TotalSize
        Catch ex As System.IO.IOException
            WriteToDebug("Error getting size of volume to format (" & vol & "): " & ex.ToString)
            volumeSize = 0
        End Try

        Dim quickFormattingTag As String
        Dim quickFormattingNum As Long
        Dim progressGuess As Long
        Dim needsInputDoubleCheck As Boolean = False

        Dim progress As Integer = 0
        Dim totalOutput As String = ""
        Dim lineOutput As String = ""

        ' Version.ToString(2) gives "major.minor". On 5.0 the confirmation is typed as "y" on
        ' standard input; on other versions /Y is passed as an argument instead.
        If Environment.OSVersion.Version.ToString(2).StartsWith("5.0") Then
            needsInputDoubleCheck = True
        End If

        With exeFormat
            ' For vol "E:\" the arguments become "E: /FS:NTFS /V:EzBackup/Q", plus " /Y" when the
            ' OS version is not 5.0.
            .StartInfo.Arguments = vol.TrimEnd("\"c) & " /FS:NTFS /V:EzBackup/Q"
            .StartInfo.CreateNoWindow = True
            .StartInfo.FileName = "format.com"
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.UseShellExecute = False
            .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            If needsInputDoubleCheck Then
                .StartInfo.RedirectStandardInput = True
            Else
                .StartInfo.Arguments &= " /Y"
            End If

            .Start()

            If needsInputDoubleCheck Then
                .StandardInput.WriteLine("y")
                .StandardInput.Close()
            End If

            ' This code scrapes the output of the "format" command line utility for a
            ' customized message to determine how far along the format process is.
            progress = 0
            ' Stops at process exit or at the first empty or missing line. A line "QuickFormatting
            ' 512M" on a 1073741824-byte drive gives 512 * 1048576 = 536870912 bytes, so the
            ' callback gets 50. The callback runs on this thread, once per matching line.
            Do Until .HasExited
                lineOutput = .StandardOutput.ReadLine
                If lineOutput Is Nothing Or lineOutput = "" Then Exit Do
                totalOutput &= lineOutput

                If volumeSize > 0 AndAlso lineOutput.IndexOf("QuickFormatting ") >= 0 Then
                    quickFormattingTag = lineOutput.Remove(0, "QuickFormatting ".Length)
                    quickFormattingNum = CLng(quickFormattingTag.TrimEnd("M"c))
                    progressGuess = quickFormattingNum * 1048576L
                    progress = CInt((progressGuess * 100) / volumeSize)

                    progressCallback.Invoke(progress)
                End If

                System.Threading.Thread.Sleep(100)
            Loop

            ' Collects any output left after the loop, so the success check sees the full text.
            totalOutput &= .StandardOutput.ReadToEnd
            If totalOutput.IndexOf("Format complete.") >= 0 Then
                Return ReturnCodes.SUCCESS
            Else
                Return ReturnCodes.FAILURE
            End If
        End With
    End Function
    ' Formats the specified volume using the "format.com" utility, and updates
    ' progress display during the process.
    Public Function FormatNewVolume(ByVal vol As String, ByVal FileSystem As String, ByVal VolumeName As String, ByVal progressCallback As UpdateFormatProgressDlgt) As ReturnCodes

        ' Follows FormatVolume, but the file system comes from the caller and no /V label is
        ' passed; the label is set afterwards with label.exe.
        Dim exeFormat As New Process

        Dim volumeSize As Long
        Try
            volumeSize = New DriveInfo(vol).TotalSize
        Catch ex As System.IO.IOException
            WriteToDebug("Error getting size of volume to format (" & vol & "): " & ex.ToString)
            volumeSize = 0
        End Try

        Dim quickFormattingTag As String
        Dim quickFormattingNum As Long
        Dim progressGuess As Long
        Dim needsInputDoubleCheck As Boolean = False

        Dim progress As Integer = 0
        Dim totalOutput As String = ""
        Dim lineOutput As String = ""

        If Environment.OSVersion.Version.ToString(2).StartsWith("5.0") Then
            needsInputDoubleCheck = True
        End If

        With exeFormat
            ' For vol "E:\" and FileSystem "FAT32" the arguments become "E: /FS:FAT32 /Q", plus "
            ' /Y" when the OS version is not 5.0.
            .StartInfo.Arguments = String.Format("{0} /FS:{1} /Q", _
                                            vol.TrimEnd("\"c), _
                                            FileSystem)
            .StartInfo.CreateNoWindow = True
            .StartInfo.FileName = "format.com"
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.UseShellExecute = False
            .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            If needsInputDoubleCheck Then
                .StartInfo.RedirectStandardInput = True
            Else
                .StartInfo.Arguments &= " /Y"
            End If

            .Start()

            If needsInputDoubleCheck Then
                .StandardInput.WriteLine("y")
                .StandardInput.Close()
            End If

            progress = 0
            ' Polls every 100 ms until format.com exits; the callback is only invoked if a line
            ' contains "QuickFormatting ".
            Do Until .HasExited
                totalOutput &= lineOutput

                If volumeSize > 0 AndAlso lineOutput.IndexOf("QuickFormatting ") >= 0 Then
                    quickFormattingTag = lineOutput.Remove(0, "QuickFormatting ".Length)
                    quickFormattingNum = CLng(quickFormattingTag.TrimEnd("M"c))
                    progressGuess = quickFormattingNum * 1048576L
                    progress = CInt((progressGuess * 100) / volumeSize)

                    progressCallback.Invoke(progress)
                End If

                System.Threading.Thread.Sleep(100)
            Loop

            totalOutput &= .StandardOutput.ReadToEnd

            ' The label is applied before the format result is checked, whether or not the format
            ' succeeded.
            If Not VolumeName = "" Then
                AssaignLabel(vol, VolumeName)
            End If

            If totalOutput.IndexOf("Format complete.") >= 0 Then
                Return ReturnCodes.SUCCESS
            Else
                Return ReturnCodes.FAILURE
            End If
        End With
    End Function
    ' Assigns the volume label using the label.exe utility.
    Public Function AssaignLabel(ByVal vol As String, ByVal labletoassign As String) As ReturnCodes

        ' Runs label.exe with arguments such as "E: BACKUP" and blocks, checking every 100 ms,
        ' until it exits. Its output is neither read nor examined.
        Dim Labelprocess As New Process

        Dim needsInputDoubleCheck As Boolean = False

        Dim progress As Integer = 0
        Dim totalOutput As String = ""
        Dim lineOutput As String = ""

        If Environment.OSVersion.Version.ToString(2).StartsWith("5.0") Then
            needsInputDoubleCheck = True
        End If

        With Labelprocess
            .StartInfo.Arguments = String.Format("{0} {1}", _
                                            vol.TrimEnd("\"c), _
                                            labletoassign)
            .StartInfo.CreateNoWindow = True
            .StartInfo.FileName = "label.exe"
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.UseShellExecute = False
            .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            If needsInputDoubleCheck Then
                .StartInfo.RedirectStandardInput = True
            End If

            .Start()

            progress = 0
            Do Until .HasExited
                System.Threading.Thread.Sleep(100)
            Loop

        End With
    End Function
#End Region


End Module
End Namespace
