' Reads the boot configuration (BCD) store of a source disk and a target disk, shows each as
' bcdedit /enum all text, and on request rebuilds the target's boot setup through
' EzUtilities.bcd.PrepareVistaBootManager. Disks are found by matching DiskDrive.SymbolicName
' against device GUIDs kept under the program's registry key. In drive mode each combo box's Tag
' holds the chosen DiskDrive, and the SelectedIndexChanged handlers call ReadBcdInformation, which
' may give a volume with no letter a temporary one. A store is read by writing a one-line batch
' file into AppPath, running it hidden until it ends, and then loading the output file
' BcdData_<letter>.txt into a text box.
Imports System.Windows.Forms
Imports System.IO
Imports System.Threading
Imports SOLROTIA.DataType
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Management
Imports SOLROTIA.Win32
Imports System.Environment


Public Class BCDEdit
#Region "Structures"

    Structure BcdObject
        Public BcdElemnet() As String
    End Structure

    Structure BcdStore
        Public StoreObject() As BcdObject
    End Structure

#End Region

#Region "Enums"
    ''' <summary>
    ''' Result codes returned by ReadBCDFile; ReadBCDDataStoreFile and the update path use the Enums
    ''' versions of these codes instead.
    ''' </summary>
    Enum ReturnCodes
        SUCCESS = 0
        FAILURE = 1
        Cancled = 2
    End Enum
#End Region

