' A Windows form that reads the attached disk drives and shows the backup signature stored on each
' one, along with drive details and a signature recovery panel. ViewSignature fills the shared
' drivesList and the Signatures list. The combo box selection handlers then look drives up again
' in drivesList by drive letter, product ID or volume, and write formatted text into the text
' boxes. Handlers pass selections to each other through control Tag properties:
' CBUtilityDriveList.Tag feeds UBModify_Click and EzTouchDriveList.Tag feeds CheckEzTouchStatus.
' The recovery panel lists volumes that hold the incremental backup folder, and
' RecoverSignature_Click writes a rebuilt signature to the drive and then re-triggers the volume
' view so it shows that signature.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.Signature

Public Class Signature
    ''' <summary>
    ''' Every handler searches this array, so it must be filled by ViewSignature before any
    ''' selection handler can find a drive; it is replaced on each refresh.
    ''' </summary>
    Public drivesList() As DiskDrive
    ''' <summary>
    ''' Kept parallel to CBSignaturesList.Items: entry i is the signature of the drive shown at item
    ''' i, which CBSignaturesList_SelectedIndexChanged relies on when it indexes this list.
    ''' </summary>
    Dim Signatures As New List(Of EzBackupSignature)

    Private Sub Signature_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ViewSignature()
    End Sub
    Public Sub ViewSignature()
        Dim sig As EzBackupSignature
        Dim rawData(512) As Byte
        ' Re-reads the drives on every call, so the menu refresh also updates the array that the
        ' recovery and utility views search.
        drivesList = DiskDrive.GetDiskDrives(ProductsType.All, False)

        'erase sinatures list
        Signatures.Clear()
        ' DataSource is cleared before Items.Clear because WinForms does not allow the Items
        ' collection to be changed while a data source is bound.
        CBSignaturesList.DataSource = Nothing
        CBSignaturesList.Items.Clear()
        EzTouchDriveList.DataSource = Nothing
        EzTouchDriveList.Items.Clear()

        For Each drive As DiskDrive In drivesList
            EzTouchDriveList.Items.Add(drive.DriveLetter)
            ' Every drive goes into the touch drive list, but only drives with a valid signature
            ' go into the signature list, and Signatures is added to in the same step so the two
            ' stay index-aligned.
            If drive.Sig.IsValidSignature(DataTypes.EzBackupProductType.Any) Then
                sig = drive.Sig
                Signatures.Add(sig)
                ' Virtual drives are listed by volume name and physical ones by drive letter; the
                ' signature lookup uses the index, so the label does not matter.
                If drive.Virtual Then
                    CBSignaturesList.Items.Add(drive.Volume)
                Else
                    CBSignaturesList.Items.Add(drive.DriveLetter)
                End If
            End If
        Next
        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which fills the detail text
        ' boxes for the first entry; with no entries the boxes keep their previous text.
        If Signatures.Count > 0 Then
            CBSignaturesList.SelectedIndex = 0
        End If
        If EzTouchDriveList.Items.Count > 0 Then
            EzTouchDriveList.SelectedIndex = 0
        End If

        PanelSignatureDetails.BringToFront()
    End Sub

    ''' <summary>
    ''' Finds the first drive whose letter matches the combo text, lists its details, and stores it
    ''' in the Tag so UBModify_Click can act on the same drive.
    ''' </summary>
    Private Sub CBUtilityDriveList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUtilityDriveList.SelectedIndexChanged
        For Each drive As DiskDrive In drivesList
            If drive.DriveLetter = CBUtilityDriveList.Text Then
                TBUtilityDriveInfo.Text = "Drive Letter -> " & drive.DriveLetter & vbNewLine
                TBUtilityDriveInfo.Text &= "Drive Name -> " & vbTab & drive.ModelNumber & vbNewLine
                TBUtilityDriveInfo.Text &= "Port Id -> " & vbTab & drive.PortId & vbNewLine
                TBUtilityDriveInfo.Text &= "sig.IsValid" & vbTab & drive.Sig.IsValidSignature(DataTypes.EzBackupProductType.Any).ToString & vbNewLine
                TBUtilityDriveInfo.Text &= "Sig.Source_ProductID" & vbTab & drive.Sig.SourceDrive_ProductID & vbNewLine
                TBUtilityDriveInfo.Text &= "Disk ID" & vbTab & drive.DiskID & vbNewLine
                TBUtilityDriveInfo.Text &= "Sig.Init_Date" & vbTab & drive.Sig.Initialization_Date & vbNewLine
                CBUtilityDriveList.Tag = drive
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches drives by their first volume only and stops at the first match. A pressed flag is
    ''' consumed here, so the checkmark shows for one call and the next call clears it unless the
    ''' drive is pressed again. Any exception, including a Tag still set to Nothing, is swallowed
    ''' and the image is left as it was.
    ''' </summary>
    Private Sub CheckEzTouchStatus()
        Try
            Dim drive As DiskDrive = EzTouchDriveList.Tag

            For Each item As DiskDrive In drivesList
                If item.Volumes(0) = drive.Volumes(0) Then
                    If item.EzTouchId = EzTouchIndetification.Identified Then
                        If item.EzTouchPressed Then
                            item.EzTouchPressed = False
                            EzTouch.BackgroundImage = My.Resources.GreenCheckmark
                        Else
                            EzTouch.BackgroundImage = Nothing
                        End If
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stores the drive whose letter matches the selection in the Tag, where CheckEzTouchStatus
    ''' reads it.
    ''' </summary>
    Private Sub EzTouchDriveList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EzTouchDriveList.SelectedIndexChanged
        For Each drive As DiskDrive In drivesList
            If drive.DriveLetter = EzTouchDriveList.Text Then
                EzTouchDriveList.Tag = drive
                Exit For
            End If
        Next
    End Sub

    Private Sub CBSignaturesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSignaturesList.SelectedIndexChanged
        Dim sig As EzBackupSignature
        Dim info As String
        Dim drive As DiskDrive
        Dim partition As Integer

        ' SelectedIndex is -1 while the list is being cleared or reset, and indexing Signatures
        ' with it would fail.
        If CBSignaturesList.SelectedIndex = -1 Then
            Exit Sub
        End If
        sig = Signatures(CBSignaturesList.SelectedIndex)
        info = ""
        TBSourceDriveInfo.Text = ""
        TBSourceDriveInfo.Text = ""

        info &= "User ID" & vbTab & vbTab & sig.User_Computer_ID & vbNewLine
        info &= "Valid Signature" & vbTab & sig.IsValidSignature(DataTypes.EzBackupProductType.Any).ToString & vbNewLine
        info &= "Version" & vbTab & vbTab & sig.FormatVersion.ToString & vbNewLine
        info &= "Initialization Date" & vbTab & sig.Initialization_Date & vbNewLine
        info &= "Valid Image" & vbTab & sig.ContainsValidImage.ToString & vbTab & "Image Time: " & sig.LastImage_BackupDate & vbNewLine
        info &= "Image Type" & vbTab & GetImageType(sig.ImageBackupType) & vbNewLine
        info &= "Valid License" & vbTab & sig.HasValidLicense.ToString & vbNewLine
        info &= "Incremental Volume" & vbTab & sig.IncrementalBackupVolume_SerialNumber & vbNewLine
        info &= "Backup Mode" & vbTab & sig.BackupMode.ToString & vbNewLine
        info &= "Source Drive Disk ID" & vbTab & sig.SourceDrive_DiskID & vbNewLine
        info &= "Backup Drive Disk ID" & vbTab & sig.BackupDrive_DiskID & vbNewLine

        TBGeneral.Text = info
        TBGeneral.DeselectAll()

        'show target drive
        info = ""

        info &= "Model Number" & vbTab & sig.SourceDrive_ProductID & vbNewLine
        info &= "Serial Number" & vbTab & sig.SourceDrive_SerialNumber & vbNewLine
        ' Capacity is stored in MB, and VB's / gives a floating result, so 512000 MB shows as
        ' 500(GB) and 1000 MB as 0.9765625(GB).
        info &= "Capacity" & vbTab & vbTab & sig.SourceDrive_Capacity_MB / 1024 & "(GB)" & vbNewLine
        info &= "Interfface" & vbTab & sig.SourceDrive_InterfaceType & vbNewLine
        info &= "Disk ID" & vbTab & sig.SourceDrive_DiskID & vbNewLine
        'find the drive info
        drive = New DiskDrive()
        For Each item As DiskDrive In drivesList
            ' Matching is by product ID, so with two drives of the same model the first one listed
            ' is used.
            If item.ProductID = sig.SourceDrive_ProductID Then
                drive = item
                Exit For
            End If
        Next
        Try

            info &= vbNewLine
            ' The loop runs from 1 to Length and reads index partition - 1; an empty Volumes array
            ' gives 1 To 0, which runs zero times. VolumeSerialNumbers is read at the same index,
            ' so it must be at least as long as Volumes.
            For partition = 1 To drive.Volumes.Length
                info &= drive.Volumes(partition - 1) & "  Serila Number -> " & drive.VolumeSerialNumbers(partition - 1) & vbNewLine
                If drive.Volumes(partition - 1) <> "" Then
                End If
            Next
        Catch ex As Exception
            MsgBox("(1)" & ex.Message)
        End Try
        TBSourceDriveInfo.Text = info
        TBSourceDriveInfo.DeselectAll()
        'find second drive signature
        info = ""
        info &= "Model Number" & vbTab & sig.BackupDrive_ProductID & vbNewLine
        info &= "Serial Number" & vbTab & sig.BackupDrive_SerialNumber & vbNewLine
        info &= "Capacity" & vbTab & vbTab & sig.BackupDrive_Capacity_MB / 1024 & "(GB)" & vbNewLine
        info &= "Interfface" & vbTab & sig.BackupDrive_InterfaceType & vbNewLine
        info &= "Disk ID" & vbTab & sig.BackupDrive_DiskID & vbNewLine
        info &= vbNewLine
        ' The same fallback and lookup as for the source drive, here keyed on the backup drive's
        ' product ID, with failures reported with the prefix (2).
        drive = New DiskDrive()
        For Each item As DiskDrive In drivesList
            If item.ProductID = sig.BackupDrive_ProductID Then
                drive = item
                Exit For
            End If
        Next
        Try

            For partition = 1 To drive.Volumes.Length

                info &= drive.Volumes(partition - 1) & "  Serila Number -> " & drive.VolumeSerialNumbers(partition - 1) & vbNewLine

            Next
        Catch ex As Exception
            MsgBox("(2)" & ex.Message)
        End Try
        TBBackupDriveInfo.Text = info
        TBBackupDriveInfo.DeselectAll()
    End Sub
    ''' <summary>
    ''' Only the values "Virtual" and "Physical" fill the list; any other value leaves it empty.
    ''' SelectedIndex is set to 0 after each add, but only the first assignment changes the index,
    ''' so the first matching drive is the one whose details are shown.
    ''' </summary>
    Private Sub osUtilityDriveType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osUtilityDriveType.ValueChanged
        Dim virtual As Boolean = False
        CBUtilityDriveList.DataSource = Nothing
        CBUtilityDriveList.Items.Clear()
        Select Case osUtilityDriveType.Value
            Case "Virtual"
                virtual = True
                For Each drive As DiskDrive In drivesList
                    If drive.Virtual Then
                        CBUtilityDriveList.Items.Add(drive.DriveLetter)
                        CBUtilityDriveList.SelectedIndex = 0
                    End If
                Next
            Case "Physical"
                For Each drive As DiskDrive In drivesList
                    If Not drive.Virtual Then
                        CBUtilityDriveList.Items.Add(drive.DriveLetter)
                        CBUtilityDriveList.SelectedIndex = 0
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Maps the dedication mode stored in a signature to display text; any value other than
    ''' Dedicated or Shared shows as "not defined".
    ''' </summary>
    Function GetImageType(ByVal Type As DedicationModes) As String
        Select Case Type
            Case DedicationModes.Dedicated
                Return "Dedicated"
            Case DedicationModes.Shared
                Return "Shared"
            Case Else
                Return "not defined"
        End Select
    End Function


    Private Sub SignaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignaturesToolStripMenuItem.Click
        ViewSignature()
        PanelSignatureDetails.BringToFront()
    End Sub

    ''' <summary>
    ''' Lists each volume whose root holds the incremental backup folder. The folder name is
    ''' appended straight to the volume string, so the volume must already end in a path separator.
    ''' The inner Exit For means at most one volume per drive is added.
    ''' </summary>
    Private Sub RecoveyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoveyToolStripMenuItem.Click
        CBVolumesList.Items.Clear()
        For Each drive As DiskDrive In drivesList
            For Each vol As String In drive.Volumes
                If IO.Directory.Exists(vol & "EzBackup_Incremental_Backup_Files") Then
                    CBVolumesList.Items.Add(vol)
                    CBVolumesList.SelectedIndex = 0
                    Exit For
                End If
            Next
        Next
        PanelSignatureRecovery.BringToFront()
    End Sub

    Private Sub CBVolumesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBVolumesList.SelectedIndexChanged
        ' Starts from a new signature, so if no drive owns the selected volume, the validity check
        ' below runs on that empty object.
        Dim sig As New EzBackupSignature
        Dim info As String

        If CBVolumesList.SelectedIndex = -1 Then
            Exit Sub
        End If
        For Each item As DiskDrive In drivesList
            If Array.IndexOf(item.Volumes, CBVolumesList.Text) <> -1 Then
                sig = item.Sig
                Exit For
            End If
        Next

        info = ""
        TBRecoverySource.Text = ""
        TBRecoveryGeneral.Text = ""
        TBRecoveryTarget.Text = ""
        ' An invalid signature leaves the three text boxes empty and shows the recover button; a
        ' valid one hides the button and shows its contents.
        If Not sig.IsValidSignature(DataTypes.EzBackupProductType.Any) Then
            RecoverSignature.Visible = True
            Exit Sub
        End If
        RecoverSignature.Visible = False
        info &= "User ID" & vbTab & vbTab & sig.User_Computer_ID & vbNewLine
        info &= "Valid Signature" & vbTab & sig.IsValidSignature(DataTypes.EzBackupProductType.Any).ToString & vbNewLine
        info &= "Version" & vbTab & vbTab & sig.FormatVersion.ToString & vbNewLine
        info &= "Initialization Date" & vbTab & sig.Initialization_Date & vbNewLine
        info &= "Valid Image" & vbTab & sig.ContainsValidImage.ToString & vbTab & "Image Time: " & sig.LastImage_BackupDate & vbNewLine
        info &= "Image Type" & vbTab & GetImageType(sig.ImageBackupType) & vbNewLine
        info &= "Valid License" & vbTab & sig.HasValidLicense.ToString & vbNewLine
        info &= "Incremental Volume" & vbTab & sig.IncrementalBackupVolume_SerialNumber & vbNewLine

        TBRecoveryGeneral.Text = info
        TBRecoveryGeneral.DeselectAll()

        'show target drive
        info = ""

        info &= "Model Number" & vbTab & sig.SourceDrive_ProductID & vbNewLine
        info &= "Serial Number" & vbTab & sig.SourceDrive_SerialNumber & vbNewLine
        info &= "Capacity" & vbTab & vbTab & sig.SourceDrive_Capacity_MB / 1024 & "(GB)" & vbNewLine
        info &= "Interfface" & vbTab & sig.SourceDrive_InterfaceType & vbNewLine
        info &= "Disk ID" & vbTab & sig.SourceDrive_DiskID & vbNewLine

        TBRecoverySource.Text = info
        TBRecoverySource.DeselectAll()
        'find second drive signature
        info = ""
        info &= "Model Number" & vbTab & sig.BackupDrive_ProductID & vbNewLine
        info &= "Serial Number" & vbTab & sig.BackupDrive_SerialNumber & vbNewLine
        info &= "Capacity" & vbTab & vbTab & sig.BackupDrive_Capacity_MB / 1024 & "(GB)" & vbNewLine
        info &= "Interfface" & vbTab & sig.BackupDrive_InterfaceType & vbNewLine
        info &= "Disk ID" & vbTab & sig.BackupDrive_DiskID & vbNewLine

        TBRecoveryTarget.Text = info
        TBRecoveryTarget.DeselectAll()

    End Sub

    ''' <summary>
    ''' Rebuilds a signature on the drive that owns the selected volume, using that drive's product
    ''' ID, disk ID, capacity and vendor ID. It marks the signature as holding a valid image, with
    ''' the last image time one hour after the initialization time. The incremental volume serial
    ''' number is taken from the selected volume.
    ''' </summary>
    Private Sub RecoverSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoverSignature.Click
        Dim index As Integer
        Dim sig As New EzBackupSignature
        Dim VolumeName As String

        For Each drive As DiskDrive In drivesList
            If Array.IndexOf(drive.Volumes, CBVolumesList.Text) <> -1 Then 'we found the backup drive
                VolumeName = CBVolumesList.Text
                sig.Initialize(DataTypes.EzBackupProductType.Undefined)
                sig.BackupDrive_ProductID = drive.ProductID
                sig.BackupDrive_DiskID = drive.DiskID
                sig.BackupDrive_Capacity_MB = drive.Capacity_MB
                sig.BackupDrive_VendorID = drive.VendorID
                sig.User_Computer_ID = "Recovered Signature"
                sig.ContainsValidImage = True
                sig.Initialization_Date = Now()
                sig.LastImage_BackupDate = Now().AddHours(1)
                sig.IncrementalBackupVolume_SerialNumber = FSys.GetDrive(VolumeName).SerialNumber

                sig.WriteToDrive(drive.DriveLetter)
                ' The drive list is cached (004), so the drive carries the new signature for the
                ' views below.
                drive.Sig = sig
                Exit For
            End If
        Next
        ' Moving the selection to -1 and then back raises SelectedIndexChanged again even though
        ' the index is unchanged, so the view is redrawn from the signature just stored on the
        ' drive. DoEvents lets the pending messages from the first change be handled before the
        ' second.
        index = CBVolumesList.SelectedIndex
        CBVolumesList.SelectedIndex = -1
        Application.DoEvents()
        CBVolumesList.SelectedIndex = index

    End Sub

    Private Sub EzTuchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EzTuchToolStripMenuItem.Click

    End Sub

    Private Sub UBModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBModify.Click
        ' The Tag stays Nothing until a drive has been chosen in CBUtilityDriveList; until then
        ' nothing is done.
        Dim drive As DiskDrive = CBUtilityDriveList.Tag
        If drive Is Nothing Then
            Exit Sub
        End If
        ' The value passed to ChageDiskSignature is drive.Index, while the reload call uses
        ' drive.DiskIndex, a different property. The integer that ReloadDiskDrive returns is only
        ' shown to the user, not checked.
        MsgBox("Index ->" & drive.Index)
        ChageDiskSignature(drive.Index)
        Dim x As Integer = SOLROTIA.DevCon.DevCon.ReloadDiskDrive(drive.DiskIndex, "")

        MsgBox("DevCon -> " & x)
    End Sub
End Class
