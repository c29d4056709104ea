' Rewrites the drive letters in the device settings of a Windows boot configuration store so that
' they point at the target disk's volumes. PrepareVistaBootManager and FixVistaBootManager follow
' the same path. ReadBCDFile dumps a store to a text file with bcdedit /enum all, and the method
' parses that dump into the shared BcdStores field. Each lettered device value is then mapped to a
' target letter by volume serial number, one bcdedit /set command per setting goes into a batch
' file, ShellAndWait runs it, and the changed store is dumped again. ShellAndWait blocks on every
' batch file, so each dump or change is finished before the next step reads its result.
Imports SOLROTIA.Win32

Public Class BCD

#Region "Constants/Data Types/Variables"
    ''' <summary>
    ''' Holds the parsed dump and is resized to six stores at the start of each public method, which
    ''' discards what an earlier call parsed. Only index 0 is filled and read. Each store holds one
    ''' BcdObject per identifier line.
    ''' </summary>
    Public BcdStores() As BcdStore
#End Region

#Region "Structures"
    Public Structure BcdStore
        Dim StoreObject() As BcdObject
    End Structure
    ''' <summary>
    ''' BcdElemnet holds an object's raw dump lines in order, with the identifier line first, and
    ''' always keeps one spare trailing slot that stays Nothing.
    ''' </summary>
    Public Structure BcdObject
        Dim BcdElemnet() As String
    End Structure
#End Region

#Region "Methods"

    ''' <summary>
    ''' This method changes the Boot manager device
    ''' </summary>
    ''' <param name="SourceDrive"></param>
    ''' <param name="TargetDrive"></param>
    ''' <returns>GlobalModeul.ReturnCodes</returns>
    ''' <remarks></remarks>
    Public Function PrepareVistaBootManager(ByVal SourceDrive As SOLROTIA.DataType.DiskDrive, ByVal TargetDrive As SOLROTIA.DataType.DiskDrive, ByVal Process As String) As GlobalModeul.ReturnCodes
        Dim DeviceString, VolumeId, BcdIdentifier As String, ExitCode As GlobalModeul.ReturnCodes
        Dim Index, BcdObjectLocation, SettingLocation, RecordNumber As Integer
        Dim SettingString As String
        Dim StreamInput As IO.StreamReader
        Dim StoreCount As Integer = 0
        Dim BcdObjectCount As Integer = -1
        Dim BcdSttingCount As Integer = -1
        Dim MasterBcdFile As String = ""
        Dim BcdBackupBuilder As New System.Text.StringBuilder()
        Dim ServerConfiguraion As New ConfigurationSetting.EzConfiguration()

        ' StoreCount is never changed from 0, so everything parsed below lands in BcdStores(0).
        ReDim BcdStores(5)

        'We need to backup the boot manger prior to preparing the disk in order to restore it later.
        For Each Volume As String In TargetDrive.Volumes
            ' Volumes are used as prefixes that end in a separator, e.g. "E:\" gives
            ' "E:\boot\bcd". Empty entries are skipped.
            If Volume <> String.Empty Then
                If IO.File.Exists(Volume & "boot\bcd") Then
                    'Need to back up the BCD 
                    MasterBcdFile = Volume & "boot\bcd"
                    Exit For
                End If
            End If
        Next
        ' No target volume holds a store, so nothing is run and the method reports SUCCESS.
        If MasterBcdFile = "" Then
            Return ReturnCodes.SUCCESS
        End If
        Try
            ' Every target volume with a store is dumped to the same text file and parsed into the
            ' same BcdStores(0), so objects from several stores append one after another.
            For Each Volume As String In TargetDrive.Volumes
                If Volume <> String.Empty Then
                    If IO.File.Exists(Volume & "boot\bcd") Then
                        'Read The BCD into an array
                        ReadBCDFile(Volume, SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt")
                        If IO.File.Exists(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt") = True Then
                            StreamInput = IO.File.OpenText(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt")
                            ' Any line containing "identifier" opens a new object. Blank lines,
                            ' dashed underlines and the listed heading lines are skipped. Every
                            ' other line is appended to the current object, and lines before the
                            ' first identifier are dropped because BcdObjectCount is still -1.
                            Do While StreamInput.Peek <> -1
                                SettingString = StreamInput.ReadLine()
                                If SettingString.Contains("identifier") Then
                                    BcdObjectCount = BcdObjectCount + 1
                                    BcdSttingCount = 0
                                    ' Keeps StoreObject one slot past the newest object. After the
                                    ' third identifier BcdObjectCount is 2 and the upper bound is
                                    ' 3, so Length is 4 and the last slot stays empty.
                                    ReDim Preserve BcdStores(StoreCount).StoreObject(BcdObjectCount + 1)
                                    ' A new object starts with room for two lines: the identifier
                                    ' line at index 0 and one spare slot.
                                    ReDim BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount + 1)
                                    SettingLocation = SettingString.IndexOf(" ")
                                    BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount) = SettingString
                                    BcdSttingCount = BcdSttingCount + 1
                                Else
                                    If SettingString = String.Empty Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("-----") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Windows Boot Manager") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Windows Boot Loader") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Resume from Hibernate") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Windows Memory Tester") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("EMS Setting") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Debugger Settings") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("RAM Defects") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Boot Loader Settings") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Hypervisor Settings") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Resume Loader Settings") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Device Options") Then
                                        Continue Do
                                    End If
                                    If SettingString.Contains("Windows Legacy OS Loader") Then
                                        Continue Do
                                    End If
                                    If BcdObjectCount <> -1 Then
                                        ' Grows by one slot per stored line while keeping one
                                        ' spare. With an identifier plus two settings the count is
                                        ' 3 and the upper bound is 3, so Length is 4 and index 3
                                        ' is Nothing.
                                        ReDim Preserve BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount + 1)
                                        BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount) = SettingString
                                        BcdSttingCount = BcdSttingCount + 1
                                    End If
                                End If
                            Loop
                            StreamInput.Close()
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Try
            ' When no identifier line was parsed, StoreObject is Nothing and Length throws. Both
            ' paths leave without building commands and return FAILURE.
            If BcdStores(0).StoreObject.Length = 0 Then
                Return ReturnCodes.FAILURE
            End If
        Catch ex As Exception
            Return ReturnCodes.FAILURE
        End Try

        ' Only "Restored" reads the saved server configuration.
        ' GetMatchingVolumeFromSavedConfiguration takes its source volumes and serials from it
        ' below.
        Select Case Process
            Case "Restored"
                'This is a restore process read in the server's configuration
                ConfigurationSetting.Read(SourceDrive, ServerConfiguraion)
        End Select


        Try
            ' Holds the two-character letter of the first target volume that has a store, e.g.
            ' "E:", and it goes into every /store argument. An empty result leaves the path as
            ' "\boot\bcd".
            Dim ServerBcdPath = GetTagetBCDPath(TargetDrive)
            Dim MaxBCDOnject As Integer = BcdStores(0).StoreObject.Length - 1
            Dim RestopreFile As String = SOLROTIA.DataType.GlobalModeul.AppPath & "RestopnseFile.txt"
            ' Both loops stop one short of each array's Length, which skips exactly the spare
            ' trailing slot the parse leaves. With Length 4, StoreIndex runs from 1 to 3 and reads
            ' objects 0 to 2.
            For StoreIndex = 1 To MaxBCDOnject
                'Now Loop throuht the object and change them
                For StoreSettingIndex = 1 To BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet.Length - 1
                    ' Each line is split at its first space into a setting name and a value. For a
                    ' line with no space, IndexOf returns -1, Substring throws and the empty catch
                    ' skips only that line.
                    Try
                        'Parse the string 
                        DeviceString = BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Substring(0, BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).IndexOf(" "))
                        VolumeId = BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Substring(DeviceString.Length, BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Length - DeviceString.Length)
                        ' Values of one character or less are ignored. The identifier line comes
                        ' first in every object, so BcdIdentifier is set before any device line of
                        ' that object is reached.
                        If VolumeId.Length > 1 Then
                            VolumeId = VolumeId.TrimStart(" ")
                            If DeviceString.ToLower = "identifier" Then
                                BcdIdentifier = VolumeId
                            End If
                            ' Any setting whose name contains "device", such as device or
                            ' osdevice, is rewritten, but only when its value holds a colon.
                            If DeviceString.ToLower.Contains("device") Then
                                If VolumeId <> "" Then
                                    If VolumeId.Contains(":") Then
                                        Try

                                            Index = VolumeId.IndexOf(":")
                                            ' Takes the character before the colon plus the colon:
                                            ' "partition=C:" gives "C:", and the lookup receives
                                            ' "C:\". When the colon is the first character, Index
                                            ' - 1 is -1, Substring throws and the catch skips this
                                            ' line.
                                            Dim vol As String = VolumeId.Substring(Index - 1, 2)
                                            Dim replacement As String = "'"
                                            ' A Process value other than "Backup" or "Restored"
                                            ' leaves the replacement as a single quote.
                                            Select Case Process
                                                Case "Backup"
                                                    replacement = GetMatchingVolume(SourceDrive, TargetDrive, vol & "\")
                                                Case "Restored"
                                                    replacement = GetMatchingVolumeFromSavedConfiguration(SourceDrive, TargetDrive, vol & "\", ServerConfiguraion)
                                            End Select

                                            ' Replace changes every occurrence of the two
                                            ' characters in the value. If C: maps to E:,
                                            ' "partition=C:" becomes "partition=E:". An empty
                                            ' lookup result removes the letter and the colon.
                                            VolumeId = VolumeId.Replace(vol, replacement)
                                            ' Builds, for example, bcdedit /store E:\boot\bcd /set
                                            ' {current} device partition=E: >
                                            ' "...RestopnseFile.txt_0". RecordNumber stays 0 in
                                            ' this method, so every command redirects into the
                                            ' same file and each run overwrites the previous
                                            ' output.
                                            Dim BcdCommand As String = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", ServerBcdPath, BcdIdentifier, DeviceString, VolumeId, """" & RestopreFile & "_" & RecordNumber & """", vbNewLine)
                                            BcdBackupBuilder.Append(BcdCommand)
                                            ' An object whose identifier is {current} also gets
                                            ' the same change written for {default}.
                                            If BcdIdentifier = "{current}" Then
                                                BcdCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", ServerBcdPath, "{default}", DeviceString, VolumeId, """" & RestopreFile & "_" & RecordNumber & """", vbNewLine)
                                                BcdBackupBuilder.Append(BcdCommand)
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                End If
                            End If

                        End If
                    Catch ex As Exception

                    End Try
                Next
            Next
        Catch ex As Exception

        End Try
        Try


            Dim WriteCurrentBcd As IO.StreamWriter
            ' The batch file goes in the current directory, not under AppPath. ShellAndWait blocks
            ' until it exits, so the dump below sees the changed store.
            WriteCurrentBcd = System.IO.File.CreateText("ChangeVistaBootSettings.bat")
            WriteCurrentBcd.Write(BcdBackupBuilder)
            WriteCurrentBcd.Close()
            ShellAndWait("ChangeVistaBootSettings.bat")
        Catch ex As Exception

        End Try
        Try
            ' Dumps each changed store to BackupBcdData.txt. Every volume writes to the same file,
            ' so the last volume's dump is the one that remains. Errors here do not change the
            ' SUCCESS result.
            For Each Volume As String In TargetDrive.Volumes
                If Volume <> String.Empty Then
                    If IO.File.Exists(Volume & "boot\bcd") Then
                        ReadBCDFile(Volume, SOLROTIA.DataType.GlobalModeul.AppPath & "BackupBcdData.txt", False)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Return ReturnCodes.SUCCESS
    End Function
    ''' <summary>
    ''' Runs the same parse and rewrite as PrepareVistaBootManager. The dump, however, comes from
    ''' the running system's store (bcdedit without /store), while the commands still target the
    ''' store on TargetDrive. Mapping always goes through the live SourceDrive.
    ''' </summary>
    Public Function FixVistaBootManager(ByVal SourceDrive As SOLROTIA.DataType.DiskDrive, ByVal TargetDrive As SOLROTIA.DataType.DiskDrive) As GlobalModeul.ReturnCodes
        Dim DeviceString, VolumeId, BcdIdentifier As String, ExitCode As GlobalModeul.ReturnCodes
        Dim Index, BcdObjectLocation, SettingLocation, RecordNumber As Integer
        Dim SettingString As String
        Dim StreamInput As IO.StreamReader
        Dim StoreCount As Integer = 0
        Dim BcdObjectCount As Integer = -1
        Dim BcdSttingCount As Integer = -1
        Dim MasterBcdFile As String = ""
        Dim BcdBackupBuilder As New System.Text.StringBuilder()
        ' Discards objects left in the shared field by an earlier call. As above, only
        ' BcdStores(0) is filled.
        ReDim BcdStores(5)
        Win32.Windows.GetVersion()
        ' Work is done only when windowsVersion.Major is 6 after GetVersion and the first target
        ' volume holds boot\bcd. In every other case the method falls through to SUCCESS without
        ' changes.
        If windowsVersion.Major = 6 Then
            'Vista or 7
            'Need to first verify that there is a bcd

            If IO.File.Exists(TargetDrive.Volumes(0) & "\" & "boot\bcd") Then


                'Delete the existing bcd data file
                If IO.File.Exists(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt") = True Then
                    ' Deleting the old dump first means the existence check below finds only a
                    ' file written during this call.
                    IO.File.Delete(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt")
                End If
                Try
                    'Read The Overwrite BCD info
                    ReadBCDFile("", SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt", True)


                    ' With no dump there is nothing to parse, so the method returns FAILURE.
                    If IO.File.Exists(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt") = False Then
                        Return ReturnCodes.FAILURE
                    End If
                    StreamInput = IO.File.OpenText(SOLROTIA.DataType.GlobalModeul.AppPath & "SourceBcdData.txt")
                    Do While StreamInput.Peek <> -1
                        SettingString = StreamInput.ReadLine()
                        If SettingString.Contains("identifier") Then
                            BcdObjectCount = BcdObjectCount + 1
                            BcdSttingCount = 0
                            ReDim Preserve BcdStores(StoreCount).StoreObject(BcdObjectCount + 1)
                            ReDim BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount + 1)
                            SettingLocation = SettingString.IndexOf(" ")
                            BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount) = SettingString
                            BcdSttingCount = BcdSttingCount + 1
                        Else
                            If SettingString = String.Empty Then
                                Continue Do
                            End If
                            If SettingString.Contains("-----") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Windows Boot Manager") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Windows Boot Loader") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Resume from Hibernate") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Windows Memory Tester") Then
                                Continue Do
                            End If
                            If SettingString.Contains("EMS Setting") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Debugger Settings") Then
                                Continue Do
                            End If
                            If SettingString.Contains("RAM Defects") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Boot Loader Settings") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Hypervisor Settings") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Resume Loader Settings") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Device Options") Then
                                Continue Do
                            End If
                            If SettingString.Contains("Windows Legacy OS Loader") Then
                                Continue Do
                            End If
                            If BcdObjectCount <> -1 Then
                                ReDim Preserve BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount + 1)
                                BcdStores(StoreCount).StoreObject(BcdObjectCount).BcdElemnet(BcdSttingCount) = SettingString
                                BcdSttingCount = BcdSttingCount + 1
                            End If
                        End If
                    Loop
                    StreamInput.Close()
                Catch ex As Exception

                End Try
                Try
                    If BcdStores(0).StoreObject.Length = 0 Then
                        Return ReturnCodes.FAILURE
                    End If
                Catch ex As Exception
                    Return ReturnCodes.FAILURE
                End Try

                Try

                    Dim ServerBcdPath = GetTagetBCDPath(TargetDrive)
                    Dim MaxBCDOnject As Integer = BcdStores(0).StoreObject.Length - 1
                    Dim RestopreFile As String = SOLROTIA.DataType.GlobalModeul.AppPath & "RestopnseFile.txt"
                    For StoreIndex = 1 To MaxBCDOnject
                        'Now Loop throuht the object and change them
                        For StoreSettingIndex = 1 To BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet.Length - 1
                            Try
                                'Parse the string 
                                DeviceString = BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Substring(0, BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).IndexOf(" "))
                                VolumeId = BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Substring(DeviceString.Length, BcdStores(0).StoreObject(StoreIndex - 1).BcdElemnet(StoreSettingIndex - 1).Length - DeviceString.Length)
                                If VolumeId.Length > 1 Then
                                    VolumeId = VolumeId.TrimStart(" ")
                                    If DeviceString.ToLower = "identifier" Then
                                        BcdIdentifier = VolumeId
                                    End If
                                    If DeviceString.ToLower.Contains("device") Then
                                        If VolumeId <> "" Then
                                            If VolumeId.Contains(":") Then
                                                Try

                                                    Index = VolumeId.IndexOf(":")
                                                    Dim vol As String = VolumeId.Substring(Index - 1, 2)
                                                    ' There is no Process choice here: every lettered
                                                    ' device value maps through the live source and
                                                    ' target drives.
                                                    Dim replacement As String = GetMatchingVolume(SourceDrive, TargetDrive, vol & "\")
                                                    VolumeId = VolumeId.Replace(vol, replacement)
                                                    Dim BcdCommand As String = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", ServerBcdPath, BcdIdentifier, DeviceString, VolumeId, """" & RestopreFile & "_" & RecordNumber & """", vbNewLine)
                                                    BcdBackupBuilder.Append(BcdCommand)
                                                    If BcdIdentifier = "{current}" Then
                                                        BcdCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", ServerBcdPath, "{default}", DeviceString, VolumeId, """" & RestopreFile & "_" & RecordNumber & """", vbNewLine)
                                                        BcdBackupBuilder.Append(BcdCommand)
                                                    End If
                                                Catch ex As Exception

                                                End Try
                                            End If
                                        End If
                                    End If

                                End If
                            Catch ex As Exception

                            End Try
                        Next
                    Next
                Catch ex As Exception

                End Try
                Try


                    Dim WriteCurrentBcd As IO.StreamWriter
                    WriteCurrentBcd = System.IO.File.CreateText("ChangeVistaBootSettings.bat")
                    WriteCurrentBcd.Write(BcdBackupBuilder)
                    WriteCurrentBcd.Close()
                    ShellAndWait("ChangeVistaBootSettings.bat")
                    ' This re-dump runs only if writing and running the batch file did not throw,
                    ' because it shares their Try block.
                    For Each Volume As String In TargetDrive.Volumes
                        If Volume <> String.Empty Then
                            If IO.File.Exists(Volume & "boot\bcd") Then
                                ReadBCDFile(Volume, SOLROTIA.DataType.GlobalModeul.AppPath & "BackupBcdData.txt", False)
                            End If
                        End If
                    Next
                Catch ex As Exception

                End Try

            End If
        End If
        Return ReturnCodes.SUCCESS
    End Function
    ''' <summary>
    ''' Returns the first two characters of the first volume whose boot\bcd exists, e.g. "E:\" gives
    ''' "E:". If no volume has one, it returns an empty string.
    ''' </summary>
    Private Function GetTagetBCDPath(ByVal Disk As DiskDrive) As String
        For Each Volume As String In Disk.Volumes
            If IO.File.Exists(Volume + "\boot\bcd") Then
                Return Volume.Substring(0, 2)
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Maps a source volume to the target volume with the same serial number, reading Volumes and
    ''' VolumeSerialNumbers of each drive as parallel arrays. If CurrentVol is source entry 2,
    ''' serial 2 is looked up among the target serials, and a match at target index 1 returns the
    ''' first two characters of target volume 1. No match, or any exception, gives an empty string.
    ''' </summary>
    Private Function GetMatchingVolume(ByVal SourceDrive As DiskDrive, ByVal TargetDrive As DiskDrive, ByVal CurrentVol As String) As String
        Dim SourceCount As Integer = 0
        Dim TargetCount As Integer = 0
        Try
            For Each SourceItem As String In SourceDrive.Volumes
                If CurrentVol = SourceItem Then
                    'we found our volume 
                    Dim ID As String = SourceDrive.VolumeSerialNumbers(SourceCount)
                    'Save the Volume Serial number so that we know what the target volume's new drive letter is
                    For Each TItem As String In TargetDrive.VolumeSerialNumbers
                        If TItem = ID Then
                            'we found our matching Volume on the target so get it's drive letter
                            Return TargetDrive.Volumes(TargetCount).Substring(0, 2)
                        End If
                        TargetCount = TargetCount + 1
                    Next
                    'Found Matching source SourceItem
                End If
                SourceCount = SourceCount + 1
            Next
        Catch ex As Exception

        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Uses the same lookup as GetMatchingVolume, but the source volumes and serials come from the
    ''' saved configuration and only the target is the live drive. It has no Try, so an exception
    ''' reaches the caller's handler, which skips that setting.
    ''' </summary>
    Private Function GetMatchingVolumeFromSavedConfiguration(ByVal SourceDrive As DiskDrive, ByVal TargetDrive As DiskDrive, ByVal CurrentVol As String, ByVal Configuration As ConfigurationSetting.EzConfiguration) As String
        Dim SourceCount As Integer = 0
        Dim TargetCount As Integer = 0
        For Each SourceItem As String In Configuration.SourceDrive.Volumes
            If CurrentVol = SourceItem Then
                'we found our volume 
                Dim ID As String = Configuration.SourceDrive.VolumeSerialNumbers(SourceCount)
                'Save the Volume Serial number so that we know what the target volume's new drive letter is
                For Each TItem As String In TargetDrive.VolumeSerialNumbers
                    If TItem = ID Then
                        'we found our matching Volume on the target so get it's drive letter
                        Return TargetDrive.Volumes(TargetCount).Substring(0, 2)
                    End If
                    TargetCount = TargetCount + 1
                Next
                'Found Matching source SourceItem
            End If
            SourceCount = SourceCount + 1
        Next
        Return ""
    End Function
    ''' <summary>
    ''' This function writes the entire BCD 
    ''' </summary>
    ''' <param name="Store"></param>
    ''' <returns>GlobalModeul.ReturnCodes</returns>
    ''' <remarks></remarks>
    Private Function ReadBCDFile(ByVal Store As String, ByVal BcdPath As String, Optional ByVal Master As Boolean = False) As GlobalModeul.ReturnCodes

        ' Writes one bcdedit command into ReadVistaBCDData.bat in the current directory and runs
        ' it, so the dump lands at BcdPath; the quotes allow spaces in that path. With Master set,
        ' the running system's store is enumerated and Store is ignored. Otherwise the first two
        ' characters of Store, e.g. "E:", choose the store, so Store needs at least two
        ' characters. Callers ignore the return code and test for the dump file instead.
        Dim MyProcess As New Process()
        Dim BcdCommand, response As String
        Dim WriteCurrentBcd As IO.StreamWriter

        If Master = True Then
            BcdCommand = String.Format("bcdedit /enum all > {0}", """" + BcdPath + """")

        Else
            BcdCommand = String.Format("bcdedit /store {0}\boot\bcd /enum all > {1}", Store.Substring(0, 2), """" + BcdPath + """")
        End If

        Try
            WriteCurrentBcd = System.IO.File.CreateText("ReadVistaBCDData.bat")
            WriteCurrentBcd.Write(BcdCommand)
            WriteCurrentBcd.Close()
        Catch ex As Exception
            Return GlobalModeul.ReturnCodes.FAILURE
        End Try
        'Need to launch an asynch shell wait processs and get a handdle to the process
        'The shell will close when the process finishes it work.
        'All that we have to do is poll for when the shell completes
        'The response file will contain the filename and the priv type
        Try
            ' Returns only after the batch process has exited, so the caller can open the dump at
            ' once.
            ShellAndWait("ReadVistaBCDData.bat")
        Catch ex As Exception
            Return GlobalModeul.ReturnCodes.FAILURE
        End Try
        'Once the process termantions lets move it back
        Return GlobalModeul.ReturnCodes.SUCCESS

    End Function
    ''' <summary>
    ''' Starts Exe through Shell and blocks until that process exits. It polls the exit code every
    ''' 10 ms, and DoEvents keeps the window message loop running in between. If OpenProcess returns
    ''' 0, there is no wait at all.
    ''' </summary>
    Private Sub ShellAndWait(ByVal Exe As String)
        Dim handle As Integer, retVal As Integer 'Apihandle 
        Dim NewValue As Long
        ' In a 32-bit process on 64-bit Windows, file system redirection is turned off for this
        ' thread while the batch runs. NewValue keeps the previous state for the revert below.
        If GlobalModeul.IsWow64 = True Then
            Wow64DisableWow64FsRedirection(NewValue)
        End If

        Dim intProcID As Integer = Interaction.Shell(Exe, vbMinimizedFocus) 'Execute the file 

        handle = WinFunctions.OpenProcess(PROCESS_QUERY_INFORMATION, 0, intProcID) 'find the handle 

        If handle <> 0 Then
            Do  'Loop for ever 
                System.Threading.Thread.Sleep(10) 'Make the program sleep 
                ' The loop ends once the exit code is anything other than STILL_ACTIVE.
                Dim result As Integer = WinFunctions.GetExitCodeProcess(handle, retVal) ' get the exit code 
                System.Windows.Forms.Application.DoEvents() 'Make the program do other events while this loop is running(Cause no call backs in vb 
            Loop Until retVal <> STILL_ACTIVE ' stop loop after exit code change (Shell is done) 
        End If
        Try
            ' Restores the redirection state saved in NewValue, and any error from that call is
            ' swallowed.
            If GlobalModeul.IsWow64 = True Then
                Wow64RevertWow64FsRedirection(NewValue)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
