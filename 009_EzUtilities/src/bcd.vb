' Rewrites the drive-letter entries in a disk's Windows boot configuration store so that letters
' taken from a source disk point at the matching volumes of a target disk. PrepareVistaBootManager
' drives the flow. ReadBcdInformation dumps the target store to a text file by running bcdedit
' /enum all through a generated batch file, and the dump is parsed into BcdStores. Each device
' value that holds a letter is remapped through GetMatchingVolume by volume serial number, and the
' resulting bcdedit /set commands go into a second batch run with ShellAndWait. The IsWow64 field,
' refreshed by PrepareVistaBootManager and ReadBcdInformation, decides whether WOW64 file-system
' redirection is suspended around the bcdedit runs. PrepareVistaBootManager keeps its dumps,
' script and output files in the Boot folder named by AppPath.
Imports SOLROTIA.DataType

Public Class bcd
    ''' <summary>
    ''' One parsed bcdedit dump: StoreObject holds one entry per identifier block, plus one trailing
    ''' empty slot left by the parser's ReDim.
    ''' </summary>
    Public Structure BcdStore
        Dim StoreObject() As BcdObject

    End Structure
    ''' <summary>
    ''' One object of the dump: BcdElemnet(0) is its identifier line and later entries are its
    ''' remaining lines in order, again followed by one unused slot.
    ''' </summary>
    Public Structure BcdObject
        Dim BcdElemnet() As String

    End Structure

    ''' <summary>
    ''' Only index 0 is filled, because the parser never advances StoreCounter.
    ''' </summary>
    Public BcdStores() As BcdStore

    ''' <summary>
    ''' Ends in a backslash, so file names are appended directly.
    ''' </summary>
    Public AppPath As String = String.Format("{0}\{1}\", Application.StartupPath, "Boot")
    Enum ReturnCodes
        SUCCESS = 0
        FAILURE = 1
        Cancled = 2
    End Enum
    ''' <summary>
    ''' ShellAndWait and ReadBCDDataStoreFile read this, so calling them before
    ''' PrepareVistaBootManager or ReadBcdInformation has set it leaves the default False.
    ''' </summary>
    Public IsWow64 As Boolean = False
    Public Function PrepareVistaBootManager(ByVal SourceDrive As SOLROTIA.DataType.DiskDrive, ByVal TargetDrive As SOLROTIA.DataType.DiskDrive) As SOLROTIA.DataType.Enums.BcdDataReturnCods

        Dim BcdPath As String
        Dim SourceBcd As String = "boot\bcd"
        ' Six fresh empty stores on every call, which drops anything parsed by an earlier call.
        ReDim BcdStores(5)
        Dim VolPosition As Integer = 0
        Dim ObjectCounter As Integer = -1
        Dim TmpBCddata As String
        Dim ElementCounter As Integer = -1
        Dim Element As String
        Dim VarVal As String
        Dim StoreCounter As Integer = 0
        Dim TotalRecords As Integer
        Dim VolumeID As String
        Dim BootMgrID As String = ""
        Dim BcdCommand As String = ""
        Dim SourceReader As IO.StreamReader

        IsWow64 = AreWeRunningWindows64Bit()

        ' A path relative to a volume root; it is appended to the target letter in every generated
        ' /store argument.
        SourceBcd = SourceDrive.BcdPath
        WriteToLog(String.Format("(1) {0} BcdPath {1}", Now.ToLongDateString, SourceBcd))
        If TargetDrive.Volumes.Length = 0 Then
            WriteToLog(String.Format("Total Volumes {0}", TargetDrive.Volumes.Length))
            Return Enums.BcdDataReturnCods.NoVolume
        End If
        ' The store dumped here belongs to the target drive. ReadBcdInformation rewrites this file
        ' for each target volume that holds a store, so the dump of the last such volume is the
        ' one parsed.
        ReadBcdInformation(TargetDrive, AppPath & "SourceBcdData.txt")
        Try
            If IO.File.Exists(AppPath & "SourceBcdData.txt") Then
                Dim fi As IO.FileInfo
                fi = New IO.FileInfo(AppPath & "SourceBcdData.txt")
                If fi.Length = 0 Then
                    WriteToLog(String.Format("the size of the {0} is 0", AppPath & "SourceBcdData.txt"))
                    Return Enums.BcdDataReturnCods.Failed
                End If
                SourceReader = IO.File.OpenText(AppPath & "SourceBcdData.txt")
                Do While SourceReader.Peek <> -1
                    TmpBCddata = SourceReader.ReadLine
                    If TmpBCddata.Contains("identifier") Then
                        ObjectCounter += 1
                        ElementCounter = 0
                        ' StoreObject grows to ObjectCounter + 2 slots, so one slot past the
                        ' current object always stays Nothing; the loops below stop at Length - 1
                        ' because of it.
                        ReDim Preserve BcdStores(StoreCounter).StoreObject(ObjectCounter + 1)
                        ' The identifier line becomes element 0 and ElementCounter moves to 1 for
                        ' the object's following lines.
                        ReDim BcdStores(StoreCounter).StoreObject(ObjectCounter).BcdElemnet(ElementCounter + 1)
                        Dim pos As Integer = TmpBCddata.IndexOf(" ")
                        BcdStores(StoreCounter).StoreObject(ObjectCounter).BcdElemnet(ElementCounter) = TmpBCddata
                        ElementCounter += 1

                    Else
                        ' Blank lines, dashed underlines and the section headings bcdedit prints
                        ' are not elements and are dropped.
                        If TmpBCddata = String.Empty Then Continue Do
                        If TmpBCddata.Contains("-----") Then Continue Do
                        If TmpBCddata.Contains("Windows Boot Manager") Then Continue Do
                        If TmpBCddata.Contains("Windows Boot Loader") Then Continue Do
                        If TmpBCddata.Contains("Resume from Hibernate") Then Continue Do
                        If TmpBCddata.Contains("Windows Memory Tester") Then Continue Do
                        If TmpBCddata.Contains("EMS Setting") Then Continue Do
                        If TmpBCddata.Contains("Debugger Settings") Then Continue Do
                        If TmpBCddata.Contains("RAM Defects") Then Continue Do
                        If TmpBCddata.Contains("Boot Loader Settings") Then Continue Do
                        If TmpBCddata.Contains("Hypervisor Settings") Then Continue Do
                        If TmpBCddata.Contains("Resume Loader Settings") Then Continue Do
                        If TmpBCddata.Contains("Device Options") Then Continue Do
                        If TmpBCddata.Contains("Windows Legacy OS Loader") Then Continue Do
                        ' Lines before the first identifier have no object to join and are
                        ' discarded.
                        If ObjectCounter <> -1 Then

                            ReDim Preserve BcdStores(StoreCounter).StoreObject(ObjectCounter).BcdElemnet(ElementCounter + 1)
                            BcdStores(StoreCounter).StoreObject(ObjectCounter).BcdElemnet(ElementCounter) = TmpBCddata
                            ElementCounter += 1
                        End If
                    End If
                Loop
                SourceReader.Close()
            End If
        Catch ex As Exception
            WriteToLog("PrepareVistaBootManager->(1) " & ex.Message)
            Return Enums.BcdDataReturnCods.ModifingBcdError
        End Try
        ' No dump, or one with no identifier line, leaves no store to rewrite, as an empty dump.
        If BcdStores(0).StoreObject Is Nothing Then
            Return Enums.BcdDataReturnCods.Failed
        End If

        ' Output files from earlier runs are removed, so only the numbered files of this run
        ' remain; any path under AppPath that contains the name matches.
        Dim files() As String = IO.Directory.GetFiles(AppPath)
        For Each file As String In files
            If file.Contains("RestopnseFile") Then
                IO.File.Delete(file)
            End If
        Next
        Dim builder As New System.Text.StringBuilder

        ' Letter and colon of the first lettered target volume that has a store file at the UEFI
        ' or BIOS location.
        BcdPath = GetTagetBCDPath(TargetDrive)
        ' No lettered target volume holds a store (the dump came through a letter given only for it, or
        ' from an earlier run), and /store would name a store on the current drive: nothing is set.
        If BcdPath = "" Then Return Enums.BcdDataReturnCods.Failed
        '' Need to Mark boot mgr description as this should not be overwrite by source
        Dim TotalStores As Integer = BcdStores(0).StoreObject.Length - 1


        Dim ResponseFilePath As String = AppPath & "RestopnseFile.txt"
        Dim ResponseFileCounter As Integer = 0
        Dim FoundBootMgr As Integer
        Dim FoundOsLoader As Integer
        Dim Token As String = ""
        Dim BcdElement As String = ""
        Dim CurrentVol As String = ""
        VolumeID = ""
        ' Process SourceBcdData and write
        '' Need to write a response file that can be used to write data that has devivce and osdevice  tokens
        '' that need to be translated to new volume name.
        ' walking though the objects with matching elements and pushing the values to the target BCD store.

        For FoundBootMgr = 1 To BcdStores(0).StoreObject.Length - 1 ' each objects
            ' FoundBootMgr and FoundOsLoader count from 1; subtracting one indexes the real
            ' entries and leaves out the trailing empty slot that each array carries.
            For FoundOsLoader = 1 To BcdStores(0).StoreObject(FoundBootMgr - 1).BcdElemnet.Length - 1 '' each elements
                Try
                    ' Token is the text before the first space, and BcdElement is the rest with
                    ' leading spaces removed, so "device   partition=C:" gives device and
                    ' partition=C:. A line with no space makes Substring throw, and the Catch
                    ' returns ModifingBcdError.
                    Token = BcdStores(0).StoreObject(FoundBootMgr - 1).BcdElemnet(FoundOsLoader - 1).Substring(0, BcdStores(0).StoreObject(FoundBootMgr - 1).BcdElemnet(FoundOsLoader - 1).IndexOf(" "))
                    BcdElement = BcdStores(0).StoreObject(FoundBootMgr - 1).BcdElemnet(FoundOsLoader - 1).Substring(Token.Length, BcdStores(0).StoreObject(FoundBootMgr - 1).BcdElemnet(FoundOsLoader - 1).Length - Token.Length).TrimStart(" ")
                    ' The identifier is always element 0, so BootMgrID names the object that the
                    ' following device lines belong to.
                    If Token.ToLower = "identifier" Then
                        BootMgrID = BcdElement
                    End If
                    ''see if contains : for volume
                    If Token.ToLower.Contains("device") Then
                        If BcdElement = "" Then

                        ElseIf BcdElement.Contains(":") Then
                            ' The letter is the single character before the first colon. For
                            ' partition=C:, IndexOf gives 11 and CurrentVol is C:, which is looked
                            ' up with a trailing backslash to match the source drive's volume
                            ' strings.
                            VolPosition = BcdElement.IndexOf(":")
                            CurrentVol = BcdElement.Substring(VolPosition - 1, 2)
                            VolumeID = GetMatchingVolume(SourceDrive, TargetDrive, CurrentVol & "\")
                            ' Replace swaps every occurrence of the old letter in the value, so
                            ' partition=C: becomes partition=F: when the matching target volume is
                            ' F:.
                            BcdElement = BcdElement.Replace(CurrentVol, VolumeID)

                            ' Each command writes its output to its own file (RestopnseFile.txt_0,
                            ' _1 and so on) and ends in CRLF, giving one command per batch line.
                            ' The store path joins the target letter to the source drive's
                            ' BcdPath.
                            BcdCommand = String.Format("bcdedit /store {0}{6} /set {1} {2} {3} > {4}{5}", BcdPath, BootMgrID, Token, BcdElement, """" & ResponseFilePath & "_" & ResponseFileCounter & """", vbCrLf, SourceBcd)
                            ResponseFileCounter += 1
                            builder.Append(BcdCommand)
                        End If
                    End If
                Catch ex As Exception
                    WriteToLog("PrepareVistaBootManager->(2) " & ex.Message)
                    WriteToLog("Element -> " & Token & " Value -> " & BcdElement & " VolPosition -> " & VolPosition & " CurrentVol-> " & CurrentVol)
                    Return Enums.BcdDataReturnCods.ModifingBcdError
                End Try
            Next
        Next
        Dim mypath As String
        ' No device value held a drive letter, so nothing needs changing and no script is written
        ' or run.
        If ResponseFileCounter = 0 Then

            Return Enums.BcdDataReturnCods.Succeeded

        End If
        mypath = AppPath & "ChangeVistaBootSettings.bat"
        Dim ScriptFile As IO.StreamWriter = IO.File.CreateText(mypath)
        ScriptFile.Write(builder)
        ScriptFile.Close()
        ShellAndWait(mypath)
        ' The target store is dumped again after the script has finished, because ShellAndWait
        ' blocks until the batch exits.
        ReadBcdInformation(TargetDrive, AppPath & "BackupBcdData.txt")
        Return Enums.BcdDataReturnCods.Succeeded
    End Function
    ''' <summary>
    ''' Uses efi\microsoft\boot\bcd when PartitinStyle is 1 and \boot\bcd otherwise, and returns the
    ''' first two characters of the first volume holding that file, such as F:. Empty, unlettered
    ''' entries are skipped. A probe error is shown in a message box and the scan goes on. An empty
    ''' string means no volume matched.
    ''' </summary>
    Private Function GetTagetBCDPath(ByVal Disk As SOLROTIA.DataType.DiskDrive) As String
        Dim BcdPath As String = "\boot\bcd"
        If Disk.PartitinStyle = 1 Then BcdPath = "efi\microsoft\boot\bcd"
        For Each Vol As String In Disk.Volumes
            Try
                If Vol = "" Then Continue For
                If IO.File.Exists(Vol & BcdPath) Then
                    Return Vol.Substring(0, 2)
                End If
            Catch ex As Exception
                MsgBox(String.Format("GetTagetBCDPath: {0}", ex.Message))
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Volumes and VolumeSerialNumbers are read as parallel arrays, so the counters turn a
    ''' serial-number match into an index into the target's Volumes. CurrentVol must be written the
    ''' way Volumes entries are, for example C:\. The result is the target letter and colon, or an
    ''' empty string after logging when nothing matches.
    ''' </summary>
    Public Function GetMatchingVolume(ByVal SourceDrive As SOLROTIA.DataType.DiskDrive, ByVal TargetDrive As SOLROTIA.DataType.DiskDrive, ByVal CurrentVol As String) As String
        Dim CurCounter As Integer = 0
        Dim TargetCounter As Integer = 0
        Dim SerialNumber As String
        For Each Vol As String In SourceDrive.Volumes
            If CurrentVol = Vol Then
                SerialNumber = SourceDrive.VolumeSerialNumbers(CurCounter)
                For Each Str As String In TargetDrive.VolumeSerialNumbers
                    If Str = SerialNumber Then
                        Return TargetDrive.Volumes(TargetCounter).Substring(0, 2)
                    End If
                    TargetCounter += 1
                Next
            End If
            CurCounter += 1
        Next
        WriteToLog("unable to match Volume")
        Return ""
    End Function
    ''' <summary>
    ''' Writes a one-line batch that dumps Store with bcdedit /enum all into BcdPath, then runs it
    ''' hidden and waits, logging stderr. A launch error only raises a message box, so SUCCESS comes
    ''' back whenever the script could be written.
    ''' </summary>
    Private Function ReadBCDDataStoreFile(ByVal Store As String, ByVal BcdPath As String) As Enums.ReturnCodes
        Dim BcdCommand As String


        Dim Bcdpro As New Process
        Dim bAlreadyDisabled As Boolean = False
        Dim pv As Long
        BcdCommand = String.Format("bcdedit.exe /store {0} /enum all > {1}", Store, """" & BcdPath & """")
        WriteToLog(BcdCommand)
        Dim ScriptFile As IO.StreamWriter
        Try
            ScriptFile = IO.File.CreateText(AppPath & "ReadVistaBCDData.bat")
            ScriptFile.Write(BcdCommand)
            ScriptFile.Close()
        Catch ex As Exception
            WriteToLog("Error creating Vista boot settings script: " & ex.ToString)
            Return Enums.ReturnCodes.FAILURE
        End Try

        ' With IsWow64 set, redirection is suspended so that a 32-bit process reaches the native
        ' System32 bcdedit, and it is reverted after the run.
        If Me.IsWow64 Then
            ' The API returns nonzero on success, so a True value here means the disable worked; a
            ' zero result is logged with the last Win32 error.
            bAlreadyDisabled = (Wow64DisableWow64FsRedirection(pv) <> 0)
            If Not bAlreadyDisabled Then
                Dim h = Err.LastDllError
                WriteToLog(String.Format("we are having problem with redirecting the 64 bit....error code is: {0}", Err.LastDllError))
            End If

        End If

        Try
            Bcdpro.StartInfo.CreateNoWindow = True
            Bcdpro.StartInfo.RedirectStandardOutput = True
            Bcdpro.StartInfo.UseShellExecute = False
            Bcdpro.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

            Bcdpro.StartInfo.FileName = AppPath & "ReadVistaBCDData.bat"
            Bcdpro.StartInfo.WorkingDirectory = AppPath
            Bcdpro.StartInfo.Verb = "runas"
            Bcdpro.StartInfo.RedirectStandardOutput = True
            Bcdpro.StartInfo.RedirectStandardError = True
            Bcdpro.StartInfo.Arguments = "" 'parameters

            Bcdpro.Start()
            Bcdpro.WaitForExit()
            WriteToLog(String.Format("bcd result: {0}", Bcdpro.StandardError.ReadToEnd))
        Catch ex As Exception
            MsgBox("Error running Vista boot settings script: " & ex.Message)
        End Try
        Try
            If Me.IsWow64 Then
                bAlreadyDisabled = (Wow64RevertWow64FsRedirection(pv) <> 0)
                If Not bAlreadyDisabled Then
                    WriteToLog("we are having problem with reverting the 64 bit....")
                End If
            End If

        Catch ex As Exception
        End Try

        Return ReturnCodes.SUCCESS

    End Function
    ''' <summary>
    ''' The same dump as ReadBCDDataStoreFile, without the redirection toggling or stderr logging;
    ''' it returns SUCCESS once the script is written, whatever the run did.
    ''' </summary>
    Private Function SaveBCDDataStoreFile(ByVal Store As String, ByVal BcdPath As String) As Enums.ReturnCodes
        Dim BcdCommand As String


        Dim Bcdpro As New Process

        BcdCommand = String.Format("bcdedit /store {0} /enum all > {1}", Store, """" & BcdPath & """")

        Dim ScriptFile As IO.StreamWriter
        Try
            ScriptFile = IO.File.CreateText("ReadVistaBCDData.bat")
            ScriptFile.Write(BcdCommand)
            ScriptFile.Close()
        Catch ex As Exception
            WriteToLog("Error creating Vista boot settings script: " & ex.ToString)
            Return Enums.ReturnCodes.FAILURE
        End Try

        Try
            Bcdpro.StartInfo.CreateNoWindow = True
            Bcdpro.StartInfo.RedirectStandardOutput = True
            Bcdpro.StartInfo.UseShellExecute = False
            Bcdpro.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

            Bcdpro.StartInfo.FileName = AppPath & "ReadVistaBCDData.bat"
            Bcdpro.StartInfo.WorkingDirectory = AppPath
            Bcdpro.StartInfo.Verb = "runas"
            Bcdpro.StartInfo.RedirectStandardOutput = True
            Bcdpro.StartInfo.Arguments = "" 'parameters

            Bcdpro.Start()
            Bcdpro.WaitForExit()
        Catch ex As Exception
            MsgBox("Error running Vista boot settings script: " & ex.Message)
        End Try


        Return ReturnCodes.SUCCESS

    End Function
    ''' <summary>
    ''' Returns the first of D: to Z:, in the form X:\, that GetLogicalDrives does not report, or an
    ''' empty string when all are taken; A, B and C are never offered.
    ''' </summary>
    Public Function GetNextAvailableDriveLetter() As String
        Dim driveLetters() As Object = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        Dim computersDrives() As Object
        Dim atLeastOneIsFree As Boolean = False
        Dim driveLetter, retunLetter As String
        retunLetter = ""
        computersDrives = IO.Directory.GetLogicalDrives()
        For Each driveLetter In driveLetters
            If Array.IndexOf(computersDrives, driveLetter) < 0 Then
                retunLetter = driveLetter
                Exit For
            End If
        Next driveLetter
        Return retunLetter
    End Function
    Dim reader As IO.StreamReader
    ''' <summary>
    ''' For every volume of the drive that holds a store, dumps that store into BcdDataFile, first
    ''' giving a temporary letter to each unlettered volume. The letter goes only into the loop
    ''' variable, so drive.Volumes keeps its empty entries. The file is deleted before each dump, so
    ''' what remains comes from the last volume that holds a store.
    ''' </summary>
    Public Sub ReadBcdInformation(ByVal drive As SOLROTIA.DataType.DiskDrive, ByVal BcdDataFile As String)
        Dim PartitionOffSet As Integer
        Dim AdditionalVolumnLetters As ArrayList
        IsWow64 = AreWeRunningWindows64Bit()

        '' Create a list of driveletters

        PartitionOffSet = 1
        Dim VolumeString As String

        ' PartitionOffSet is the partition number passed to DiskPart. It advances only when a
        ' letter assignment does not show up or a dump comes out empty, not once per volume.
        AdditionalVolumnLetters = New ArrayList
        Dim OperationResult As String = "No"
        Dim wizard As DiskManagerWizard

        For Each VolumeString In drive.Volumes
            If VolumeString = "" Then
                wizard = New DiskManagerWizard

                VolumeString = GetNextAvailableDriveLetter()
                ' Asks DiskPart to give the chosen letter to the partition at PartitionOffSet on
                ' this disk.
                DiskPart.DiskPartFunctions(drive.DiskIndex, VolumeString.Substring(0, 1), PartitionOffSet, DiskPart.DiskPart_Functions.AssignLetter, AdditionalVolumnLetters)
                OperationResult = "Yes"
                For Each VolinFo As IO.DriveInfo In System.IO.DriveInfo.GetDrives
                    ' The volume is probed at FoundDrive only when the new letter appears among
                    ' the system's drives; otherwise it is skipped.
                    If VolinFo.Name = VolumeString Then GoTo FoundDrive
                Next
                PartitionOffSet += 1
                Continue For
            End If
FoundDrive:
            ' drive.BcdPath is appended directly to the volume string, so the two together must
            ' form a full store path.
            If IO.File.Exists(VolumeString & drive.BcdPath) Then
                If IO.File.Exists(BcdDataFile) Then IO.File.Delete(BcdDataFile) '' delete this file if it exists
                ReadBCDDataStoreFile(VolumeString & drive.BcdPath, BcdDataFile)

                If IO.File.Exists(BcdDataFile) Then
                    Dim fi As IO.FileInfo
                    fi = New IO.FileInfo(BcdDataFile)
                    If fi.Length = 0 Then
                        WriteToLog(String.Format("the size of the {0} is 0", BcdDataFile))
                        PartitionOffSet += 1
                    Else
                        ' The dump is opened and closed without being read;
                        ' PrepareVistaBootManager does the parsing.
                        reader = IO.File.OpenText(BcdDataFile)
                        reader.Close()
                    End If
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' The same dump as ReadBCDDataStoreFile, but run through ShellAndWait, which handles
    ''' redirection itself from IsWow64; FAILURE is returned when the script cannot be written or
    ''' started.
    ''' </summary>
    Private Function ReadBCDFile(ByVal Store As String, ByVal BcdPath As String) As ReturnCodes
        Dim BcdCommand As String


        Dim AppFolder As String = AppPath
        Dim ScriptPath As String = AppFolder & "ReadVistaBCDData.bat"
        BcdCommand = String.Format("bcdedit /store {0} /enum all > {1}", Store, """" & BcdPath & """")
        Dim ScriptFile As IO.StreamWriter
        Try
            ScriptFile = IO.File.CreateText(ScriptPath)
            ScriptFile.Write(BcdCommand)
            ScriptFile.Close()
        Catch ex As Exception
            WriteToLog("Error creating Vista boot settings script: " & ex.ToString)
            Return ReturnCodes.FAILURE
        End Try

        Try
            ShellAndWait("" & ScriptPath)
        Catch ex As Exception
            WriteToLog("Error running Vista boot settings script: " & ex.ToString)
            Return ReturnCodes.FAILURE
        End Try

        Return ReturnCodes.SUCCESS

    End Function

    ''' <summary>
    ''' Blocks until the started process exits. DoEvents keeps the UI responsive while it waits.
    ''' </summary>
    Private Sub ShellAndWait(ByVal Exe As String)
        Dim hdl, ret As Integer
        Dim pv As Long
        Dim bAlreadyDisabled As Boolean = False
        ' Redirection stays suspended from before the launch until after the wait when IsWow64 is
        ' set.
        If IsWow64 Then
            WriteToLog(String.Concat(Now, "DiskPart ->  Wow64DisableWow64FsRedirection"))
            bAlreadyDisabled = (Wow64DisableWow64FsRedirection(pv) <> 0)
        End If
        Dim pid As Integer = Shell(Exe, AppWinStyle.Hide)
        hdl = SOLROTIA.Win32.WinFunctions.OpenProcess(SOLROTIA.Win32.WinFunctions.PROCESS_QUERY_INFORMATION, 0, pid)
        ' A zero handle means the process could not be opened, and the method then returns without
        ' waiting.
        If hdl Then
            ' Polls every 10 ms until GetExitCodeProcess stops reporting STILL_ACTIVE.
            Do 'wait till the process finishes(ret hold the state of the process when checked)
                System.Threading.Thread.Sleep(10)
                SOLROTIA.Win32.WinFunctions.GetExitCodeProcess(hdl, ret)
                Application.DoEvents()
            Loop While ret = SOLROTIA.Win32.winapiIMPL.STILL_ACTIVE
        End If
        Try
            If IsWow64 Then
                WriteToLog(String.Concat(Now, "DisPart ->  Wow64RevertWow64FsRedirection"))
                bAlreadyDisabled = (Wow64RevertWow64FsRedirection(pv) <> 0)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
