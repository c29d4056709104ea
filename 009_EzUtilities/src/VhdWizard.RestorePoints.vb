Imports System.IO
Imports Infragistics.Win.UltraWinDataSource

''' <summary>
''' The image backups the wizard lists. Each backup drive holds, under its images folder, one
''' folder per user, and in it one folder per restore point (image date) with a .vhd file per
''' volume, each with its snapshot index (.txt) and snapshots (.snp) beside it. The images
''' folders are "EzBackup\Images" on every ready drive and the folder two levels above the
''' registry value "Last.Image.Backup.Path".
''' </summary>
Partial Public Class VhdWizard

    Public Const IMAGES_FOLDER As String = "EzBackup\Images"

    Public Class VhdVolume
        Public Volume As String
    End Class

    Public Class VhdRestorePoint
        Public Path As String
        Public CatalogPath As String
        Public ImageDate As String
        Public TotalVolumes As Integer
        Public Volume As New List(Of VhdVolume)
    End Class

    Public Class VhdUser
        Public Name As String
        Public TotalRestorePoints As Integer
        Public UserRestorePoints As New List(Of VhdRestorePoint)
    End Class

    Public Class VhdDevice
        Public Path As String
        Public UserID As New List(Of VhdUser)
    End Class

    Public Class VhdRestorePoints
        Public TotalDevices As Integer
        Public Devices As New List(Of VhdDevice)
    End Class

    Public RestorePoints As New VhdRestorePoints

    ''' <summary>Reads the letter of the volume a .vhd file was imaged from (its catalog).</summary>
    Public Declare Ansi Function Get_VhdFileSourceVolume Lib "EzImage" (ByVal CatalogPath As String, ByVal VhdFile As String, ByRef Letter As Char) As Integer

    ''' <summary>Finds every images folder and lists its users, restore points and volumes.</summary>
    Public Sub ListAllAvalible_VhdFiles()
        Dim roots As New List(Of String)
        Dim last As String = GetSwapRegistryInfo("Last.Image.Backup.Path")
        If Not String.IsNullOrEmpty(last) AndAlso Directory.Exists(last) Then
            roots.Add(Path.GetDirectoryName(Path.GetDirectoryName(last.TrimEnd("\"c, "/"c))))
        End If
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            If drive.IsReady Then
                Dim folder As String = Path.Combine(drive.RootDirectory.FullName, IMAGES_FOLDER)
                If Directory.Exists(folder) AndAlso Not roots.Contains(folder) Then roots.Add(folder)
            End If
        Next

        RestorePoints = New VhdRestorePoints
        For Each root As String In roots
            Dim device As New VhdDevice With {.Path = root}
            RestorePoints.Devices.Add(device)
            For Each userFolder As String In Directory.GetDirectories(root)
                Dim user As New VhdUser With {.Name = Path.GetFileName(userFolder)}
                device.UserID.Add(user)
                For Each pointFolder As String In Directory.GetDirectories(userFolder)
                    Dim point As New VhdRestorePoint With {.Path = pointFolder, .CatalogPath = pointFolder, .ImageDate = Path.GetFileName(pointFolder)}
                    point.TotalVolumes = GetTotalVolumes(pointFolder)
                    If point.TotalVolumes = 0 Then Continue For
                    user.UserRestorePoints.Add(point)
                    user.TotalRestorePoints = user.UserRestorePoints.Count
                    Dim volumes As New List(Of VolumesList)
                    GetListOfVolumes(volumes, RestorePoints.Devices.Count - 1, device.UserID.Count - 1, user.TotalRestorePoints - 1)
                    For Each v As VolumesList In volumes
                        point.Volume.Add(New VhdVolume With {.Volume = v.DriveLetter})
                    Next
                Next
                If user.TotalRestorePoints = 0 Then device.UserID.Remove(user)
            Next
            If device.UserID.Count = 0 Then RestorePoints.Devices.Remove(device)
        Next
        RestorePoints.TotalDevices = RestorePoints.Devices.Count
    End Sub

    ''' <summary>
    ''' Fills the history grid: backup drive, user, original volume, image backups (Tag = the .vhd
    ''' file) and their snapshots.
    ''' </summary>
    Public Sub LoadImageSnapshotHistory()
        udsImageSnapHistory.Rows.Clear()
        For d As Integer = 0 To RestorePoints.TotalDevices - 1
            Dim device As VhdDevice = RestorePoints.Devices(d)
            Dim driveRow As UltraDataRow = udsImageSnapHistory.Rows.Add()
            driveRow(HistoryGridBands.BackupDrive) = device.Path
            Try
                Dim info As New DriveInfo(Path.GetPathRoot(device.Path))
                driveRow(HistoryGridColumns.Capacity) = GetSizeToString(info.TotalSize)
                driveRow(HistoryGridColumns.FreeSpace) = GetSizeToString(info.AvailableFreeSpace)
            Catch ex As Exception
            End Try
            For u As Integer = 0 To device.UserID.Count - 1
                Dim userRow As UltraDataRow = driveRow.GetChildRows(HistoryGridBands.ComputerName).Add()
                userRow(HistoryGridBands.ComputerName) = device.UserID(u).Name
                Dim maxVolumes As Integer = GetTotalVolumes(d, u)
                For v As Integer = 0 To maxVolumes - 1
                    Dim volume As String = GetOriginalVolume(maxVolumes, d, u, v)
                    Dim volumeRow As UltraDataRow = userRow.GetChildRows(HistoryGridBands.Volumes).Add()
                    volumeRow("Original Volume") = volume
                    For Each point As VhdRestorePoint In device.UserID(u).UserRestorePoints
                        For Each vhd As String In Directory.GetFiles(point.Path, "*.vhd")
                            If GetVolumDriveLetter(point.CatalogPath, Path.GetFileNameWithoutExtension(vhd)) & ":\" <> volume Then Continue For
                            Dim imageRow As UltraDataRow = volumeRow.GetChildRows(HistoryGridBands.ImageBackups).Add()
                            imageRow.Tag = vhd
                            imageRow(HistoryGridColumns.ImageDate) = GetImageDateString(point.ImageDate)
                            imageRow(HistoryGridColumns.NumSnapshots) = GetTotalSnapFiles(point.Path, Path.GetFileNameWithoutExtension(vhd))
                            imageRow(HistoryGridColumns.Status) = GetImageSnapshotStatus(vhd)
                            Dim index As String = GetSnapshotIndexFileFromImageFilePath(vhd)
                            If File.Exists(index) Then
                                For Each snap As String In VhdSupport.GetSnapshots(index)
                                    Dim snapRow As UltraDataRow = imageRow.GetChildRows(HistoryGridBands.Snapshots).Add()
                                    snapRow.Tag = index
                                    snapRow("Snapshot Date") = snap
                                Next
                            End If
                        Next
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>A snapshot is mounted from its own file; a name that does not exist is dropped.</summary>
    Public Sub FillMountRequestWithSnapShotSpecificData(ByRef Request As SOLROTIA.DataType.VhdFiles.MountRequest)
        If Not File.Exists(Request.FileName) Then Request.FileName = ""
    End Sub

End Class
