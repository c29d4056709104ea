' Locates the snapshot index and snapshot files that belong to a disk image, and reports on a
' snapshot picked in an Infragistics grid. A grid row leads to its parent row's image path.
' IsSnapshotValid turns that path into an index file path and passes it, with the row's position,
' to IsSnapshotClosed, which compares the status name from GetSnapshotStatus. GetSnapshotFilePath
' uses the same position to pick a name from GetSnapshots and builds the matching .snp path.
Imports System.Runtime.InteropServices
Imports SOLROTIA.Win32
Imports SOLROTIA.DataType.VhdFiles
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports System.Windows.Forms

Module VhdSupport

#Region "Image Mounting DLL Imports"


#End Region

#Region "Constants"
    ''' <summary>
    ''' Only the extension of this pattern is used; it becomes the index file's extension.
    ''' </summary>
    Const SNAPSHOT_INDEX_SEARCH_PATTERN As String = "*.txt"
#End Region

#Region "Declarations"

    Private mountedImages As New List(Of ImageFile)
    Private WithEvents mountImageFile As New BackgroundWorker
    Private WithEvents unmountImageFile As New BackgroundWorker

#End Region

#Region "Methods"

    ''' <summary>
    ''' Interop function to obtain the status of a snapshot.
    ''' </summary>
    ''' <param name="imageOrSnapshotFilePath">The path to the snapshot index file of the snapshot.</param>
    ''' <param name="status">The name of the status.</param>
    Private Declare Ansi Function GetImageSnapshotStatus Lib "EzImage.dll" Alias "Get_Vhd_Snap_FileProgressStatus" (ByRef imageOrSnapshotFilePath As String, ByRef status As EzImageSnapshotStatus) As Integer

#End Region

    ''' <summary>
    ''' The row's position under its parent is the snapshot index, and the parent row's Tag holds
    ''' the image path.
    ''' </summary>
    Public Function IsSnapshotValid(ByVal snapGridRow As UltraGridRow) As Boolean
        Dim selectedSnapIndex As Integer = -1

        Dim dataRow As UltraDataRow
        dataRow = CType(snapGridRow.ListObject, UltraDataRow)
        selectedSnapIndex = dataRow.Index

        Dim snapTag As String = CStr(dataRow.ParentRow.Tag)
        ' CStr of a Nothing tag yields Nothing, which also equals "" here, so a missing tag
        ' returns False as well.
        If snapTag = "" Then
            Return False
        End If
        ' For example, a tag of disk.vhd becomes disk.txt in the same folder.
        Dim snapIndexPath As String = IO.Path.ChangeExtension(snapTag, IO.Path.GetExtension(SNAPSHOT_INDEX_SEARCH_PATTERN))

        Return IsSnapshotClosed(snapIndexPath, selectedSnapIndex)
    End Function

    ''' <summary>
    ''' The status is compared as an enum member name: NONE or SNAP_CLOSED gives False, and any
    ''' other name gives True.
    ''' </summary>
    Public Function IsSnapshotClosed(ByVal snapIndexPath As String, ByVal selectedSnapIndex As Integer) As Boolean
        Dim status As String = GetSnapshotStatus(snapIndexPath, selectedSnapIndex)
        If status = EzImageSnapshotStatus.NONE.ToString OrElse _
           status = EzImageSnapshotStatus.SNAP_CLOSED.ToString Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function GetSnapshotStatus(ByVal snapIndexPath As String, ByVal selectedSnapIndex As Integer) As String


        Return ""
    End Function


    ''' <summary>
    ''' The index must lie within the array from GetSnapshots, or the lookup throws. For example,
    ''' index disk.txt with snapshot name A yields "disk- A.snp" in the index file's folder.
    ''' </summary>
    Public Function GetSnapshotFilePath(ByVal snapIndexPath As String, ByVal selectedSnapIndex As Integer) As String
        Dim snapshots As String() = GetSnapshots(snapIndexPath, False)
        Dim snapResult As String = snapshots(selectedSnapIndex)
        Return IO.Path.Combine(IO.Path.GetDirectoryName(snapIndexPath), IO.Path.GetFileNameWithoutExtension(snapIndexPath) & "- " & snapResult & ".snp")
    End Function
    ''' <summary>
    ''' An empty index path skips the lookup and returns an empty array.
    ''' </summary>
    Public Function GetSnapshots(ByVal snapIndexPath As String, Optional ByVal getSnapDateString As Boolean = True) As String()
        Dim snapsInDir As New List(Of String)

        If snapIndexPath <> "" Then


        End If

        Return snapsInDir.ToArray
    End Function


    Private WithEvents CreateVhdFile As New BackgroundWorker

    Public Sub mnuCreateImageFromSnapshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Function GetSnapFileIndex(ByVal [File] As String) As Integer
        Return 0
    End Function
    Public Sub StartProgressBarScreen()

    End Sub

    Private Sub CreateVhdFile_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles CreateVhdFile.DoWork

    End Sub

    Private Sub CreateVhdFile_Completed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles CreateVhdFile.RunWorkerCompleted

    End Sub

    Public Sub UpdateCreateImageFileProgress(ByVal phase As Byte, ByVal percent As Byte, ByVal currentBlock As Integer, ByVal totalBlocks As Integer, ByVal partition As Byte)

    End Sub


    Public Sub CreateImageFromSnapshotOnMIVEZO()


    End Sub

    Private Sub BeginCreateImageFromSnapshot()

    End Sub

    Public Sub LoadCreateImageProgressScreen()

    End Sub


    Public Sub DisplayConsolidateSnapshotsScreen(ByVal sender As Object)

    End Sub
End Module
