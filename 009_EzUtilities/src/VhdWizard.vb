' A Windows Forms wizard that lists image backups and their snapshots in an Infragistics grid, and
' mounts, shows and unmounts VHD files. Mounting takes one of two routes, chosen from
' windowsVersion and the UAC state. One route is a native library that mounts a file on a chosen
' drive letter through a BackgroundWorker. The other is the virtual disk API, which opens the
' file, attaches it and polls for a letter. Mounts are recorded in the shared
' GlobalFunctions.mountedImages list, which the context menus, the Unmount menu and the close
' handler read to decide what to offer, unmount or detach.
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinTree
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.GlobalModeul
Imports EzMsgBox.frmEzbMsgBox

Partial Public Class VhdWizard
  ''' <summary>
  ''' Filled from the OS in Load and in ViewCurrentImage. A major version other than 6, or UAC being
  ''' off, sends mounts and unmounts through the native library. Major 6 with UAC on uses the
  ''' virtual disk API for unmounting, and for mounting only when the minor version is 1.
  ''' </summary>
  Public windowsVersion As New System.Version
  Private Class NavBarItems
    Public Const History As String = "History"
    Public Const Schedule As String = "Schedule"
    Public Const Restore As String = "Restore"
    Public Const Backup As String = "Backup"
    Public Const MountedImages As String = "Mounted Images"
  End Class

  ''' <summary>
  ''' Band keys of the history grid; RowPopup and InitializeLayout compare row.Band.Key against
  ''' these, so they must match the keys the grid's data gives its bands.
  ''' </summary>
  Public Class HistoryGridBands
    Public Const BackupDrive As String = "Backup Drive"
    Public Const ComputerName As String = "User Name"
    Public Const Volumes As String = "Volumes"
    Public Const ImageBackups As String = "Image Backups"
    Public Const Snapshots As String = "Snapshots"
  End Class

	Private Class HistoryGridColumns
		Public Const Capacity As String = "Capacity"
		Public Const FreeSpace As String = "Free Space"
    Public Const ImageDate As String = "Image Date"
    Public Const NumSnapshots As String = "# Snapshots"
    Public Const Status As String = "Status"
    Public Const VolumeName As String = "Original Volume Name"
  End Class

  ''' <summary>
  ''' mountImageFile runs native mounts for MountImage, and its completion handler records the
  ''' result in the mounted list; mountVhdFile does the same for the mount menu item, with path and
  ''' letter packed into one string.
  ''' </summary>
  Private WithEvents mountImageFile As New BackgroundWorker
  Private WithEvents unmountImageFile As New BackgroundWorker
  Private WithEvents mountVhdFile As New BackgroundWorker
  ''' <summary>
  ''' Only its extension is used: GetSnapshotIndexFileFromImageFilePath takes ".txt" from it.
  ''' </summary>
  Private Const SNAPSHOT_INDEX_SEARCH_PATTERN As String = "*.txt"

  ''' <summary>
  ''' Native call that fills driveletter for a physical disk path; VirtualVhdFunctions treats a
  ''' return of 0 as the letter having been found.
  ''' </summary>
  Public Declare Function GetVirtualDiskDriveLetter Lib "EzImage.dll" (ByVal DevicePath As String, ByRef driveletter As Char) As Integer


  Public Structure RestorePointsInfo
    Public Property ImageFile As String
    Public Property Size As Long
    Public Property Compress As Boolean
  End Structure
  Public ImageFilesList As New List(Of RestorePointsInfo)


  Public Structure RestorePoint
    Public Property Volume As String
    Public Property ImageDate As String
    Public Property ImageTime As String
    Public Property ImageFile As String
    Public Property SnapFile As String
    Public Property TextFile As String
    Public Property SnapIndex As Integer
    Public Property Year As Integer
    Public Property Month As Integer
    Public Property Day As Integer
  End Structure
  ''' <summary>
  ''' Entry built by GetListOfVolumes: Text holds the .txt index path and DriveLetter the original
  ''' one-letter drive, or an empty string.
  ''' </summary>
  Public Structure VolumesList
    Private _txt As String
    Public Property Text As String
      Get
        Return _txt
      End Get
      Set(ByVal value As String)
        _txt = value
      End Set
    End Property
    Public Property DriveLetter As String
    Public Property Index As Integer
  End Structure
  Public Structure ListOfYears
    Public Property Year As Integer
  End Structure

  ' Mounts a VHD file.
  Public Declare Function MountVhd Lib "EzImage.dll" (ByVal VhdFilePath As String, ByVal driveLetter As Char) As Integer
  ''' <summary>
  ''' Returns 0 when the drive letter belongs to a volume mounted by the native library, and writes
  ''' the image path into Path, which callers size to 260 characters first.
  ''' </summary>
  Public Declare Function IsThatVolumeMountedByEzMount Lib "EzImage.dll" (ByVal DriveLetter As Char, ByVal Path As System.Text.StringBuilder) As Integer
  Public RestorePointsList As New List(Of RestorePoint)
  ''' <summary>
  ''' Tree whose root nodes are keyed by directory path; UnloadFileSystemTree removes one by that
  ''' key.
  ''' </summary>
  Friend WithEvents utvFileSystem As UltraTree

  ''' <summary>
  ''' Handler for the "Mount Image" item, whose Tag carries the image path. It shows an advisory
  ''' form, pumps messages so it paints, mounts by the route windowsVersion picks and adds the
  ''' resulting mount point to the Unmount menu. With major 6, UAC on and a minor other than 1,
  ''' neither branch runs, MountPoint stays empty and ListUnMountEntry only checks the "All" entry.
  ''' </summary>
  Public Sub mnuViewImage_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim advisoryForm As Advisory
    Dim mnu As ToolStripItem = DirectCast(sender, ToolStripItem)
    Dim Request As SOLROTIA.DataType.VhdFiles.MountRequest
    Request.FileName = CStr(mnu.Tag)
    Request.Type = "Image"
    Request.MountPoint = ""
    Request.Display = "Yes"
    ' Checked after filling the request; an empty Tag ends the handler before any advisory form
    ' appears.
    If Request.FileName = "" Then Exit Sub
    advisoryForm = New Advisory
    advisoryForm.LBAdvisory.Text = String.Format("Mounting in Progress....Please wait")
    advisoryForm.Show()
    Application.DoEvents()
    ' On the native route, MountAndDisplayImage returns at once with MountPoint still empty when
    ' the file is already in the mounted list, so no second menu entry is added for it.
    If windowsVersion.Major <> 6 OrElse Not GlobalFunctions.IsUACEnabed() Then
      MountAndDisplayImage(sender, Request)
    ElseIf windowsVersion.Major = 6 AndAlso windowsVersion.Minor = 1 Then
      VirtualVhdFunctions("Mount", Request)
    End If
    ListUnMountEntry(Request.MountPoint)
    advisoryForm.Close()
  End Sub

  ''' <summary>
  ''' Mounts a given VHD and returns its mount point, or an empty string when the path is empty or
  ''' nothing was mounted. It refreshes windowsVersion itself, so it does not depend on Load having
  ''' run. The native route goes through MountCurrentVHDFile with Display "No", so Explorer stays
  ''' closed, while the virtual disk route opens Explorer once a letter is found.
  ''' </summary>
  Public Function ViewCurrentImage(ByVal VhdFile As String) As String
    Dim advisoryForm As Advisory
    Dim Request As SOLROTIA.DataType.VhdFiles.MountRequest
    windowsVersion = System.Environment.OSVersion.Version
    Request.FileName = VhdFile
    Request.Type = "Image"
    Request.MountPoint = ""
    Request.Display = "Yes"
    If Request.FileName = "" Then Return ""
    advisoryForm = New Advisory
    advisoryForm.LBAdvisory.Text = String.Format("Mounting in Progress....Please wait")
    advisoryForm.Text = "EzDuplicator Advisory"
    advisoryForm.Show()
    Application.DoEvents()
    If windowsVersion.Major <> 6 OrElse Not GlobalFunctions.IsUACEnabed() Then
      Request.MountPoint = MountCurrentVHDFile(VhdFile)
    ElseIf windowsVersion.Major = 6 AndAlso windowsVersion.Minor = 1 Then
      VirtualVhdFunctions("Mount", Request)
    End If
    advisoryForm.Close()
    Return Request.MountPoint
  End Function

  ''' <summary>
  ''' Only the "Mount" command is handled; any other command does nothing. It opens the VHD with
  ''' full access and read/write depth 1, attaches it, reads the physical disk path into a
  ''' 261-character buffer and polls the native library for the assigned letter. On success
  ''' Request.MountPoint becomes a string such as "F:\" and Explorer opens there.
  ''' </summary>
  Public Sub VirtualVhdFunctions(ByVal Command As String, ByRef Request As SOLROTIA.DataType.VhdFiles.MountRequest)
    Dim driveLetter As Char
    Dim vhdHandle As IntPtr
    Dim openParameters As VirtualDisk.OPEN_VIRTUAL_DISK_PARAMETERS
    Dim virtualDiskApi As New VirtualDisk
    Dim storageType As VirtualDisk.VIRTUAL_STORAGE_TYPE
    Dim status As Integer
    Dim attachParameters As VirtualDisk.ATTACH_VIRTUAL_DISK_PARAMETERS
    Dim attachOverlapped As VirtualDisk.OVERLAPPED
    Dim pathBuffer As System.Text.StringBuilder
    Dim pathSize As Long
    Dim physicalPath As String
    Dim retries As Integer
    Select Case Command
      Case "Mount"
        storageType.DeviceId = 2
        storageType.VendorId = virtualDiskApi.VIRTUAL_STORAGE_TYPE_VENDOR_MICROSOFT
        openParameters.Version = VirtualDisk.OPEN_VIRTUAL_DISK_VERSION.OPEN_VIRTUAL_DISK_VERSION_1
        openParameters.Vesrion1.RWDepth = 1
        status = VirtualDisk.OpenVirtualDisk(storageType, Request.FileName, VirtualDisk.VIRTUAL_DISK_ACCESS_MASK.VIRTUAL_DISK_ACCESS_ALL, VirtualDisk.OPEN_VIRTUAL_DISK_FLAG.OPEN_VIRTUAL_DISK_FLAG_NONE, openParameters, vhdHandle)
        If status <> 0 Then
          WriteToLog("Open Vhd Drive Status: " & status)
        End If
        If status = 0 Then
          attachParameters = New VirtualDisk.ATTACH_VIRTUAL_DISK_PARAMETERS
          attachParameters.Version = VirtualDisk.ATTACH_VIRTUAL_DISK_VERSION.ATTACH_VIRTUAL_DISK_VERSION_1
          attachOverlapped = New VirtualDisk.OVERLAPPED
          ' With the permanent lifetime flag, the disk stays attached after the handle is closed.
          ' Only DetachVirtualDisk (mnuUnmountImage_Click, or closing the form) removes it.
          status = VirtualDisk.AttachVirtualDisk(vhdHandle, IntPtr.Zero, VirtualDisk.ATTACH_VIRTUAL_DISK_FLAG.ATTACH_VIRTUAL_DISK_FLAG_PERMANENT_LIFETIME, 0, attachParameters, IntPtr.Zero)
          If status = 0 Then
            pathSize = 261
            pathBuffer = New System.Text.StringBuilder(261)
            status = VirtualDisk.GetVirtualDiskPhysicalPath(vhdHandle, pathSize, pathBuffer)
            physicalPath = pathBuffer.ToString()
            If status = 0 Then
              Dim letterFound As Boolean = False
              ' 100 tries with a 100 ms sleep each allow up to about ten seconds for a letter to
              ' be assigned after attaching, and the UI thread is blocked meanwhile.
              retries = 100
              Do While retries <> 0
                Threading.Thread.Sleep(100)
                If GetVirtualDiskDriveLetter(physicalPath, driveLetter) = 0 Then
                  Request.MountPoint = driveLetter & ":\"
                  DisplayImage(Request.MountPoint, True)
                  letterFound = True
                  Exit Do
                End If
                retries = retries - 1
              Loop
              If Not letterFound Then
                WriteToLog("Unable to get Drive Letter Path->" & physicalPath)
              End If
            End If
          End If
          ' Runs whenever the open succeeded, even if attaching or the letter lookup failed, so
          ' the handle is kept in the mounted list, where unmounting and form closing detach and
          ' close it.
          Request.VhdHandle = vhdHandle
          AddMountedImageToTheList(Request)
        Else
          WriteToLog("Attache Vhd Status -> " & status)
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Copies the request fields into an ImageFile record and appends it to the shared mounted list.
  ''' It does not look for an existing entry, so callers decide whether the file is already mounted.
  ''' </summary>
  Public Sub AddMountedImageToTheList(ByVal Request As SOLROTIA.DataType.VhdFiles.MountRequest)
    Dim mountedImage As SOLROTIA.DataType.VhdFiles.ImageFile
    mountedImage.FullPath = Request.FileName
    mountedImage.Display = Request.Display
    mountedImage.FileRestore = Request.FileRestore
    mountedImage.VhdHandle = Request.VhdHandle
    mountedImage.MountPoint = Request.MountPoint
    GlobalFunctions.mountedImages.Add(mountedImage)
  End Sub

  ''' <summary>
  ''' Unmounts the image whose path is in the item's Tag, using the same route test as mounting: the
  ''' native library by mount point, or detach plus CloseHandle on the stored virtual disk handle.
  ''' The matching Unmount menu entry is removed whatever the result, but the mounted-list entry is
  ''' removed only when the call returned 0.
  ''' </summary>
  Public Sub mnuUnmountImage_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim advisoryForm As Advisory
    Dim NewForm As VhdWizard
    Dim mnu As ToolStripItem = DirectCast(sender, ToolStripItem)
    NewForm = New VhdWizard
    advisoryForm = New Advisory
    advisoryForm.LBAdvisory.Text = String.Format("Un-Mounting in progress....Please wait")
    advisoryForm.Show()
    Application.DoEvents()
    ' After a successful removal the loop exits at once, because changing a List during For Each
    ' makes the next step of the enumeration throw.
    For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In GlobalFunctions.mountedImages
      If item.FullPath = mnu.Tag Then
        Dim i As Integer
        If windowsVersion.Major <> 6 OrElse Not GlobalFunctions.IsUACEnabed() Then
          i = UnMountVhd(item.MountPoint)
        Else
          i = VirtualDisk.DetachVirtualDisk(item.VhdHandle, VirtualDisk.DETACH_VIRTUAL_DISK_FLAG.DETACH_VIRTUAL_DISK_FLAG_NONE, 0)
          VirtualDisk.CloseHandle(item.VhdHandle)
        End If
        Try
          ' Each removal inside this loop is followed at once by Exit For, so shifted indexes are
          ' never read; any exception from the menu is ignored.
          For z As Integer = 0 To UnMountVhdFiles.DropDownItems.Count - 1
            If UnMountVhdFiles.DropDownItems(z).Text = item.MountPoint Then
              UnMountVhdFiles.DropDownItems.Remove(UnMountVhdFiles.DropDownItems(z))
              Exit For
            End If
          Next
        Catch ex As Exception
        End Try
        If i = 0 Then
          GlobalFunctions.mountedImages.Remove(item)
          Exit For
        End If
      End If
    Next
    advisoryForm.Close()
  End Sub

  ''' <summary>
  ''' Builds a "Snap" request from the item's Tag plus snapshot data from
  ''' FillMountRequestWithSnapShotSpecificData, then mounts through the native route without the
  ''' advisory form or the Unmount menu update.
  ''' </summary>
  Public Sub mnuViewSnapshot_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim mnu As ToolStripItem
    Dim Request As SOLROTIA.DataType.VhdFiles.MountRequest
    mnu = DirectCast(sender, ToolStripItem)
    Request.FileName = CStr(mnu.Tag)
    FillMountRequestWithSnapShotSpecificData(Request)
    Request.Type = "Snap"
    Request.MountPoint = ""
    Request.Display = "Yes"
    If Request.FileName = "" Then Exit Sub
    MountAndDisplayImage(sender, Request)
  End Sub

  ''' <summary>
  ''' If the file is already in the mounted list, it returns without touching Request.MountPoint.
  ''' Otherwise, when no mount point was supplied, it mounts through MountImage and stores the
  ''' letter found, which is empty on failure.
  ''' </summary>
  Public Sub MountAndDisplayImage(ByVal sender As Object, ByRef Request As SOLROTIA.DataType.VhdFiles.MountRequest)
    Dim mountPoint As String = ""
    Dim item As SOLROTIA.DataType.VhdFiles.ImageFile
    For Each item In GlobalFunctions.mountedImages
      If item.FullPath = Request.FileName Then
        mountPoint = item.MountPoint
        Return
      End If
    Next item
    If Request.MountPoint = "" Then
      Request.MountPoint = MountImage(Request)
    End If
  End Sub

  ''' <summary>
  ''' Same lookup as the other overload, but an already mounted file copies its recorded mount point
  ''' into the request, so callers such as MountCurrentVHDFile get the letter back for a file
  ''' mounted earlier. Errors in either step are shown in a message box instead of being thrown.
  ''' </summary>
  Public Sub MountAndDisplayImage(ByRef Request As SOLROTIA.DataType.VhdFiles.MountRequest)
    Dim mountPoint As String = ""
    Try
      For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In GlobalFunctions.mountedImages
        If item.FullPath = Request.FileName Then
          mountPoint = item.MountPoint
          Request.MountPoint = item.MountPoint
          Return
        End If
      Next
    Catch ex As Exception
      MsgBox("MountAndDisplayImage ->(1)" & ex.Message)
    End Try
    Try
      If Request.MountPoint = "" Then
        Request.MountPoint = MountImage(Request)
      End If
    Catch ex As Exception
      MsgBox("MountAndDisplayImage ->(2)" & ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Starts the native mount on the worker and waits, sleeping 250 ms and pumping messages. IsBusy
  ''' stays true until the completion callback posted to the UI thread runs, and DoEvents is what
  ''' runs it, so when the loop ends mountImageFile_Completed has already added the entry. The
  ''' letter is then read back from the mounted list by path, empty when nothing was recorded.
  ''' </summary>
  Public Function MountImage(ByVal Request As SOLROTIA.DataType.VhdFiles.MountRequest) As String
    Dim mountPoint As String = ""
    Try
      mountImageFile.RunWorkerAsync(Request)
      While mountImageFile.IsBusy
        Threading.Thread.Sleep(250)
        Application.DoEvents()
      End While
      For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In GlobalFunctions.mountedImages
        If item.FullPath = Request.FileName Then
          mountPoint = item.MountPoint
          Exit For
        End If
      Next
    Catch ex As Exception
      WriteToLog("Mount Image ->  " & ex.Message)
    End Try
    Return mountPoint
  End Function

  ''' <summary>
  ''' Runs on the worker thread. It takes the first free letter from D: onward and, for type "Image"
  ''' only, mounts the file there through MountVhd; any other type gets status -1. The result's
  ''' MountPoint is the letter in "E:\" form on success and empty otherwise, which tells the
  ''' completion handler not to record it.
  ''' </summary>
  Private Sub mountImageFile_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles mountImageFile.DoWork
    Dim driveLetter As String
    Dim mountedImage As SOLROTIA.DataType.VhdFiles.ImageFile
    Dim Request As SOLROTIA.DataType.VhdFiles.MountRequest
    Dim status As Integer
    Request = CType(e.Argument, SOLROTIA.DataType.VhdFiles.MountRequest)
    driveLetter = GetNextAvailableDriveLetter()
    If driveLetter = "" Then
      MsgBox("No Drive letter are available?", MsgBoxStyle.OkOnly, "Mounting Image")
      mountedImage.FullPath = Request.FileName
      mountedImage.MountPoint = driveLetter
      mountedImage.Display = Request.Display
      mountedImage.FileRestore = Request.FileRestore
      e.Result = mountedImage
      Exit Sub
    End If
    Select Case Request.Type
      Case "Image"
        ' driveLetter is a string such as "E:\"; passing it to the Char parameter keeps only its
        ' first character.
        status = MountVhd(Request.FileName, driveLetter)
      Case Else
        status = -1
    End Select
    If status = 0 Then
      mountedImage.FullPath = Request.FileName
      mountedImage.MountPoint = driveLetter
      mountedImage.Display = Request.Display
      mountedImage.FileRestore = Request.FileRestore
      Request.MountPoint = driveLetter
      If driveLetter = "" Then
        Throw New IOException("Could not get mount point for image file")
      End If
    Else
      MsgBox("Error Mount :" & status)
    End If
    e.Result = mountedImage
  End Sub

  ''' <summary>
  ''' Runs on the UI thread. Errors are logged and shown. A result with an empty mount point is
  ''' dropped; otherwise it joins the mounted list and, when Display is "Yes", Explorer opens on the
  ''' new drive.
  ''' </summary>
  Private Sub mountImageFile_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles mountImageFile.RunWorkerCompleted
    Dim mountedImage As SOLROTIA.DataType.VhdFiles.ImageFile
    If e.Error IsNot Nothing Then
      If TypeOf e.Error Is IOException OrElse TypeOf e.Error Is Win32Exception Then
        WriteToLog("Error mounting image file: " & e.Error.ToString())
        MsgBox("Error mounting image file: " & e.Error.Message)
      Else
        WriteToLog("Error mounting image file: " & e.Error.ToString())
        MsgBox("Error mounting image file: " & e.Error.Message)
      End If
    Else
      mountedImage = CType(e.Result, SOLROTIA.DataType.VhdFiles.ImageFile)
      If mountedImage.MountPoint = "" Then Exit Sub
      GlobalFunctions.mountedImages.Add(mountedImage)
      If Not (mountedImage.MountPoint = "") And mountedImage.Display = "Yes" Then
        DisplayImage(mountedImage.MountPoint, True)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Swaps the image's extension for the one in SNAPSHOT_INDEX_SEARCH_PATTERN, so a path ending in
  ''' "vol1.vhd" becomes one ending in "vol1.txt".
  ''' </summary>
  Public Function GetSnapshotIndexFileFromImageFilePath(ByVal imageFilePath As String) As String
    Return Path.ChangeExtension(imageFilePath, Path.GetExtension(SNAPSHOT_INDEX_SEARCH_PATTERN))
  End Function

  ''' <summary>
  ''' Waits three seconds on the UI thread, then lets Process.Start open the mount point folder in
  ''' the shell; an empty mount point does nothing.
  ''' </summary>
  Private Sub DisplayImage(ByVal mountPoint As String, Optional ByVal InExplorer As Boolean = True)
    If mountPoint <> "" Then
      Cursor.Current = Cursors.WaitCursor
      Threading.Thread.Sleep(3000)
      Application.DoEvents()
      If InExplorer Then
        Process.Start(mountPoint)
      End If
      Cursor.Current = Cursors.Default
    End If
  End Sub

  ''' <summary>
  ''' Returns the first letter from D:\ to Z:\ that GetLogicalDrives does not report, in the same
  ''' "X:\" form so Array.IndexOf can match exactly; A to C are never offered. With C:\, D:\ and E:\
  ''' in use the result is "F:\", and with all 23 taken it is an empty string.
  ''' </summary>
  Public Function GetNextAvailableDriveLetter() As String
    Dim driveLetters() As String
    Dim availableLetter As String = ""
    Dim usedDrives() As String
    Dim letter As String
    driveLetters = New String() {"D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\", "O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"}
    usedDrives = System.IO.Directory.GetLogicalDrives()
    For Each letter In driveLetters
      If Array.IndexOf(usedDrives, letter) < 0 Then
        availableLetter = letter
        Exit For
      End If
    Next
    Return availableLetter
  End Function

  ''' <summary>
  ''' Removes the root node keyed by directoryPath from utvFileSystem if it is present; errors
  ''' during removal are ignored.
  ''' </summary>
  Private Sub UnloadFileSystemTree(ByVal directoryPath As String)
    If utvFileSystem.Nodes.IndexOf(directoryPath) >= 0 Then
      RemoveFileSystemPathFromTree(directoryPath, utvFileSystem)
    End If
  End Sub

  Private Sub RemoveFileSystemPathFromTree(ByVal path As String, ByRef tree As UltraTree)
    Try
      tree.Nodes.Remove(tree.Nodes(path))
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Forwards to GetVolumDriveLetter with the catalog folder and the image's catalog-relative name.
  ''' </summary>
  Function GetCurrentVHDOriginalDriveLetter(ByVal CatalogPath As String, ByVal VhdFile As String) As String
    Return GetVolumDriveLetter(CatalogPath, VhdFile)
  End Function
  ''' <summary>
  ''' Rescales fonts through SystemDPI, then unmounts the volumes the native library reports as its
  ''' own and detaches every recorded virtual disk handle.
  ''' </summary>
  Private Sub VhdWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim SystemDpi As New SOLROTIA.DataType.SystemDPI
    SystemDpi.FontAdjustSize(Me)
    DisMountAllEzBackupVolumes()
  End Sub

	''' <summary>
	''' Shows the scanning panel and paints the form before the scan, keeps the menu disabled until
	''' loading ends, then fills the grid, rebuilds the Unmount menu and expands the grid down to
	''' every image row. If the VHD scan throws, Load returns with the scanning panel still in front
	''' and the menu disabled; if it finds no devices, the user is told and the form closes.
	''' </summary>
	Private Sub VhdWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    windowsVersion = System.Environment.OSVersion.Version
    PanelScanningVHD.BringToFront()
    VhdMenuStrip.Enabled = False
    Me.Show()
    Application.DoEvents()
    Try
      ListAllAvalible_VhdFiles()
    Catch ex As Exception
      Exit Sub
    End Try
    If (RestorePoints.TotalDevices = 0) Then
      ShowEzbMsgBox("No VHD Files have been found", EzbMsgBoxButtons.OK, "EzBackup")
      Me.Close()
      Exit Sub
    End If
    Me.Show()
    Try
      LoadImageSnapshotHistory()
    Catch ex As Exception
      WriteToLog("VhdWizard ->(2) " & ex.Message)
    End Try


    Try
      GetListOfAllMountedVolumes()
    Catch ex As Exception
      WriteToLog("VhdWizard ->(3) " & ex.Message)
    End Try
    PanelVhdGrid.BringToFront()
    VhdMenuStrip.Enabled = True
    Application.DoEvents()

    ' GetRowEnumerator walks every data row of the "Image Backups" band under all parents, and
    ' ExpandAncestors opens each parent so the image rows are visible; oRow is Object, so the call
    ' is late bound.
    Try
      Dim oEnum As IEnumerable = _
      ugrdImageSnapHistory.Rows.GetRowEnumerator(GridRowType.DataRow, _
      ugrdImageSnapHistory.DisplayLayout.Bands("Image Backups"), Nothing)

      For Each oRow As Object In oEnum
        oRow.ExpandAncestors()
      Next
    Catch ex As Exception
      WriteToLog("VhdWizard ->(4) " & ex.Message)
    End Try

  End Sub

  ''' <summary>
  ''' Mounts through the native route without opening Explorer (Display "No") and returns the new
  ''' mount point, or the one already recorded for this file; the result is empty on failure or for
  ''' an empty path.
  ''' </summary>
  Public Function MountCurrentVHDFile(ByVal VhdFile As String) As String
    Dim Request As New SOLROTIA.DataType.VhdFiles.MountRequest
    Request.FileName = VhdFile
    Request.Type = "Image"
    Request.MountPoint = ""
    Request.Display = "No"
    If Request.FileName = "" Then Return ""
    MountAndDisplayImage(Request)

    Return Request.MountPoint
  End Function
  ''' <summary>
  ''' Asks the native library about every logical drive and unmounts those it reports as its own. It
  ''' then detaches and closes every recorded virtual disk handle and finally empties the shared
  ''' list. lpBuffer is given 260 characters of capacity for the path the native call writes.
  ''' </summary>
  Public Sub DisMountAllEzBackupVolumes()
    Dim i As Integer
    Dim lpBuffer As New System.Text.StringBuilder
    Dim driveLetters As String
    Dim driveLetter As Char
    Dim Image As New SOLROTIA.DataType.VhdFiles.ImageFile
    driveLetters = "Z:"
    lpBuffer.Capacity = 260
    lpBuffer.Append(driveLetters)

    For Each drive As String In System.IO.Directory.GetLogicalDrives
      driveLetter = Convert.ToChar(drive.Substring(0, 1))
      If IsThatVolumeMountedByEzMount(driveLetter, lpBuffer) = 0 Then
        i = UnMountVhd(driveLetter)
      End If
    Next
    For Each item As SOLROTIA.DataType.VhdFiles.ImageFile In GlobalFunctions.mountedImages
      If item.VhdHandle <> IntPtr.Zero Then
        VirtualDisk.DetachVirtualDisk(item.VhdHandle, VirtualDisk.DETACH_VIRTUAL_DISK_FLAG.DETACH_VIRTUAL_DISK_FLAG_NONE, 0)
        VirtualDisk.CloseHandle(item.VhdHandle)
      End If
    Next
    GlobalFunctions.mountedImages.Clear()
  End Sub

  ''' <summary>
  ''' The parameter is compared with each entry's FullPath, the image file path. The matching image
  ''' is unmounted by its mount point through the native library and removed from the list only when
  ''' that returns 0; returning right after Remove keeps the For Each from stepping over the changed
  ''' list.
  ''' </summary>
  Public Sub DisMountCurrentVHDFile(ByVal MountPoint As String)
    Dim NewForm As New VhdWizard
    Dim item As SOLROTIA.DataType.VhdFiles.ImageFile
    For Each item In GlobalFunctions.mountedImages
      'Obtain the object stored in the collection

      If item.FullPath = MountPoint Then
        Dim i As Integer
        i = UnMountVhd(item.MountPoint)
        If i = 0 Then
          GlobalFunctions.mountedImages.Remove(item)
          Return
        End If
      End If
    Next item
  End Sub
  ''' <summary>
  ''' Matches by mount point, such as "E:\", whereas IsCurentFileIsMounted matches by image file
  ''' path.
  ''' </summary>
  Function IsthatMountedVHDFile(ByVal Volume As String) As Boolean
    Dim item As SOLROTIA.DataType.VhdFiles.ImageFile

    For Each item In GlobalFunctions.mountedImages
      'Obtain the object stored in the collection
      If item.MountPoint = Volume Then
        Return True
      End If
    Next item

    Return False
  End Function

  ''' <summary>
  ''' Decides on each right-click whether the grid's context menu appears. It hit-tests the mouse
  ''' position in grid client coordinates and asks the element under it for its row and column. Any
  ''' exception from the hit test, or a point with no column or no row, cancels the menu; otherwise
  ''' RowPopup builds the items and sets e.Cancel.
  ''' </summary>
  Private Sub cmuUgrdImageSnapHistory_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmuUgrdImageSnapHistory.Opening
    Dim elementAtPoint As UIElement
    Dim row As UltraGridRow
    Dim column As UltraGridColumn

    ' Get the point where the mouse is located and convert it to point coordinate not screen coordinate
    Dim mousePoint As Point = ugrdImageSnapHistory.PointToClient(Control.MousePosition)

    ' See if the mouse located on top of any row is there
    Dim dl As UltraGridUIElement = ugrdImageSnapHistory.DisplayLayout.UIElement


    Dim p As Point = New Point(mousePoint.X, mousePoint.Y) 'convait point to integer for next line

    elementAtPoint = dl.ElementFromPoint(p)

    Try
      row = DirectCast(elementAtPoint.GetContext(GetType(UltraGridRow)), UltraGridRow)
      column = DirectCast(elementAtPoint.GetContext(GetType(UltraGridColumn)), UltraGridColumn)
    Catch
      e.Cancel = True 
      Return
    End Try

    ' Call the row Popup menu
    If column Is Nothing Then
      e.Cancel = True
      Return
    Else
      If Not (row Is Nothing) Then
        cmuUgrdImageSnapHistory_RowPopup(row, e)
      Else
        e.Cancel = True
        Return
      End If
    End If
  End Sub
	''' <summary>
	''' Uses a one-based counter and reads index i - 1. In the image band, columns 1 and 2 are
	''' hidden and rows cannot be expanded, and the first column of band 0 gets a minimum width of
	''' 100.
	''' </summary>
	Private Sub ugrdImageSnapHistory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrdImageSnapHistory.InitializeLayout
		e.Layout.Bands(0).Columns(0).MinWidth = 100
		For i As Integer = 1 To e.Layout.Bands.Count
			If e.Layout.Bands(i - 1).Key = HistoryGridBands.ImageBackups Then
				e.Layout.Bands(i - 1).Columns(1).Hidden = True
        e.Layout.Bands(i - 1).Columns(2).Hidden = True
        e.Layout.Bands(i - 1).Expandable = False
      End If
		Next
	End Sub

  ''' <summary>
  ''' Reloads the history and expands the parents of every image row, as Load does, but lets errors
  ''' propagate.
  ''' </summary>
  Sub PopulateHistoryDataGrid()

    LoadImageSnapshotHistory()

		Dim oEnum As IEnumerable = _
		  ugrdImageSnapHistory.Rows.GetRowEnumerator(GridRowType.DataRow, _
		  ugrdImageSnapHistory.DisplayLayout.Bands("Image Backups"), Nothing)

		For Each oRow As UltraGridRow In oEnum
			oRow.ExpandAncestors()
		Next
	End Sub

	''' <summary>
	''' Divides by 1024 at each step: below 1024 bytes the count is shown as it is, KB with no
	''' decimals, and MB and GB with one. For example 1000 gives "1000 Bytes", and 5,242,880 gives
	''' 5120 KB, which is not below 1024, so it is divided again to "5.0 MB". Anything from 1024 GB
	''' up still shows in GB.
	''' </summary>
	Function GetSizeToString(ByVal size As Long) As String
		If size < 1024 Then
			Return size & " Bytes"
		End If
		Dim s As Double = size / 1024
		If s < 1024 Then
			Return Format(s, "0") & " KB"
		Else
			s = s / 1024
			If s < 1024 Then
				Return Format(s, "0.0") & " MB"
			Else
				s = s / 1024
				Return Format(s, "0.0") & " GB"
			End If
		End If
	End Function

  
  ''' <summary>
  ''' Image band data rows get the image menu; snapshot rows must pass VhdSupport.IsSnapshotValid
  ''' and be data rows. Non-data rows and rows of any other band cancel the menu, so e.Cancel ends
  ''' False only after a menu builder ran.
  ''' </summary>
  Public Sub cmuUgrdImageSnapHistory_RowPopup(ByVal row As UltraGridRow, ByVal e As System.ComponentModel.CancelEventArgs)
    ' Only build the menu if the clicked row is a data row (both image and snap rows)
    If row.Band.Key = HistoryGridBands.ImageBackups Then
      If (row.IsDataRow) Then
        cmuUgrdImageSnapHistory_ImageRowPopup(row)

      Else
        e.Cancel = True
        Return
      End If
    ElseIf row.Band.Key = HistoryGridBands.Snapshots Then
			If VhdSupport.IsSnapshotValid(row) Then
        If (row.IsDataRow) Then
          cmuUgrdImageSnapHistory_SnapshotRowPopup(row)
        Else
          e.Cancel = True
          Return
        End If
      Else
        e.Cancel = True
        Return
      End If
    Else
      e.Cancel = True
      Return
    End If
    e.Cancel = False
  End Sub

  '-------------- BEGIN ROW POPUP MENU -----------------------
  Private Sub cmuUgrdImageSnapHistory_ImageRowPopup(ByVal row As UltraGridRow)
    Dim ultraRow As UltraDataRow
    Dim CurentImageMounted As Object = Nothing
    Dim CurentImagePath As String
    Dim Info As New RestorePointsInfo
    cmuUgrdImageSnapHistory.Items.Clear()

    ' All information about the image is in the ultra datasource row
    ultraRow = CType(row.ListObject, UltraDataRow)
    If Not (ultraRow Is Nothing) Then
      CurentImageMounted = ultraRow.Tag
    End If

    Dim mnuOpen As ToolStripMenuItem

    If IsCurentFileIsMounted(CurentImageMounted) = False Then
      mnuOpen = cmuUgrdImageSnapHistory.Items.Add("Mount Image", Nothing, AddressOf mnuViewImage_Click)
    Else
      mnuOpen = cmuUgrdImageSnapHistory.Items.Add("UnMount  (" & GetMountedPoint(CurentImageMounted) & ")", Nothing, AddressOf mnuUnmountImage_Click)
    End If
    mnuOpen.Tag = CurentImageMounted

		' Delete is left out when the image lies in the folder stored in the registry value
		' Last.Image.Backup.Path. A missing key gives an empty string, and the item is then shown.
		CurentImagePath = GetSwapRegistryInfo("Last.Image.Backup.Path")
    If Path.GetDirectoryName(CurentImageMounted) <> CurentImagePath Then
      cmuUgrdImageSnapHistory.Items.Add("-")
      Dim mnuDelete As ToolStripMenuItem = cmuUgrdImageSnapHistory.Items.Add("Delete", Nothing, AddressOf mnuDeleteImage_Click)
      mnuDelete.Tag = CurentImageMounted
    End If

    Dim mnuProperty As ToolStripMenuItem = cmuUgrdImageSnapHistory.Items.Add("Property", Nothing, AddressOf mnuImageProperty_Click)
    mnuProperty.Tag = CurentImageMounted
  End Sub

  Private Sub cmuUgrdImageSnapHistory_SnapshotRowPopup(ByVal row As UltraGridRow)
    ' nothing for now
  End Sub

  ''' <summary>
  ''' Asks for confirmation, then deletes the image's whole folder through DeleteImage.
  ''' </summary>
  Public Sub mnuDeleteImage_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim mnu As ToolStripItem = DirectCast(sender, ToolStripItem)
    Dim ImagePath As String = CStr(mnu.Tag)
    If ImagePath = "" Then Exit Sub
    If MsgBox("Delete this image and all associated snapshots?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
      DeleteImage(ImagePath)
    End If
  End Sub

  ''' <summary>
  ''' Passes the image path from the item's Tag to a new Vhd_Properties through ViewProperties; an
  ''' empty Tag does nothing.
  ''' </summary>
  Public Sub mnuImageProperty_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim mnu As ToolStripItem = DirectCast(sender, ToolStripItem)
    Dim ImagePath As String = CStr(mnu.Tag)
    If ImagePath = "" Then Exit Sub
		Dim VhdPropertiesInfo As New Vhd_Properties
		VhdPropertiesInfo.ViewProperties(ImagePath)
	End Sub

  Private Sub DeleteImage(ByVal imageFilePath As String)
    ' The image is contained in a folder that contains only image and snapshot files
    ' Just delete this folder.
    Dim imageDirectory As String = Path.GetDirectoryName(imageFilePath)
    ' Deletes recursively; any failure is logged with the folder and the time, shown to the user
    ' and not rethrown.
    Try
      System.IO.Directory.Delete(imageDirectory, True)
    Catch ex As Exception
      WriteToLog("Error deleting image backup folder '" & _
          imageDirectory & "' at " & Now() & vbNewLine & ex.Message)
      MsgBox("Error deleting image backup: " & ex.Message)
    End Try
  End Sub


  ''' <summary>
  ''' Adds one entry per .vhd file in the restore point's folder: Text is the same path ending in
  ''' .txt, and DriveLetter comes from the catalog through GetVolumDriveLetter. The index name is
  ''' the path without extension, relative to the catalog folder; catalog "X\Cat" and file
  ''' "X\Cat\vol1.vhd" give "vol1". The cut of Len(CatalogPath) + 1 characters assumes the files sit
  ''' directly in CatalogPath. Item is a structure, so each Add stores a copy.
  ''' </summary>
  Public Sub GetListOfVolumes(ByRef RestorePointVolumeList As List(Of VolumesList), ByVal Device As Integer, ByVal User As Integer, ByVal RestorePoint As Integer)
    Dim Item As New VolumesList

    For Each fileName As String In System.IO.Directory.GetFiles(RestorePoints.Devices(Device).UserID(User).UserRestorePoints(RestorePoint).Path)
      If fileName.Remove(0, Len(fileName) - 4) = ".vhd" Then
        Dim CatalogPath As String
        Dim IndexFile As String
        Item.Text = fileName.Remove(Len(fileName) - 4, 4) & ".txt"
        CatalogPath = RestorePoints.Devices(Device).UserID(User).UserRestorePoints(RestorePoint).CatalogPath
        IndexFile = fileName.Remove(Len(fileName) - 4, 4)
        IndexFile = IndexFile.Remove(0, Len(CatalogPath) + 1)
        Item.DriveLetter = GetVolumDriveLetter(CatalogPath, IndexFile)
        RestorePointVolumeList.Add(Item)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Counts files directly in the folder whose name ends in exactly ".vhd", compared
  ''' case-sensitively on the last four characters.
  ''' </summary>
  Public Function GetTotalVolumes(ByVal Path As String) As Integer
    Dim TotalVolumes As Integer = 0
    For Each fileName As String In System.IO.Directory.GetFiles(Path)
      If fileName.Remove(0, Len(fileName) - 4) = ".vhd" Then
        TotalVolumes = TotalVolumes + 1
      End If
    Next
    Return TotalVolumes
  End Function
  ''' <summary>
  ''' Rebuilds the list in drive letter order from C to Z, then appends the entries that have no
  ''' letter. For each letter only the first entry with it is kept, and entries with any other
  ''' letter are dropped; letters E, C and none come back as C, E, none. The same list object is
  ''' cleared and refilled.
  ''' </summary>
  Public Sub ReArrageListByDriveLetter(ByRef RestorePointVolumeList As List(Of VolumesList), ByVal Device As Integer, ByVal User As Integer, ByVal RestorePoint As Integer)
    Dim sItems As String = "C,D,E,F,G,H,I,J,K,L,M,N,O,P,Q,R,S,T,U,V,W,X,Y,Z"
    Dim arrItems() As String = sItems.Split(",")
    Dim I As Integer
    Dim Item As VolumesList
    Dim SortedList As New List(Of VolumesList)
    SortedList.Clear()
    For I = 1 To arrItems.Length
      For Each Item In RestorePointVolumeList
        If arrItems(I - 1) = Item.DriveLetter Then
          SortedList.Add(Item)
          Exit For
        End If
      Next
    Next
    For Each Item In RestorePointVolumeList
      Dim dLetter As String = Item.DriveLetter
      If dLetter = String.Empty Then SortedList.Add(Item)
    Next
    RestorePointVolumeList.Clear()

    For Each Item In SortedList
      RestorePointVolumeList.Add(Item)
    Next
  End Sub

  ''' <summary>
  ''' Parses "yyyy-MM-dd HH-mm-ss" with the current culture and shows month and day, the year and
  ''' the short time; a string that does not parse is returned unchanged.
  ''' </summary>
  Function GetDateString(ByVal ImageDate As String) As String
    Dim dateTime1 As Date
    Try
      dateTime1 = DateTime.ParseExact(ImageDate, "yyyy-MM-dd HH-mm-ss", Nothing)
    Catch ex As Exception
      Return ImageDate
    End Try
    Return dateTime1.ToString("M") & dateTime1.ToString(", yyyy ") & dateTime1.ToShortTimeString
  End Function

  ''' <summary>
  ''' Same as GetDateString, but the pattern also accepts a one-digit month and day.
  ''' </summary>
  Function GetImageDateString(ByVal ImageDate As String) As String
    Dim dateTime1 As Date
    Try
      dateTime1 = DateTime.ParseExact(ImageDate, "yyyy-M-d HH-mm-ss", Nothing)
    Catch ex As Exception
      Return ImageDate
    End Try
    Return dateTime1.ToString("M") & dateTime1.ToString(", yyyy ") & dateTime1.ToShortTimeString
  End Function

  ''' <summary>
  ''' Get_VhdFileSourceVolume fills only Letter(0). A char left at Nothing, which is Chr(0), gives
  ''' an empty string; otherwise the result is the one-letter string, such as "C", that
  ''' ReArrageListByDriveLetter compares against.
  ''' </summary>
  Function GetVolumDriveLetter(ByVal Path As String, ByVal VhdFile As String) As String
    Dim Letter() As Char = New Char(26) {}
    Dim Lett As String = String.Empty
    Get_VhdFileSourceVolume(Path, VhdFile, Letter(0))
    If Letter(0) <> Nothing Then
      Lett = Letter(0)
    End If
    Return Lett
  End Function

  ''' <summary>
  ''' Counts .snp files in the Snap folder whose name starts with MountPoint, leaving out the one
  ''' named exactly MountPoint &amp; ".snp". With vol1.snp, vol1_1.snp and vol1_2.snp and MountPoint
  ''' "vol1", the count is 2. Snap must have no trailing separator, since Len(Snap) + 1 characters
  ''' are cut to get the bare name.
  ''' </summary>
  Function GetTotalSnapFiles(ByVal Snap As String, ByVal MountPoint As String) As Integer
    Dim TotalSnaps As Integer = 0
    For Each fileName As String In System.IO.Directory.GetFiles(Snap)
      If fileName.Remove(0, Len(fileName) - 4) = ".snp" Then
        Dim FileT = fileName.Remove(0, Len(Snap) + 1)
        If FileT.Substring(0, Len(MountPoint)) = MountPoint Then
          If (MountPoint & ".snp") <> FileT Then
            TotalSnaps = TotalSnaps + 1
          End If
        End If
      End If
    Next
    Return TotalSnaps
  End Function

  ''' <summary>
  ''' Returns the largest TotalVolumes among the user's restore points, or 0 when there are none.
  ''' </summary>
  Function GetTotalVolumes(ByVal Device As Integer, ByVal User As Integer) As Integer
    Dim MaxVolumes As Integer = 0
    For i As Integer = 1 To RestorePoints.Devices(Device).UserID(User).TotalRestorePoints
      If RestorePoints.Devices(Device).UserID(User).UserRestorePoints(i - 1).TotalVolumes > MaxVolumes Then MaxVolumes = RestorePoints.Devices(Device).UserID(User).UserRestorePoints(i - 1).TotalVolumes
    Next
    Return MaxVolumes
  End Function

  ''' <summary>
  ''' Finds the first restore point whose TotalVolumes equals MaxVolumes and returns the letter of
  ''' its volume at index Volume with ":\" appended; the result is empty when no restore point
  ''' matches.
  ''' </summary>
  Function GetOriginalVolume(ByVal MaxVolumes As Integer, ByVal Device As Integer, _
      ByVal User As Integer, ByVal Volume As Integer) As String
    For i As Integer = 1 To RestorePoints.Devices(Device).UserID(User).TotalRestorePoints
      If RestorePoints.Devices(Device).UserID(User).UserRestorePoints(i - 1).TotalVolumes = MaxVolumes Then
        Return RestorePoints.Devices(Device).UserID(User).UserRestorePoints(i - 1).Volume(Volume).Volume & ":\"
      End If
    Next
    Return ""
  End Function
  Public Function IsCurentFileIsMounted(ByVal File As String) As Boolean
    Dim item As SOLROTIA.DataType.VhdFiles.ImageFile

    For Each item In GlobalFunctions.mountedImages
      'Obtain the object stored in the collection
      If item.FullPath = File Then
        Return True
      End If
    Next item

    Return False
  End Function
  ''' <summary>
  ''' Returns the first two characters of the recorded mount point, so "E:\" gives "E:". A mount
  ''' point shorter than two characters throws inside the Try and yields an empty string, as does no
  ''' match.
  ''' </summary>
  Public Function GetMountedPoint(ByVal File As String) As String
    Dim item As SOLROTIA.DataType.VhdFiles.ImageFile

    Try
      For Each item In GlobalFunctions.mountedImages
        'Obtain the object stored in the collection
        If item.FullPath = File Then
          Return item.MountPoint.Substring(0, 2)
        End If
      Next item
    Catch ex As Exception
      Return ""
    End Try
    Return ""

  End Function
  ''' <summary>
  ''' Reads a named value from the fixed VHD settings key under HKEY_LOCAL_MACHINE, opened
  ''' read-only. A missing key gives an empty string, and a missing value gives Nothing.
  ''' </summary>
  Public Function GetSwapRegistryInfo(ByVal Name As String) As String
    Dim regKey As RegistryKey = Registry.LocalMachine
    Dim keyName As String
    Dim value As String
    keyName = "Software\SOLROTIA\EzBackup\VHD"
    regKey = regKey.OpenSubKey(keyName, False)
    If regKey Is Nothing Then
      Return ""
    End If
    value = regKey.GetValue(Name)
    regKey.Close()
    Return value
  End Function
  ''' <summary>
  ''' Seeds status with the enum's default, lets the native call overwrite it, and returns the enum
  ''' name only when the call returned 0; otherwise it returns an empty string.
  ''' </summary>
  Public Function GetImageSnapshotStatus(ByVal imageOrSnapshotFilePath As String) As String
    Dim result As Integer
    Dim status As Integer
    Dim statusEnum As SOLROTIA.DataType.VhdFiles.EzImageSnapshotStatus
    status = statusEnum

    result = Get_Vhd_Snap_FileProgressStatus(imageOrSnapshotFilePath, status)
    statusEnum = status

    If result = 0 Then
      Return statusEnum.ToString
    Else
      Return ""
    End If
  End Function

  Public Sub GetListOfAllSnapFilesPerVolume(ByVal TextFile As String, ByVal Device As Integer, ByVal UserId As Integer, ByVal RestorePoint As Integer, ByVal Volume As Integer)
  End Sub

 

  Public Sub AddRestorePointToMonthCalander(ByVal RestorePoint As String)

  End Sub
  Sub ListAllAvalible_RestorePoints()
  End Sub

  Function IsCurrentYearListed(ByVal CurrentYear As Integer) As String

  End Function

 
  Sub ColletImageFileData(ByVal ImageFile As String)

  End Sub
  ''' <summary>
  ''' The argument is "path@L", split on "@", so the path itself must not contain "@". The letter
  ''' string reaches MountVhd's Char parameter as its first character. A nonzero status is thrown as
  ''' IOException and arrives in the completion handler as e.Error; on success the result records
  ''' the path and "L:\".
  ''' </summary>
  Private Sub mountVhdFile_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles mountVhdFile.DoWork
    Dim FileRoot As String = e.Argument.ToString()
    Dim DriveLetter As Char
    Dim parts() As String
    Dim Status As Integer

    parts = FileRoot.Split("@")
    DriveLetter = Convert.ToChar(parts(1).Substring(0, 1))
    Status = MountVhd(parts(0), parts(1))
    If Status <> 0 Then
      Throw New IOException("Error Mount :" & Status)
    End If
    Dim mountedImage As SOLROTIA.DataType.VhdFiles.ImageFile
    mountedImage.FullPath = parts(0)
    mountedImage.MountPoint = DriveLetter & ":\"
    e.Result = mountedImage
  End Sub

  ''' <summary>
  ''' Records a successful mount in the shared list and adds it to the Unmount menu; on error it
  ''' logs and shows the message and records nothing.
  ''' </summary>
  Private Sub mountVhdFile_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles mountVhdFile.RunWorkerCompleted
    If e.Error IsNot Nothing Then
      WriteToLog("Error mounting image file: " & e.Error.ToString())
      MsgBox("Error mounting image file: " & e.Error.Message)
      Return
    End If
    Dim mountedImage As SOLROTIA.DataType.VhdFiles.ImageFile = CType(e.Result, SOLROTIA.DataType.VhdFiles.ImageFile)
    GlobalFunctions.mountedImages.Add(mountedImage)
    ListUnMountEntry(mountedImage.MountPoint)
  End Sub

  ''' <summary>
  ''' Adds the mount point to the Unmount menu just before a trailing "All" item, so "All" stays
  ''' last, and adds "All" once the menu holds two or more items. From [E:\], mounting F:\ gives
  ''' [E:\, F:\] and then [E:\, F:\, All]; a later G:\ goes in at index 2.
  ''' </summary>
  Private Sub ListUnMountEntry(ByVal mountPoint As String)
    If mountPoint <> "" Then
      UnMountVhdFiles.Visible = True
      Dim insertAt As Integer = UnMountVhdFiles.DropDownItems.Count
      If insertAt > 0 AndAlso UnMountVhdFiles.DropDownItems(insertAt - 1).Text = "All" Then insertAt -= 1
      Dim newItem As New ToolStripMenuItem(mountPoint)
      UnMountVhdFiles.DropDownItems.Insert(insertAt, newItem)
      AddHandler newItem.Click, AddressOf UnMountVolumes
    End If
    If UnMountVhdFiles.DropDownItems.Count > 1 Then
      Dim allListed As Boolean = False
      For i As Integer = 0 To UnMountVhdFiles.DropDownItems.Count - 1
        If UnMountVhdFiles.DropDownItems(i).Text = "All" Then
          allListed = True
          Exit For
        End If
      Next
      If Not allListed Then
        UnMountVhdFiles.DropDownItems.Add("All")
        AddHandler UnMountVhdFiles.DropDownItems(UnMountVhdFiles.DropDownItems.Count - 1).Click, AddressOf UnMountVolumes
      End If
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the Unmount menu from scratch. Each logical drive the native library reports as its
  ''' own is added to the shared list with the path written into lpBuffer, and gets a menu entry
  ''' such as "E:\". "All" is appended when at least two drives were found. Image is a structure, so
  ''' each Add stores a separate copy.
  ''' </summary>
  Sub GetListOfAllMountedVolumes()
    Dim lpBuffer As New System.Text.StringBuilder
    Dim driveLetters As String
    Dim driveLetter As Char
    Dim Image As New SOLROTIA.DataType.VhdFiles.ImageFile
    driveLetters = "Z:"
    lpBuffer.Capacity = 260
    lpBuffer.Append(driveLetters)
    UnMountVhdFiles.DropDownItems.Clear()
    For Each drive As String In System.IO.Directory.GetLogicalDrives
      driveLetter = Convert.ToChar(drive.Substring(0, 1))
      If IsThatVolumeMountedByEzMount(driveLetter, lpBuffer) = 0 Then
        Image.MountPoint = drive
        Image.FullPath = Convert.ToString(lpBuffer)
        GlobalFunctions.mountedImages.Add(Image)
        VhdMenuStrip.Visible = True
        UnMountVhdFiles.DropDownItems.Add(drive)

        AddHandler UnMountVhdFiles.DropDownItems(UnMountVhdFiles.DropDownItems.Count - 1).Click, AddressOf UnMountVolumes
      End If
    Next

    If UnMountVhdFiles.DropDownItems.Count > 1 Then
      UnMountVhdFiles.DropDownItems.Add("All")
      AddHandler UnMountVhdFiles.DropDownItems(UnMountVhdFiles.DropDownItems.Count - 1).Click, AddressOf UnMountVolumes
    End If
  End Sub

  ''' <summary>
  ''' For "All", the loop runs Count - 1 times, each pass unmounting the current first item's letter
  ''' and removing it, so [E:\, F:\, All] unmounts E, then F, then removes "All" and empties the
  ''' shared list. A single volume is unmounted by its letter; on success its menu item and list
  ''' entry go, and "All" is dropped if it is now first. The menu hides when empty.
  ''' </summary>
  Sub UnMountVolumes(ByVal sender As Object, ByVal e As EventArgs)
    Dim mnuMountpoint As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
    Dim Volume As String
    Volume = mnuMountpoint.Text
    Dim i As Integer
    Dim item As New SOLROTIA.DataType.VhdFiles.ImageFile
    If Volume = "All" Then
      For z As Integer = 1 To UnMountVhdFiles.DropDownItems.Count - 1
        i = UnMountVhd(UnMountVhdFiles.DropDownItems(0).Text.Substring(0, 1))
        UnMountVhdFiles.DropDownItems.Remove(UnMountVhdFiles.DropDownItems(0))
      Next
      UnMountVhdFiles.DropDownItems.Remove(UnMountVhdFiles.DropDownItems(0))
      GlobalFunctions.mountedImages.Clear()

    Else

      i = UnMountVhd(Volume.Substring(0, 1))

      If i = 0 Then
        UnMountVhdFiles.DropDownItems.Remove(mnuMountpoint)
        If UnMountVhdFiles.DropDownItems.Count > 0 Then
          If UnMountVhdFiles.DropDownItems(0).Text = "All" Then
            UnMountVhdFiles.DropDownItems.Remove(UnMountVhdFiles.DropDownItems(0))
          End If
        End If

        For Each item In GlobalFunctions.mountedImages
          'Obtain the object stored in the collection

          If item.MountPoint = Volume Then
            GlobalFunctions.mountedImages.Remove(item)

            Exit For
          End If
        Next item

      End If
    End If
    

    If UnMountVhdFiles.DropDownItems.Count = 0 Then
      UnMountVhdFiles.Visible = False
    End If
  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Lets the user pick a .vhd file, takes the next free letter ("H:\" only if that lookup throws)
  ''' and mounts through mountVhdFile with "path@letter". The wait loop pumps messages until the
  ''' worker's completion handler has run and recorded the mount.
  ''' </summary>
  Private Sub EzMountToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EzMountToolStripMenuItem.Click
    Dim drive As String
    OpenFileDialog1.CheckFileExists = True
    OpenFileDialog1.CheckPathExists = True
    OpenFileDialog1.Filter = "VHD files (*.vhd)|*.vhd"
    If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Try
        drive = GetNextAvailableDriveLetter()
      Catch ex As Exception
        drive = "H:\"
      End Try
      mountVhdFile.RunWorkerAsync(OpenFileDialog1.FileName & "@" & drive.Substring(0, 1))
      While mountVhdFile.IsBusy
        Threading.Thread.Sleep(250)
        Application.DoEvents()
      End While
    End If
  End Sub
End Class
