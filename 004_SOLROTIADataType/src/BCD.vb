' Rewrites the drive letters in Windows boot configuration stores so that entries point at the
' matching volumes of a target disk. Each public method runs bcdedit through a generated batch
' file to dump a store into a text file. It parses that dump into BcdStores(0) as objects whose
' first element is the identifier line. It then turns every device-type element that carries a
' drive letter into a "bcdedit /store ... /set" line with the letter swapped for the matched
' target volume. The collected lines are written to a second batch file, run and waited on through
' ShellAndWait, and the target stores are dumped again into BackupBcdData.txt. Volumes are matched
' by serial numbers of the live source disk, by serial numbers in a saved configuration, or by
' plain position in the _A variant.
Imports VB = Microsoft.VisualBasic
Imports CT = SOLROTIA.DataType.ConfigurationSetting
Imports Microsoft.Win32
Imports MG = SOLROTIA.DataType.GlobalModeul
Imports W32 = SOLROTIA.Win32
Imports System.Text
Imports System.Management
Imports System.IO
Imports System.IO.StreamWriter
Imports System.IO.StringWriter
Imports System.Text.StringBuilder
Imports FileIO = Microsoft.VisualBasic.FileIO.FileSystem
Imports System.ServiceProcess
Imports EzMsgBox.Ezmsgbox

Public Class BCD
#Region "Declarations"
    ''' <summary>
    ''' One parsed store. After parsing, StoreObject holds its objects in dump order and ends with
    ''' one extra slot that is left Nothing.
    ''' </summary>
    Structure BcdStore
        Dim StoreObject As BcdObject()
    End Structure
    ''' <summary>
    ''' One object from the dump. BcdElemnet holds its raw lines, with the identifier line at index
    ''' 0, followed by one empty trailing slot.
    ''' </summary>
    Structure BcdObject
        Dim BcdElemnet() As String
    End Structure

    ''' <summary>
    ''' Each public method allocates six stores, but only index 0 is filled, since BcdStoreIndx
    ''' stays 0 everywhere.
    ''' </summary>
    Public BcdStores() As BcdStore