#Region "Variables"

    Public BcdStores() As BcdStore
    ''' <summary>
    ''' Disk list from DiskDrive.GetDiskDrives. The load handler, the wizard and the update button
    ''' replace it; the Drives menu handler reuses the last list and does nothing while it is still
    ''' Nothing.
    ''' </summary>
    Public drivesList() As DiskDrive
    ''' <summary>
    ''' Class-level reader used by ReadBcdInformation to load a dump file; it is opened and closed
    ''' within the same pass.
    ''' </summary>
    Dim reader As StreamReader

    ''' <summary>
    ''' Used by AsynchShell to release the handle it got from OpenProcess.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> _
    Private Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function
#End Region

    ''' <summary>
    ''' Path with no user input: finds the source and target disks by the GUIDs stored in the
    ''' registry and passes both to PrepareVistaBootManager, returning its code unchanged. If either
    ''' disk is not found, it returns DISKPART_returnd_error before any disk is touched.
    ''' </summary>
    Public Function booteditor_wizard()

        ' ///////////////////////////////////////////////////
        '           result
        'BcdDataReturnCods.NotSpecified = 0	Occurs when an unspecified error has occurred.
        'BcdDataReturnCods.SUCCESS = 1	Occurs when no error has occurred.
        'BcdDataReturnCods.PrepareVistaBootManager_FATAL_FAULT = 2	Occurs when an error was occurred while preparing the boot disk record.
        'BcdDataReturnCods.DISKPART_returnd_error = 3	Occurs when an error occurred while formatting the EFI partition (Disk part error / text file error /bcd file error.. etc..)
        'BcdDataReturnCods.BCD_File_Was_Updated_However_AN_Error_Was_Returned = 4	Occurs when the BCD file was updated successfully, but also an error was returned.
        'BcdDataReturnCods.Repair_Boot_File_Failed = 5	Occurs when failed to repair the boot file
        Dim objBCD As EzUtilities.bcd
        Dim SourceDrive As DiskDrive = Nothing
        Dim targetDrive As DiskDrive = Nothing

        Dim sourceGuid As String = SOLROTIA.DataType.GlobalFunctions.GetRegisterDeviceGuide("Software\SOLROTIA\EzMigration\", "Source Device")
        Dim targetGuid As String = SOLROTIA.DataType.GlobalFunctions.GetRegisterDeviceGuide("Software\SOLROTIA\EzMigration\", "Target Device")

        ' Enumerates the disks again so the match below uses their current state.
        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.Enterprise, True)

        For Each drv As DiskDrive In drivesList
            If drv.SymbolicName = sourceGuid Then
                SourceDrive = drv

                Exit For
            End If
        Next

        ' This loop has no Exit For, unlike the source loop, so if several disks carry the target
        ' GUID the last one is used.
        For Each drv As DiskDrive In drivesList
            If drv.SymbolicName = targetGuid Then
                targetDrive = drv
            End If
        Next

        If SourceDrive Is Nothing OrElse targetDrive Is Nothing Then
            Return Enums.BcdDataReturnCods.DISKPART_returnd_error
        End If


        objBCD = New EzUtilities.bcd
        Return objBCD.PrepareVistaBootManager(SourceDrive, targetDrive)

    End Function

    ''' <summary>
    ''' Starts in drive mode with both combo boxes disabled. Each box gets the disk whose
    ''' SymbolicName matches the registry GUID, and setting SelectedIndex to 0 fires
    ''' SelectedIndexChanged, which reads that disk's BCD into its text box.
    ''' </summary>
    Private Sub BCDEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CBSourceDevice.Items.Clear()
        CBTargetDevice.Items.Clear()

        CBSourceDevice.Enabled = False
        CBTargetDevice.Enabled = False
        BtnUpdateTargetBcd.Enabled = False

        LblSourcePath.Text = "?????"
        LblTargetPath.Text = "?????"
        Dim source As String = SOLROTIA.DataType.GlobalFunctions.GetRegisterDeviceGuide("Software\SOLROTIA\EzMigration\", "Source Device")
        Dim target As String = SOLROTIA.DataType.GlobalFunctions.GetRegisterDeviceGuide("Software\SOLROTIA\EzMigration\", "Target Device")

        TB_Source_BcdData.Text = ""
        TB_Target_BcdData.Text = ""

        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.Enterprise, True)

        For Each drv As DiskDrive In drivesList
            If drv.SymbolicName = source Then
                ' Tag is set before SelectedIndex because the change handler takes the DiskDrive
                ' from Tag as soon as the index changes.
                CBSourceDevice.Tag = drv
                CBSourceDevice.Items.Add(drv.Text)
                CBSourceDevice.SelectedIndex = 0

                Exit For
            End If
        Next

        For Each drv As DiskDrive In drivesList
            If drv.SymbolicName = target Then
                CBTargetDevice.Tag = drv
                CBTargetDevice.Items.Add(drv.Text)
                CBTargetDevice.SelectedIndex = 0
            End If
        Next


    End Sub

    Private Sub CBSourceDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSourceDevice.Click
        ' Only in file mode does clicking the box open a text file; in drive mode the click is
        ' ignored.
        If FilesToolStripMenuItem.Checked = False Then Return

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.txt)|*.txt"
        ' Cancel leaves the current file name and text as they are.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Return
        If OpenFileDialog1.FileName <> "" Then
            CBSourceDevice.Text = OpenFileDialog1.FileName
            If File.Exists(OpenFileDialog1.FileName) Then
                Dim fileReader As StreamReader = File.OpenText(OpenFileDialog1.FileName)
                TB_Source_BcdData.Text = fileReader.ReadToEnd
                fileReader.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the source disk's store. The update button stays enabled only while both text boxes
    ''' hold text, so a disk whose store could not be read keeps the button disabled.
    ''' </summary>
    Private Sub CBSourceDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSourceDevice.SelectedIndexChanged

        ' Precondition: Tag must already hold the DiskDrive; the load and Drives handlers set it
        ' before they select an item.
        Dim drv As DiskDrive = DirectCast(CBSourceDevice.Tag, DiskDrive)
        TB_Source_BcdData.Text = ""
        ReadBcdInformation(drv, TB_Source_BcdData, Lbl_source_volume, LblSourcePath)
        BtnUpdateTargetBcd.Enabled = True
        If TB_Source_BcdData.Text = "" OrElse TB_Target_BcdData.Text = "" Then BtnUpdateTargetBcd.Enabled = False

    End Sub

    ''' <summary>
    ''' File-mode counterpart of the source click handler, filling the target text box from a chosen
    ''' .txt file.
    ''' </summary>
    Private Sub CBTargetDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBTargetDevice.Click
        If FilesToolStripMenuItem.Checked = False Then Return

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.txt)|*.txt"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Return
        If OpenFileDialog1.FileName <> "" Then
            CBTargetDevice.Text = OpenFileDialog1.FileName
            If File.Exists(OpenFileDialog1.FileName) Then
                Dim fileReader As StreamReader = File.OpenText(OpenFileDialog1.FileName)
                TB_Target_BcdData.Text = fileReader.ReadToEnd
                fileReader.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also called by the update button after a successful update, so the text box shows the
    ''' rewritten target store.
    ''' </summary>
    Private Sub CBTargetDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBTargetDevice.SelectedIndexChanged
        Dim drv As DiskDrive = DirectCast(CBTargetDevice.Tag, DiskDrive)
        TB_Target_BcdData.Text = ""
        ReadBcdInformation(drv, TB_Target_BcdData, Lbl_target_volume, LblTargetPath)
        BtnUpdateTargetBcd.Enabled = True

        If TB_Source_BcdData.Text = "" OrElse TB_Target_BcdData.Text = "" Then BtnUpdateTargetBcd.Enabled = False

    End Sub

    ''' <summary>
    ''' Walks the disk's volumes in order, with a 1-based counter that is passed to DiskPart as the
    ''' volume number. It stops at the first volume whose drive.BcdPath file exists and produces a
    ''' non-empty dump. That dump fills location, volume_index shows for example Volume(2) for the
    ''' second volume, path shows the store path, and path.Tag keeps the dump file name. If no
    ''' volume qualifies, the outputs are left unchanged.
    ''' </summary>
    Private Sub ReadBcdInformation(ByVal drive As DiskDrive, ByVal location As TextBox, ByVal volume_index As Label, ByVal path As Label)
        Dim volume As Integer = 1
        Dim paramList As New ArrayList
        ' Set to "Yes" when a letter was assigned for this volume, so that letter is removed again
        ' before the loop moves on; it is reset to "No" for each volume.
        Dim _IsNonLettered As String = "No"

        For Each vol As String In drive.Volumes
            Dim objDiskManager As DiskManagerWizard
            ' An empty entry means the volume has no letter. The first free letter is taken, e.g.
            ' "F:\", and its first character is passed to DiskPart with AssignLetter for this
            ' volume number.
            If vol = "" Then
                objDiskManager = New DiskManagerWizard

                vol = GetNextAvailableDriveLetter()
                DiskPart.DiskPartFunctions(drive.DiskIndex, vol.Substring(0, 1), volume, DiskPart.DiskPart_Functions.AssignLetter, paramList)
                _IsNonLettered = "Yes"
                Dim driveFound As Boolean = False
                ' Checks that the new letter is visible. If it is not, the volume is skipped
                ' without a RemoveLetter call.
                For Each drv As IO.DriveInfo In IO.DriveInfo.GetDrives
                    If drv.Name = vol Then
                        driveFound = True
                        Exit For
                    End If
                Next
                If Not driveFound Then
                    volume += 1
                    Continue For
                End If
            End If
            ' One dump file per drive letter, e.g. AppPath + BcdData_C.txt for C:\.
            Dim fileName As String = GlobalModule.AppPath + String.Format("BcdData_{0}.txt", vol.Substring(0, 1))
            If File.Exists(Path:=vol & drive.BcdPath) Then
                ' The old dump is deleted first so a failed bcdedit run cannot leave a stale file
                ' that passes the checks below; the success of the read is judged by the file, not
                ' by ReadBCDFile's return value.
                If File.Exists(fileName) Then File.Delete(fileName)
                ReadBCDFile(vol & drive.BcdPath, fileName)
                If File.Exists(fileName) Then
                    Dim fileILine As New IO.FileInfo(fileName)
                    ' A zero-length dump means bcdedit wrote nothing for this store, so any
                    ' temporary letter is removed and the next volume is tried.
                    If fileILine.Length = 0 Then
                        WriteToLog(String.Format("the size of the {0} is 0", fileName))
                        If _IsNonLettered = "Yes" Then
                            DiskPart.DiskPartFunctions(drive.DiskIndex, vol.Substring(0, 1), volume, DiskPart.DiskPart_Functions.RemoveLetter, paramList)
                        End If
                        _IsNonLettered = "No"
                        volume += 1
                        Continue For
                    End If

                    reader = File.OpenText(fileName)
                    location.Text = reader.ReadToEnd
                    volume_index.Text = String.Format("Volume({0})", volume)
                    path.Text = vol + drive.BcdPath
                    path.Tag = fileName
                    reader.Close()
                    ' A temporary letter is removed only after the dump has been read, so the disk
                    ' ends up with the same lettering it started with.
                    If _IsNonLettered = "Yes" Then
                        DiskPart.DiskPartFunctions(drive.DiskIndex, vol.Substring(0, 1), volume, DiskPart.DiskPart_Functions.RemoveLetter, paramList)
                    End If
                    Exit For
                Else
                    If _IsNonLettered = "Yes" Then
                        DiskPart.DiskPartFunctions(drive.DiskIndex, vol.Substring(0, 1), volume, DiskPart.DiskPart_Functions.RemoveLetter, paramList)
                    End If
                End If
            Else
                If _IsNonLettered = "Yes" Then
                    DiskPart.DiskPartFunctions(drive.DiskIndex, vol.Substring(0, 1), volume, DiskPart.DiskPart_Functions.RemoveLetter, paramList)
                End If
            End If
            _IsNonLettered = "No"
            volume += 1
        Next

    End Sub

    ''' <summary>
    ''' Returns the two-character prefix, e.g. "E:", of the first lettered volume holding boot\bcd,
    ''' or "" if there is none. An exception on one volume is swallowed and the search goes on.
    ''' </summary>
    Private Function GetTagetBCDPath(ByVal Disk As DiskDrive) As String

        For Each Vol As String In Disk.Volumes
            Try
                If Vol = "" Then Continue For
                If File.Exists(Vol + "\boot\bcd") Then
                    GetTagetBCDPath = Vol.Substring(0, 2)
                    Exit Function
                End If
            Catch ex As Exception

            End Try
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Finds CurrentVol among the source volumes and takes the serial number at the same index. It
    ''' then returns the two-character prefix of the target volume at the position where that serial
    ''' appears in TargetDrive.VolumeSerialNumbers. With no match, the function reaches its end and
    ''' returns Nothing.
    ''' </summary>
    Private Function GetMatchingVolume(ByVal SourceDrive As DiskDrive, ByVal TargetDrive As DiskDrive, ByVal CurrentVol As String) As String
        Dim VolumeIndex As Integer = 0
        Dim i As Integer = 0
        For Each SourceVol As String In SourceDrive.Volumes
            If CurrentVol = SourceVol Then

                ' Treats Volumes and VolumeSerialNumbers as parallel arrays, with the same index
                ' for the same volume.
                Dim CurrentSerial As String = SourceDrive.VolumeSerialNumbers(VolumeIndex)
                For Each targerVolSerial As String In TargetDrive.VolumeSerialNumbers
                    If targerVolSerial = CurrentSerial Then
                        Return TargetDrive.Volumes(i).Substring(0, 2)
                    End If
                    i += 1
                Next
            End If

            VolumeIndex += 1
        Next

    End Function

    ''' <summary>
    ''' Dumps a store by writing the bcdedit command to ReadVistaBCDData.bat in AppPath and running
    ''' it through AsynchShell. FAILURE is returned only when writing or launching the batch throws;
    ''' an error from bcdedit itself still gives SUCCESS, so callers check the output file.
    ''' </summary>
    Private Function ReadBCDFile(ByVal Store As String, ByVal BcdPath As String) As ReturnCodes
        Dim commandStr As String
        Dim sr As StreamWriter

        '------------------------------------------------------------------
        Dim batName As String = AppPath & "ReadVistaBCDData.bat"

        ' Only the output path is quoted. For example, Store "E:\boot\bcd" and output
        ' "...\BcdData_E.txt" give: bcdedit /store E:\boot\bcd /enum all > "...\BcdData_E.txt".
        commandStr = String.Format("bcdedit /store {0} /enum all > {1}", Store, """" + BcdPath + """")

        '-------------------------------------------------------
        ' Create text file for the vista boot settings change
        '-------------------------------------------------------
        Try
            ' The batch file name is fixed and shared with ReadBCDDataStoreFile, so each run
            ' overwrites the previous script.
            sr = File.CreateText(batName)
            sr.Write(commandStr)
            sr.Close()

        Catch ex As Exception
            Debug.WriteLine("--> Exception creating Vista boot settings script: " + ex.ToString())
            WriteToLog("Error creating Vista boot settings script: " + ex.ToString)

            Return ReturnCodes.FAILURE
        End Try


        '------------------------------------------------------------------------------
        ' After finished creating the text file, attempt to change the advanced boot 
        ' options in Vista.......(uses bcdedit.exe)
        '------------------------------------------------------------------------------
        Try
            AsynchShell("" & batName)
        Catch ex As Exception
            Debug.WriteLine("--> Exception running Vista boot settings script: " + ex.ToString)
            WriteToLog("Error running Vista boot settings script: " + ex.ToString)

            Return ReturnCodes.FAILURE
        End Try

        Return ReturnCodes.SUCCESS
    End Function

    ''' <summary>
    ''' Starts Exe hidden with Shell without waiting, then blocks until the process ends by polling
    ''' GetExitCodeProcess every 10 ms. Application.DoEvents keeps the form painting, so other UI
    ''' handlers can run during the wait.
    ''' </summary>
    Private Sub AsynchShell(ByVal Exe As String)

        Dim hprocess As Integer, lExitCode As Int32
        Dim redirectionValue As Long

        ' In a 32-bit process on 64-bit Windows, file-system redirection is switched off around
        ' the launch so system paths resolve to the native folders. It is restored afterwards with
        ' the same saved value.
        If IsWow64 = True Then
            WriteToLog(Now & "BcdEdit Editor ->  Wow64DisableWow64FsRedirection")
            Wow64DisableWow64FsRedirection(redirectionValue)
        End If

        Dim retVal As Int32 = Shell(Exe, vbHide, False, -1)
        ' Shell returns a process id, which OpenProcess turns into a handle. If that yields 0, the
        ' method does not wait at all.
        hprocess = SOLROTIA.Win32.WinFunctions.OpenProcess(PROCESS_QUERY_INFORMATION, 0, retVal)
        If hprocess <> 0 Then
            Do
                Thread.Sleep(10)
                SOLROTIA.Win32.WinFunctions.GetExitCodeProcess(hprocess, lExitCode)
                Application.DoEvents()
            Loop While lExitCode = STILL_ACTIVE
        End If

        ' Restoring redirection and closing the handle are both inside Try, and any exception here
        ' is ignored.
        Try
            If IsWow64 = True Then
                WriteToLog(Now & "BcdEdit Editor ->  Wow64RevertWow64FsRedirection")
                Wow64RevertWow64FsRedirection(redirectionValue)
            End If
            If hprocess <> 0 Then CloseHandle(New IntPtr(hprocess))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick any store file, dumps it with ReadBCDDataStoreFile and shows the result
    ''' in the source box. The dump name uses the first character of the source combo text, which
    ''' must be non-empty or Substring throws.
    ''' </summary>
    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Return
        ' Quoted here because the store is placed unquoted into the bcdedit command.
        Dim storeFile As String = """" + OpenFileDialog1.FileName + """"

        Dim fileName As String = GlobalModule.AppPath + String.Format("BcdData_{0}.txt", CBSourceDevice.Text.Substring(0, 1))

        ReadBCDDataStoreFile(storeFile, fileName)

        If File.Exists(fileName) Then
            Dim fileReader As StreamReader = File.OpenText(fileName)
            TB_Source_BcdData.Text = fileReader.ReadToEnd
            fileReader.Close()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same command and batch file as ReadBCDFile, but runs the batch through Process and
    ''' WaitForExit instead of polling, and leaves Wow64 redirection unchanged. A launch error is
    ''' shown in a message box, and SUCCESS is returned in every case except a failure to write the
    ''' batch.
    ''' </summary>
    Private Function ReadBCDDataStoreFile(ByVal Store As String, ByVal BcdPath As String) As Enums.ReturnCodes
        Dim commandStr As String
        Dim sr As StreamWriter
        Dim UpdateBcdProcess As New Process

        commandStr = String.Format("bcdedit /store {0} /enum all > {1}", Store, """" + BcdPath + """")

        '-------------------------------------------------------
        ' Create text file for the vista boot settings change
        '-------------------------------------------------------
        Try
            sr = File.CreateText(AppPath + "ReadVistaBCDData.bat")
            sr.Write(commandStr)
            sr.Close()

        Catch ex As Exception
            Debug.WriteLine("--> Exception creating Vista boot settings script: " + ex.ToString())
            WriteToLog("Error creating Vista boot settings script: " + ex.ToString)

            Return Enums.ReturnCodes.FAILURE

        End Try


        '------------------------------------------------------------------------------
        ' After finished creating the text file, attempt to change the advanced boot 
        ' options in Vista.......(uses bcdedit.exe)
        '------------------------------------------------------------------------------
        Try
            With UpdateBcdProcess
                .StartInfo.CreateNoWindow = True
                .StartInfo.RedirectStandardOutput = True
                .StartInfo.UseShellExecute = False
                .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                .StartInfo.FileName = AppPath + "ReadVistaBCDData.bat"
                .StartInfo.WorkingDirectory = AppPath
                .StartInfo.Verb = "runas"
                .StartInfo.RedirectStandardOutput = True
                .StartInfo.Arguments = ""
                .Start()
                .WaitForExit()
            End With
        Catch ex As Exception
            Debug.WriteLine("--> Exception running Vista boot settings script: " + ex.ToString())
            MsgBox("Error running Vista boot settings script: " + ex.Message)
        End Try

        Return Enums.ReturnCodes.SUCCESS

    End Function

    ''' <summary>
    ''' Dumps the store named by vol into BcdData_&lt;first char&gt;.txt and loads it into the
    ''' source box. Returns False if the batch could not be written or run, or if no dump file
    ''' appeared.
    ''' </summary>
    Private Function ReadBCD_Data(ByVal vol As String) As Boolean

        Dim strLocation As String = ""
        Dim fileName As String = GlobalModule.AppPath + String.Format("BcdData_{0}.txt", vol.Substring(0, 1))

        If ReadBCDFile(vol, fileName) = ReturnCodes.FAILURE Then Return False

        If File.Exists(fileName) Then
            Dim fileReader As StreamReader = File.OpenText(fileName)
            TB_Source_BcdData.Text = fileReader.ReadToEnd
            fileReader.Close()
            Return True
        End If

        Return False
    End Function

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Rebuilds the target's boot setup from the source. For a GPT source it first gives the
    ''' target's EFI partition a free letter, enumerates the disks again, runs
    ''' PrepareVistaBootManager, then removes the letter before reporting the result code.
    ''' </summary>
    Private Sub BtnUpdateTargetBcd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdateTargetBcd.Click

        ' Both Tags must hold a DiskDrive; otherwise the click does nothing.
        If CBSourceDevice.Tag Is Nothing OrElse CBTargetDevice.Tag Is Nothing Then Return
        Dim FreeDrive As String = ""
        Dim EfiIndex As Integer = 0
        GlobalModule.SourceDrive = DirectCast(CBSourceDevice.Tag, DiskDrive)
        GlobalModule.targetDrive = DirectCast(CBTargetDevice.Tag, DiskDrive)

        If GlobalModule.SourceDrive.PartitinStyle = Enums.PartitionStyles.GPT Then
            ' Only two characters are kept, e.g. "G:" from "G:\". ReadBcdInformation passes a
            ' single character to DiskPart instead.
            FreeDrive = GetNextAvailableDriveLetter().Substring(0, 2)
            EfiIndex = Utilities.DiskManager.GetEFIIndexPartition(GlobalModule.targetDrive)
            WriteToLog("efi index is...." & EfiIndex)
            ' An index of 0 counts as not found. No letter has been assigned yet at this point, so
            ' returning here leaves the disk unchanged.
            If EfiIndex = 0 Then
                WriteToLog("Unable to find index to th efi partition")
                Return
            End If

            DiskPart.DiskPartFunctions(GlobalModule.targetDrive.DiskIndex, FreeDrive, EfiIndex, DiskPart.DiskPart_Functions.AssignLetter, Nothing)

        End If

        ' The disks are enumerated again so the target object is built after the EFI letter was
        ' assigned. It is matched by SymbolicName because the earlier object was read before that
        ' change.
        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.Enterprise, True)
        For Each drv As DiskDrive In drivesList
            If drv.SymbolicName = GlobalModule.targetDrive.SymbolicName Then
                GlobalModule.targetDrive = drv
                Exit For
            End If
        Next

        WriteToLog(String.Format("BtnUpdateTargetBcd_Click.....entring PrepareVistaBootManager targetDrive.DiskIndex {0} EfiIndex {1} EfiVolume {2} model name- {3} ", GlobalModule.targetDrive.DiskIndex, EfiIndex, FreeDrive, GlobalModule.targetDrive.SymbolicName))
        Dim objbcd As EzUtilities.bcd
        Dim success_or_fail As Integer
        objbcd = New EzUtilities.bcd
        success_or_fail = objbcd.PrepareVistaBootManager(GlobalModule.SourceDrive, GlobalModule.targetDrive)

        ' FreeDrive is non-empty only on the GPT path, so the letter is removed only when one was
        ' assigned above.
        If FreeDrive <> "" Then
            DiskPart.DiskPartFunctions(GlobalModule.targetDrive.DiskIndex, FreeDrive, EfiIndex, DiskPart.DiskPart_Functions.RemoveLetter, Nothing)
        End If

        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.Enterprise, True)

        ' Any code other than BcdDataReturnCods.SUCCESS, including
        ' BCD_File_Was_Updated_However_AN_Error_Was_Returned, is logged and shown as a failure
        ' together with its number.
        Select Case success_or_fail

            Case Enums.BcdDataReturnCods.SUCCESS

                CBTargetDevice_SelectedIndexChanged(sender, e)
                MsgBox("The Boot record was succesfully updated")

            Case Else

                WriteToLog(String.Format("{0} The Boot record was Failed to updated....error code ({1}", Now, success_or_fail))
                MsgBox(String.Format("The Boot record was Failed to updated....error code ({0})", success_or_fail))

        End Select

    End Sub

    ''' <summary>
    ''' Switches to file mode. Both sides are cleared, and the combo boxes are enabled so their
    ''' Click handlers open text files; the update button is disabled.
    ''' </summary>
    Private Sub FilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilesToolStripMenuItem.Click
        FilesToolStripMenuItem.Checked = True
        DrivesToolStripMenuItem.Checked = False

        CBSourceDevice.Items.Clear()
        CBTargetDevice.Items.Clear()
        TB_Source_BcdData.Text = ""
        TB_Target_BcdData.Text = ""

        CBSourceDevice.Enabled = True
        CBTargetDevice.Enabled = True
        BtnUpdateTargetBcd.Enabled = False
        CBSourceDevice.Text = ""
        CBTargetDevice.Text = ""

    End Sub

    ''' <summary>
    ''' Switches back to drive mode without enumerating the disks again. The source is the first
    ''' system disk, and every non-system disk is listed as a target. The button is enabled before
    ''' the check for a loaded list, and the method returns before touching the boxes if there is
    ''' none.
    ''' </summary>
    Private Sub DrivesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrivesToolStripMenuItem.Click
        FilesToolStripMenuItem.Checked = False
        DrivesToolStripMenuItem.Checked = True

        CBSourceDevice.Enabled = False
        CBTargetDevice.Enabled = False
        BtnUpdateTargetBcd.Enabled = True

        If drivesList Is Nothing Then Return

        CBSourceDevice.Items.Clear()
        CBTargetDevice.Items.Clear()

        For Each drv As DiskDrive In drivesList
            If drv.IsSystemDisk = True Then
                CBSourceDevice.Tag = drv
                CBSourceDevice.Items.Add(drv.Text)
                CBSourceDevice.SelectedIndex = 0

                Exit For
            End If
        Next

        For Each drv As DiskDrive In drivesList
            If drv.IsSystemDisk = False Then
                ' Tag is set only for the first target added, which matches SelectedIndex 0; the
                ' box is disabled, so the user cannot select another entry.
                If CBTargetDevice.Items.Count = 0 Then CBTargetDevice.Tag = drv
                CBTargetDevice.Items.Add(drv.Text)
                CBTargetDevice.SelectedIndex = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the first letter from D: to Z: that is missing from Directory.GetLogicalDrives, in
    ''' the form "F:\", or "" when all are in use. A: to C: are never offered. For example, with
    ''' C:\, D:\ and E:\ present it returns "F:\".
    ''' </summary>
    Public Function GetNextAvailableDriveLetter() As String
        Dim availableLetter As String = ""
        Dim candidateLetters() As Object
        Dim boolFound As Boolean = False
        Dim sNext As String

        Dim proposedDriveLetters() As String = {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
        candidateLetters = proposedDriveLetters

        ' Array.IndexOf compares with Equals, so the strings match by value against entries such
        ' as "C:\".
        Dim currentDrives() As Object = System.IO.Directory.GetLogicalDrives

        For Each sNext In candidateLetters
            If Array.IndexOf(currentDrives, sNext) < 0 Then
                availableLetter = sNext
                Exit For
            End If
        Next

        Return availableLetter

    End Function

End Class
