Imports System.IO

''' <summary>
''' Properties of an image backup (.vhd): its file, size, dates, the volume it was imaged from and
''' its snapshots.
''' </summary>
Public Class Vhd_Properties
    Inherits System.Windows.Forms.Form

    Private ReadOnly LVProperties As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

    Public Sub New()
        Text = "Image Properties"
        ClientSize = New Size(480, 240)
        LVProperties.Columns.Add("Property", 150)
        LVProperties.Columns.Add("Value", 310)
        Controls.Add(LVProperties)
    End Sub

    Public Sub ViewProperties(ByVal ImagePath As String)
        Dim info As New FileInfo(ImagePath)
        Dim wizard As New VhdWizard
        Add("File", info.Name)
        Add("Folder", info.DirectoryName)
        If info.Exists Then
            Add("Size", wizard.GetSizeToString(info.Length))
            Add("Created", info.CreationTime.ToString())
            Add("Modified", info.LastWriteTime.ToString())
            Add("Original Volume", wizard.GetVolumDriveLetter(info.DirectoryName, Path.GetFileNameWithoutExtension(info.Name)))
            Add("Snapshots", CStr(wizard.GetTotalSnapFiles(info.DirectoryName, Path.GetFileNameWithoutExtension(info.Name))))
            Add("Status", wizard.GetImageSnapshotStatus(ImagePath))
        End If
        ShowDialog()
    End Sub

    Private Sub Add(ByVal name As String, ByVal value As String)
        LVProperties.Items.Add(New ListViewItem(New String() {name, value}))
    End Sub

End Class