#End Region


    ''' <summary>
    ''' Process picks how source letters are mapped: "Backup" matches serial numbers of the live
    ''' SourceDrive, and "Restored" matches those in the configuration read for SourceDrive. The
    ''' method returns SUCCESS when no target volume holds boot\bcd and FAILURE when nothing was
    ''' parsed. Otherwise it returns SUCCESS after running the edit batch, whether or not the edits
    ''' or the final dump succeed.
    ''' </summary>
    Public Function PrepareVistaBootManager(SourceDrive As DiskDrive, TargetDrive As DiskDrive, Process As String) As MG.ReturnCodes
        Dim BcdStoreIndx As Integer = 0
        Dim destinationVolume As String
        Dim CurrentVolume As String

        Dim ObjectIdx As Integer
        Dim ElementIdx As Integer
        Dim ObjectName As String
        Dim LineRecord As String
        Dim MasterBcdFile As String
        Dim DataStr As String
        Dim objectIdent As String
        Dim BcdRecord As StringBuilder
        Dim BcdChangeAsscilCommand As String
        Dim PropertyType As String
        Dim PropertryValue As String
        Dim PropertyQouteAdd As String
        Dim ResponseFile As String
        Dim FileNumber As Integer
        Dim BcdPath As String
        Dim TargetBcdPath As String
        Dim Idx As Integer
        Dim dataLine As StreamReader
        Dim ChangeAscilFileWriter As StreamWriter
        Dim Config As New CT.EzConfiguration
        Dim MatchingVolume As String
        Dim rspfile_num As Integer

        ' -1 marks "no object yet", so the ObjectIdx check drops any element lines that come
        ' before the first identifier line.
        ObjectIdx = -1
        ElementIdx = -1
        DataStr = ""
        BcdRecord = New StringBuilder
        ' Replaced on every call, so the results of an earlier call are discarded.
        BcdStores = New BcdStore(5) {}
        ' The first volume with a boot\bcd file only decides whether there is anything to do. The
        ' store itself is read in the next loop, which visits every such volume.
        For Each destinationVolume In TargetDrive.Volumes
            If destinationVolume <> String.Empty AndAlso System.IO.File.Exists(destinationVolume & "boot\bcd") = True Then
                DataStr = destinationVolume & "boot\bcd"
                Exit For
            End If
        Next
        If DataStr = "" Then
            Return MG.ReturnCodes.SUCCESS
        End If

        Try
            For Each destinationVolume In TargetDrive.Volumes
                If destinationVolume <> String.Empty AndAlso System.IO.File.Exists(destinationVolume & "boot\bcd") = True Then
                    ' The store on destinationVolume is read. Each volume holding boot\bcd
                    ' appends its entries after the earlier ones, because ObjectIdx is not
                    ' reset.
                    ReadBCDFile(destinationVolume, MG.AppPath & "SourceBcdData.txt")
                    If System.IO.File.Exists(MG.AppPath & "SourceBcdData.txt") = True Then
                        dataLine = System.IO.File.OpenText(MG.AppPath & "SourceBcdData.txt")
                        ' Each dump line is one of four kinds: an identifier line that opens a new
                        ' object, a blank line, a separator or section title that is skipped, or
                        ' an element line added to the current object.
                        Do While dataLine.Peek <> -1
                            LineRecord = dataLine.ReadLine()
                            ' Any line containing "identifier" opens an object, so this test runs
                            ' before the title filters below.
                            If LineRecord.Contains("identifier") Then
                                ObjectIdx += 1
                                ElementIdx = 0
                                ' Preserve keeps the earlier objects. Sizing to ObjectIdx + 1
                                ' leaves one empty slot past the newest object, and the rewrite
                                ' loops skip it by running to Length - 1. With three objects read,
                                ' the array has length 4.
                                ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx + 1)
                                ' Without Preserve, a fresh two-slot element array starts the
                                ' object: slot 0 takes the identifier line and slot 1 waits for
                                ' the next element.
                                ReDim BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)

                                Idx = LineRecord.IndexOf(" ")
                                BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                                ElementIdx += 1
                            Else
                                ' Blank lines and the dump's separator and title lines carry no
                                ' element. Without these filters they would be stored as elements
                                ' and parsed as name/value pairs.
                                If LineRecord = String.Empty Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("-----") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Boot Manager") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Boot Loader") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Resume from Hibernate") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Memory Tester") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("EMS Setting") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Debugger Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("RAM Defects") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Boot Loader Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Hypervisor Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Resume Loader Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Device Options") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Legacy OS Loader") = True Then
                                    Continue Do
                                End If
                                If ObjectIdx <> -1 Then
                                    ' Grows by one slot per element and keeps one spare at the
                                    ' end, so after an identifier and three elements BcdElemnet
                                    ' has length 5.
                                    ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)
                                    BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                                    ElementIdx += 1
                                End If
                            End If
                        Loop
                        dataLine.Close()
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        ' If no identifier was read, StoreObject is still Nothing and .Length throws. Both
        ' that case and an empty array end the method here with FAILURE: a store is there but
        ' none of it was read.
        Try
            If BcdStores(BcdStoreIndx).StoreObject.Length = 0 Then
                Return MG.ReturnCodes.FAILURE
            End If
        Catch ex As Exception
            Return MG.ReturnCodes.FAILURE
        End Try

        ' The saved configuration is loaded only for "Restored". Otherwise Config stays a new,
        ' unread instance and is not consulted.
        Select Case Process
            Case "Restored"
                CT.Read(SourceDrive, Config)
        End Select
        Try
            ' Edits go to the first target volume that holds boot\bcd, given as its two-character
            ' drive, for example "E:".
            TargetBcdPath = GetTagetBCDPath(TargetDrive)
            Dim Limit As Integer = BcdStores(BcdStoreIndx).StoreObject.Length - 1
            ResponseFile = MG.AppPath & "RestopnseFile.txt"
            ' The 1-based counters with -1 indexing visit every filled slot and skip the trailing
            ' empty one. With two objects, Length is 3, Limit is 2, and ObjectIdx 1 and 2 address
            ' objects 0 and 1.
            For ObjectIdx = 1 To Limit
                ' The same scheme applies within each object: an identifier plus two elements
                ' gives Length 4 and visits elements 0 to 2.
                For ElementIdx = 1 To BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet.Length - 1

                    Try
                        ' The name is the text before the first space, for example "device" from
                        ' "device      partition=C:". A line without a space makes IndexOf return
                        ' -1, Substring throws, and the inner Catch skips that element.
                        ObjectName = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(0, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).IndexOf(" "))
                        ' The value is everything after the name, still with the padding spaces,
                        ' here "      partition=C:".
                        PropertryValue = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(ObjectName.Length, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Length - ObjectName.Length)
                        ' A value of at most one character, such as a single trailing space, is
                        ' ignored.
                        If PropertryValue.Length > 1 Then
                            PropertryValue = PropertryValue.TrimStart(" "c)
                            ' The identifier is element 0 of each object, so objectIdent already
                            ' names the owning object when that object's device elements are
                            ' reached.
                            If ObjectName.ToLower = "identifier" Then
                                objectIdent = PropertryValue
                            End If
                            ' Contains matches any element name holding "device", not only the one
                            ' called device. Only values with a colon, that is with a drive
                            ' letter, are rewritten.
                            If ObjectName.ToLower.Contains("device") AndAlso PropertryValue <> "" Then
                                If PropertryValue.Contains(":") = True Then
                                    Try
                                        Idx = PropertryValue.IndexOf(":")
                                        ' The letter is the single character before the first
                                        ' colon. In "partition=C:" the colon is at index 11, so
                                        ' Substring(10, 2) gives "C:". A colon at index 0 makes
                                        ' Substring throw, and the element is skipped.
                                        CurrentVolume = PropertryValue.Substring(Idx - 1, 2)
                                        MatchingVolume = "'"
                                        Select Case Process
                                            Case "Backup"
                                                MatchingVolume = GetMatchingVolume(SourceDrive, TargetDrive, CurrentVolume & "\")
                                            Case "Restored"
                                                MatchingVolume = GetMatchingVolumeFromSavedConfiguration(SourceDrive, TargetDrive, CurrentVolume & "\", Config)
                                        End Select
                                        ' Replace swaps every occurrence of the letter pair in the
                                        ' value, so "partition=C:" becomes "partition=F:" when the
                                        ' match is "F:".
                                        PropertryValue = PropertryValue.Replace(CurrentVolume, MatchingVolume)
                                        ' With TargetBcdPath "E:", objectIdent "{current}" and
                                        ' value "partition=F:", this yields bcdedit /store
                                        ' E:\boot\bcd /set {current} device partition=F:, with
                                        ' output sent to the quoted response file. rspfile_num is
                                        ' never raised in this method, so every command writes to
                                        ' the same "RestopnseFile.txt_0", each replacing the
                                        ' previous output.
                                        BcdChangeAsscilCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", TargetBcdPath, objectIdent, ObjectName, PropertryValue, Chr(34) & ResponseFile & "_" & rspfile_num & Chr(34), vbNewLine)
                                        BcdRecord.Append(BcdChangeAsscilCommand)
                                        ' The {current} entry gets the same setting a second time
                                        ' under {default}, so both identifiers carry the new
                                        ' device.
                                        If objectIdent = "{current}" Then
                                            BcdChangeAsscilCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", TargetBcdPath, "{default}", ObjectName, PropertryValue, Chr(34) & ResponseFile & "_" & rspfile_num & Chr(34), vbNewLine)
                                            BcdRecord.Append(BcdChangeAsscilCommand)
                                        End If
                                    Catch ex As Exception
                                    End Try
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

            ' The relative name puts the batch file in the current directory. ShellAndWait
            ' returns only after the batch ends, so the re-read below sees the edited store.
            ChangeAscilFileWriter = File.CreateText("ChangeVistaBootSettings.bat")
            ChangeAscilFileWriter.Write(BcdRecord)
            ChangeAscilFileWriter.Close()
            ShellAndWait("ChangeVistaBootSettings.bat")

        Catch ex As Exception
        End Try
        ' The edited target stores are dumped again into BackupBcdData.txt. With several stores,
        ' each dump replaces the previous one, since the redirect overwrites the file.
        Try
            For Each destinationVolume In TargetDrive.Volumes
                If destinationVolume <> String.Empty AndAlso System.IO.File.Exists(destinationVolume & "boot\bcd") = True Then
                    ReadBCDFile(destinationVolume, MG.AppPath & "BackupBcdData.txt")
                End If
            Next
        Catch ex As Exception
        End Try
        ' Failures of the batch run or the re-dump are swallowed, so SUCCESS here does not confirm
        ' that bcdedit changed anything.
        Return MG.ReturnCodes.SUCCESS
    End Function
    ''' <summary>
    ''' Runs the same parse-and-rewrite as PrepareVistaBootManager, but the entries come from the
    ''' running system's store (bcdedit /enum all without /store) and are written into the target's
    ''' store. Letters are always matched through serial numbers of the live SourceDrive.
    ''' </summary>
    Public Function FixVistaBootManager(SourceDrive As DiskDrive, TargetDrive As DiskDrive) As MG.ReturnCodes
        Dim BcdStoreIndx As Integer = 0
        Dim CurrentVolume As String
        Dim destinationVolume As String

        Dim ObjectIdx As Integer
        Dim ElementIdx As Integer
        Dim ObjectName As String
        Dim LineRecord As String
        Dim MasterBcdFile As String
        Dim DataStr As String
        Dim objectIdent As String
        Dim BcdRecord As StringBuilder
        Dim BcdChangeAsscilCommand As String
        Dim PropertyType As String
        Dim PropertryValue As String
        Dim PropertyQouteAdd As String
        Dim ResponseFile As String
        Dim FileNumber As Integer
        Dim BcdPath As String
        Dim TargetBcdPath As String
        Dim Idx As Integer
        Dim dataLine As StreamReader
        Dim ChangeAscilFileWriter As StreamWriter
        Dim MatchingVolume As String
        Dim rspfile_num As Integer

        ObjectIdx = -1
        ElementIdx = -1
        DataStr = ""
        BcdRecord = New StringBuilder
        BcdStores = New BcdStore(5) {}
        Win32.Windows.GetVersion()


        ' Everything below runs only when MG.windowsVersion.Major is 6. Any other value skips all
        ' work and returns SUCCESS.
        If MG.windowsVersion.Major = 6 Then
            ' Only the first target volume is checked here. Exit Function returns the default
            ' ReturnCodes value rather than an explicit code.
            If Not System.IO.File.Exists(TargetDrive.Volumes(0) & "\boot\bcd") Then
                Exit Function
            End If
            ' The old dump is deleted first so that the existence check after ReadBCDFile reflects
            ' this run and not an earlier one.
            If System.IO.File.Exists(MG.AppPath & "SourceBcdData.txt") = True Then
                System.IO.File.Delete(MG.AppPath & "SourceBcdData.txt")
            End If
            Try
                ' Master is True, so Store is not used and the empty string is never passed to
                ' Substring.
                ReadBCDFile("", MG.AppPath & "SourceBcdData.txt", True)
                If Not System.IO.File.Exists(MG.AppPath & "SourceBcdData.txt") Then
                    Return MG.ReturnCodes.FAILURE
                End If
                dataLine = System.IO.File.OpenText(MG.AppPath & "SourceBcdData.txt")

                Do While dataLine.Peek <> -1
                    LineRecord = dataLine.ReadLine()
                    If LineRecord.Contains("identifier") Then
                        ObjectIdx += 1
                        ElementIdx = 0
                        ' Same object and element layout as in PrepareVistaBootManager, with each
                        ' array ending in one empty slot.
                        ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx + 1)
                        ReDim BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)

                        Idx = LineRecord.IndexOf(" ")
                        BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                        ElementIdx += 1
                    Else
                        If LineRecord = String.Empty Then
                            Continue Do
                        End If
                        If LineRecord.Contains("-----") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Windows Boot Manager") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Windows Boot Loader") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Resume from Hibernate") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Windows Memory Tester") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("EMS Setting") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Debugger Settings") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("RAM Defects") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Boot Loader Settings") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Hypervisor Settings") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Resume Loader Settings") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Device Options") = True Then
                            Continue Do
                        End If
                        If LineRecord.Contains("Windows Legacy OS Loader") = True Then
                            Continue Do
                        End If
                        If ObjectIdx <> -1 Then
                            ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)
                            BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                            ElementIdx += 1
                        End If
                    End If
                Loop
                dataLine.Close()
            Catch ex As Exception
            End Try

            ' If nothing was read, StoreObject is Nothing, so .Length throws and the Catch returns
            ' FAILURE, the same result as an empty array.
            Try
                If BcdStores(BcdStoreIndx).StoreObject.Length = 0 Then
                    Return MG.ReturnCodes.FAILURE
                End If
            Catch ex As Exception
                Return MG.ReturnCodes.FAILURE
            End Try

            Try
                TargetBcdPath = GetTagetBCDPath(TargetDrive)
                Dim Limit As Integer = BcdStores(BcdStoreIndx).StoreObject.Length - 1
                ResponseFile = MG.AppPath & "RestopnseFile.txt"
                For ObjectIdx = 1 To Limit
                    For ElementIdx = 1 To BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet.Length - 1
                        Try
                            ObjectName = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(0, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).IndexOf(" "))
                            PropertryValue = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(ObjectName.Length, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Length - ObjectName.Length)
                            If PropertryValue.Length > 1 Then
                                PropertryValue = PropertryValue.TrimStart(" "c)
                                If ObjectName.ToLower = "identifier" Then
                                    objectIdent = PropertryValue
                                End If

                                If ObjectName.ToLower.Contains("device") AndAlso PropertryValue <> "" Then
                                    If PropertryValue.Contains(":") = True Then
                                        Try
                                            Idx = PropertryValue.IndexOf(":")
                                            CurrentVolume = PropertryValue.Substring(Idx - 1, 2)
                                            ' Letters map only through the live SourceDrive's
                                            ' serial numbers; this method has no
                                            ' saved-configuration path.
                                            MatchingVolume = GetMatchingVolume(SourceDrive, TargetDrive, CurrentVolume & "\")
                                            PropertryValue = PropertryValue.Replace(CurrentVolume, MatchingVolume)
                                            BcdChangeAsscilCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", TargetBcdPath, objectIdent, ObjectName, PropertryValue, Chr(34) & ResponseFile & "_" & rspfile_num & Chr(34), vbNewLine)
                                            BcdRecord.Append(BcdChangeAsscilCommand)
                                            If objectIdent = "{current}" Then
                                                BcdChangeAsscilCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", TargetBcdPath, "{default}", ObjectName, PropertryValue, Chr(34) & ResponseFile & "_" & rspfile_num & Chr(34), vbNewLine)
                                                BcdRecord.Append(BcdChangeAsscilCommand)
                                            End If
                                        Catch ex As Exception
                                        End Try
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

                ' The batch goes to the current directory, and the re-dump below sits in the same
                ' Try, so a failure writing or running the batch also skips the re-dump.
                ChangeAscilFileWriter = File.CreateText("ChangeVistaBootSettings.bat")
                ChangeAscilFileWriter.Write(BcdRecord)
                ChangeAscilFileWriter.Close()
                ShellAndWait("ChangeVistaBootSettings.bat")
                For Each destinationVolume In TargetDrive.Volumes
                    If destinationVolume <> String.Empty AndAlso System.IO.File.Exists(destinationVolume & "boot\bcd") = True Then
                        ReadBCDFile(destinationVolume, MG.AppPath & "BackupBcdData.txt", False)
                    End If
                Next
            Catch ex As Exception
            End Try

        End If
        ' As in PrepareVistaBootManager, reaching here returns SUCCESS even if the batch or the
        ' re-dump failed.
        Return MG.ReturnCodes.SUCCESS
    End Function
    ''' <summary>
    ''' Returns the two-character drive (for example "E:") of the first volume of Disk that has
    ''' boot\bcd, or an empty string when none does.
    ''' </summary>
    Private Function GetTagetBCDPath(Disk As DiskDrive) As String
        Dim VolumeStr As String
        For Each VolumeStr In Disk.Volumes
            If System.IO.File.Exists(VolumeStr & "\boot\bcd") Then
                Return (VolumeStr.Substring(0, 2))
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Maps a source letter to a target letter by volume serial number, reading Volumes and
    ''' VolumeSerialNumbers as parallel arrays. If source "C:\" has serial S at index 0 and target
    ''' volume 2 also has serial S, the result is the first two characters of target volume 2. An
    ''' empty string means no match, and any exception is swallowed into that same result.
    ''' </summary>
    Private Function GetMatchingVolume(SourceDrive As DiskDrive, TargetDrive As DiskDrive, CurrentVol As String) As String
        Dim snindex As Integer = 0
        Dim tnindex As Integer = 0
        Dim vol As String
        Dim snvar As String
        Dim tnvar As String
        Try
            ' CurrentVol must be in the same form as the entries of Volumes, which is why callers
            ' append "\" to the two-character letter.
            For Each vol In SourceDrive.Volumes

                If CurrentVol = vol Then
                    snvar = SourceDrive.VolumeSerialNumbers(snindex)
                    ' tnindex counts target positions alongside the serial being compared, so on a
                    ' match it indexes the volume that owns that serial.
                    For Each tnvar In TargetDrive.VolumeSerialNumbers
                        If tnvar = snvar Then
                            Return TargetDrive.Volumes(tnindex).Substring(0, 2)
                        End If
                        tnindex += 1
                    Next
                End If
                snindex += 1
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Uses the same serial matching as GetMatchingVolume, but the source volumes and serials come
    ''' from the configuration loaded by CT.Read, and the SourceDrive argument is not read. There is
    ''' no Try here, so an exception reaches the caller, whose inner Catch skips that element.
    ''' </summary>
    Private Function GetMatchingVolumeFromSavedConfiguration(SourceDrive As DiskDrive, TargetDrive As DiskDrive, CurrentVol As String, Configuration As CT.EzConfiguration) As String
        Dim snindex As Integer = 0
        Dim tnindex As Integer = 0
        Dim vol As String
        Dim snvar As String
        Dim tnvar As String

        For Each vol In Configuration.SourceDrive.Volumes

            If CurrentVol = vol Then
                snvar = Configuration.SourceDrive.VolumeSerialNumbers(snindex)
                For Each tnvar In TargetDrive.VolumeSerialNumbers
                    If tnvar = snvar Then
                        Return TargetDrive.Volumes(tnindex).Substring(0, 2)
                    End If
                    tnindex += 1
                Next
            End If
            snindex += 1
        Next
        Return ""

    End Function
    ''' <summary>
    ''' Dumps a store with "bcdedit /enum all" into BcdPath through a one-line batch file,
    ''' ReadVistaBCDData.bat, in the current directory. Master True dumps the system's own store and
    ''' ignores Store. Otherwise the store at the first two characters of Store plus \boot\bcd is
    ''' used, so "E:\" gives E:\boot\bcd. FAILURE only means the batch could not be written or
    ''' started; bcdedit errors are not seen, and callers ignore this result and test for the output
    ''' file instead.
    ''' </summary>
    Private Function ReadBCDFile(Store As String, BcdPath As String, Optional Master As Boolean = False) As MG.ReturnCodes
        Dim Command As String
        Dim ExeFile As New Process
        Dim Data As Integer
        Dim CommandFile As StreamWriter

        If Master Then
            ' The output path is wrapped in Chr(34) quotes so that an application path containing
            ' spaces stays one redirect target.
            Command = String.Format("bcdedit /enum all > {0}", Chr(34) & BcdPath & Chr(34))
        Else
            Command = String.Format("bcdedit /store {0}\boot\bcd /enum all > {1}", Store.Substring(0, 2), Chr(34) & BcdPath & Chr(34))
        End If
        Try
            ' Each call overwrites the same batch file, so dumps must run one at a time.
            ' ShellAndWait makes sure the previous one has ended.
            CommandFile = File.CreateText("ReadVistaBCDData.bat")
            CommandFile.Write(Command)
            CommandFile.Close()
        Catch ex As Exception
            Return MG.ReturnCodes.FAILURE
        End Try

        Try
            ShellAndWait("ReadVistaBCDData.bat")

        Catch ex As Exception

            Return MG.ReturnCodes.FAILURE
        End Try
        Return MG.ReturnCodes.SUCCESS
    End Function

    ''' <summary>
    ''' Starts Exe hidden and polls every 10 ms until the process's exit code is no longer
    ''' STILL_ACTIVE, so callers can read its output files as soon as it returns.
    ''' </summary>
    Private Sub ShellAndWait(Exe As String)
        Dim hProcess As Integer
        Dim lReturn As Integer
        Dim OldRedirection As Long
        ' Under WOW64, file system redirection is switched off for this thread before the launch,
        ' so that system-directory paths resolve to the native directory instead of the 32-bit
        ' one.
        If MG.IsWow64 Then MG.Wow64DisableWow64FsRedirection(OldRedirection)
        Dim Out = Shell(Exe, AppWinStyle.Hide, False)
        ' Shell returns the process id. If OpenProcess returns 0, no wait happens, and the method
        ' returns while the batch may still be running.
        hProcess = W32.WinFunctions.OpenProcess(W32.WinFunctions.PROCESS_QUERY_INFORMATION, False, Out)
        If hProcess <> 0 Then
            Do
                Call Threading.Thread.Sleep(10)
                Call W32.WinFunctions.GetExitCodeProcess(hProcess, lReturn)
                ' DoEvents keeps the application's window responsive during the poll, but it also
                ' lets other UI events run, and re-enter this class, before the batch ends.
                Application.DoEvents()
            Loop While lReturn = W32.winapiIMPL.STILL_ACTIVE
        End If
        Try
            ' Redirection is restored after the wait, whatever the batch did.
            If MG.IsWow64 Then MG.Wow64RevertWow64FsRedirection(OldRedirection)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A variant that reads each target volume's own store, as PrepareVistaBootManager does. It
    ''' pairs volumes by position, numbers each response file and reports errors in message
    ''' boxes. It returns 0 when no target volume holds boot\bcd or no entry was read.
    ''' </summary>
    Public Function PrepareVistaBootManager_A(SourceDrive As DiskDrive, TargetDrive As DiskDrive) As Integer
        Dim BcdStoreIndx As Integer = 0
        Dim CurrentVolume As String
        Dim ObjectIdx As Integer
        Dim ElementIdx As Integer
        Dim ObjectName As String
        Dim LineRecord As String
        Dim DataStr As String
        Dim objectIdent As String
        Dim BcdRecord As StringBuilder
        Dim BcdChangeAsscilCommand As String
        Dim PropertyType As String
        Dim PropertryValue As String
        Dim PropertyQouteAdd As String
        Dim ResponseFile As String
        Dim FileNumber As Integer
        Dim stringwriter As StreamWriter
        Dim BcdPath As String
        Dim TargetBcdPath As String
        Dim Idx As Integer
        Dim dataLine As StreamReader
        Dim ChangeAscilFileWriter As StreamWriter
        Dim MatchingVolume As String
        Dim Configuration As String
        Dim Limit As Integer
        Dim rspfile_num As Integer
        ObjectIdx = -1
        ElementIdx = -1
        objectIdent = ""
        DataStr = ""
        BcdStores = New BcdStore(5) {}

        ' Exit Function here returns 0, the Integer default, after the message.
        If TargetDrive.Volumes.Length = 0 Then
            MsgBox("Unable to identify Target volumes")
            Exit Function
        End If

        ' Only picks the first volume with boot\bcd to decide whether to go on. The next loop
        ' reads every such volume into the one store, as in PrepareVistaBootManager.
        For Each CurrentVolume In TargetDrive.Volumes
            If CurrentVolume <> String.Empty AndAlso System.IO.File.Exists(CurrentVolume & "boot\bcd") = True Then
                DataStr = CurrentVolume & "boot\bcd"
                Exit For
            End If
        Next

        If DataStr = "" Then
            Return 0
        End If

        Try
            For Each CurrentVolume In TargetDrive.Volumes
                If CurrentVolume <> String.Empty AndAlso System.IO.File.Exists(CurrentVolume & "boot\bcd") = True Then
                    ReadBCDFile(CurrentVolume, MG.AppPath & "SourceBcdData.txt")
                    If System.IO.File.Exists(MG.AppPath & "SourceBcdData.txt") = True Then
                        dataLine = System.IO.File.OpenText(MG.AppPath & "SourceBcdData.txt")
                        Do While dataLine.Peek <> -1
                            LineRecord = dataLine.ReadLine()

                            If LineRecord.Contains("identifier") Then
                                ObjectIdx += 1
                                ElementIdx = 0
                                ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx + 1)
                                ReDim BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)

                                Idx = LineRecord.IndexOf(" ")
                                BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                                ElementIdx += 1
                            Else
                                If LineRecord = String.Empty Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("-----") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Boot Manager") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Boot Loader") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Resume from Hibernate") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Memory Tester") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("EMS Setting") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Debugger Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("RAM Defects") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Boot Loader Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Hypervisor Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Resume Loader Settings") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Device Options") = True Then
                                    Continue Do
                                End If
                                If LineRecord.Contains("Windows Legacy OS Loader") = True Then
                                    Continue Do
                                End If
                                If ObjectIdx <> -1 Then
                                    ReDim Preserve BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx + 1)
                                    BcdStores(BcdStoreIndx).StoreObject(ObjectIdx).BcdElemnet(ElementIdx) = LineRecord
                                    ElementIdx += 1
                                End If
                            End If
                        Loop
                        dataLine.Close()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        ' No identifier read leaves no store to rewrite, and the method ends here.
        If BcdStores(BcdStoreIndx).StoreObject Is Nothing Then
            Exit Function
        End If

        ' Old response files in AppPath are deleted first, so the numbered files left after this
        ' run come only from its commands.
        For Each ResponseFile In System.IO.Directory.GetFiles(MG.AppPath)
            If ResponseFile.Contains("RestopnseFile") Then
                System.IO.File.Delete(ResponseFile)
            End If
        Next
        BcdRecord = New StringBuilder
        TargetBcdPath = GetTagetBCDPath_A(TargetDrive)
        Limit = BcdStores(BcdStoreIndx).StoreObject.Length - 1
        ResponseFile = MG.AppPath & "RestopnseFile.txt"
        ObjectName = ""
        PropertryValue = ""
        CurrentVolume = ""
        MatchingVolume = ""
        Configuration = "0"
        ' Same 1-based walk as in PrepareVistaBootManager, skipping the empty slot at the end of
        ' each array.
        For ObjectIdx = 1 To BcdStores(BcdStoreIndx).StoreObject.Length - 1

            For ElementIdx = 1 To BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet.Length - 1
                Try

                    ObjectName = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(0, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).IndexOf(" "))
                    PropertryValue = BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Substring(ObjectName.Length, BcdStores(BcdStoreIndx).StoreObject(ObjectIdx - 1).BcdElemnet(ElementIdx - 1).Length - ObjectName.Length)
                    ' Unlike the other methods there is no length check here, so a value of a
                    ' single space trims to empty and fails the test below.
                    PropertryValue = PropertryValue.TrimStart(" "c)
                    If ObjectName.ToLower = "identifier" Then
                        objectIdent = PropertryValue
                    End If
                    If ObjectName.ToLower.Contains("device") AndAlso PropertryValue <> "" Then
                        If PropertryValue.Contains(":") = True Then
                            Idx = PropertryValue.IndexOf(":")
                            ' Same letter extraction as before: "partition=C:" yields "C:".
                            CurrentVolume = PropertryValue.Substring(Idx - 1, 2)
                            ' Position, not serial number, decides the target letter here.
                            MatchingVolume = GetMatchingVolume_A(SourceDrive, TargetDrive, CurrentVolume & "\")
                            PropertryValue = PropertryValue.Replace(CurrentVolume, MatchingVolume)
                            BcdChangeAsscilCommand = String.Format("bcdedit /store {0}\boot\bcd /set {1} {2} {3} > {4}{5}", TargetBcdPath, objectIdent, ObjectName, PropertryValue, Chr(34) & ResponseFile & "_" & rspfile_num & Chr(34), vbNewLine)
                            ' Each command gets its own output file: the first writes
                            ' "RestopnseFile.txt_0", the next "_1", and so on. This method adds no
                            ' {default} copy for {current}.
                            rspfile_num += 1
                            BcdRecord.Append(BcdChangeAsscilCommand)
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("PrepareVistaBootManager->(2) " & ex.Message)
                End Try

            Next
        Next

        ' Unlike the other methods, this batch is placed in AppPath rather than in the current
        ' directory.
        Dim PrepareBootScriptFileName As String = MG.AppPath & "ChangeVistaBootSettings.bat"
        Try

            ChangeAscilFileWriter = File.CreateText(PrepareBootScriptFileName)
            ChangeAscilFileWriter.Write(BcdRecord)
            ChangeAscilFileWriter.Close()
            ShellAndWait(PrepareBootScriptFileName)

        Catch ex As Exception
            MsgBox("PrepareVistaBootManager->(3) " & ex.Message)
        End Try
        Try
            ' The edited stores are dumped again, each one overwriting BackupBcdData.txt in turn.
            For Each CurrentVolume In TargetDrive.Volumes
                If CurrentVolume <> String.Empty AndAlso System.IO.File.Exists(CurrentVolume & "boot\bcd") = True Then
                    ReadBCDFile(CurrentVolume, MG.AppPath & "BackupBcdData.txt", False)
                End If
            Next
        Catch ex As Exception
            MsgBox("PrepareVistaBootManager->(4) " & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Works like GetTagetBCDPath but skips empty volume strings, so these are never probed as a
    ''' bare \boot\bcd path on the current drive.
    ''' </summary>
    Private Function GetTagetBCDPath_A(Disk As DiskDrive) As String
        Dim VolumeStr As String
        For Each VolumeStr In Disk.Volumes
            Try
                If VolumeStr = "" Then
                    Continue For
                End If
                If System.IO.File.Exists(VolumeStr & "\boot\bcd") Then
                    Return (VolumeStr.Substring(0, 2))
                End If
            Catch ex As Exception
                MsgBox(String.Format("GetTagetBCDPath: {0]", ex.Message))
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Pairs volumes by position: if CurrentVol is source volume 1, the result is the first two
    ''' characters of target volume 1. If the target has fewer volumes, the index throws, and the
    ''' exception reaches the caller.
    ''' </summary>
    Private Function GetMatchingVolume_A(SourceDrive As DiskDrive, TargetDrive As DiskDrive, CurrentVol As String) As String
        Dim snindex As Integer = 0
        Dim tnindex As Integer = 0
        Dim vol As String

        For Each vol In SourceDrive.Volumes

            If CurrentVol = vol Then
                Return TargetDrive.Volumes(snindex).Substring(0, 2)
            End If
            snindex += 1

        Next
        Return ""
    End Function
    ''' <summary>
    ''' Works like the non-master branch of ReadBCDFile, but the batch file lives in AppPath. Store
    ''' is always cut to its first two characters, so it must have at least two characters.
    ''' </summary>
    Private Function ReadBCDFile_A(Store As String, BcdPath As String) As MG.ReturnCodes
        Dim Command As String
        Dim ExeFile As String
        Dim Data As Integer
        Dim CommandFile As StreamWriter

        ExeFile = MG.AppPath & "ReadVistaBCDData.bat"
        Command = String.Format("bcdedit /store {0}\boot\bcd /enum all > {1}", Store.Substring(0, 2), Chr(34) & BcdPath & Chr(34))
        Try
            CommandFile = File.CreateText(ExeFile)
            CommandFile.Write(Command)
            CommandFile.Close()
        Catch ex As Exception

            Return MG.ReturnCodes.FAILURE
        End Try

        Try
            ShellAndWait("" & ExeFile)

        Catch ex As Exception

            Return MG.ReturnCodes.FAILURE
        End Try
        Return MG.ReturnCodes.SUCCESS
    End Function
End Class
