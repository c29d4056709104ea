' Prepares the form's two side-by-side views, then shows it. Each shared VolumeInformation gets
' new bookmark and search lists and its own controls, disk-manager tabs and some buttons are
' hidden, drives are fetched, and the request string picks compare or duplication handling.
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType
Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form


    Public Shared ViewInfo1 As VolumeInformation
    Public Shared ViewInfo2 As VolumeInformation

    Public Sub FileOpertion(ByVal Request As String)
        ' New lists replace the old ones, so bookmarks and searches from an earlier call are
        ' dropped.
        ViewInfo1.BookMarks = New List(Of Bookmark)
        ViewInfo2.BookMarks = New List(Of Bookmark)

        ViewInfo1.SerachRequest = New List(Of Hex_Serach)
        ViewInfo2.SerachRequest = New List(Of Hex_Serach)


        ViewInfo1.LBSearchValues = LB1SearchValues
        ViewInfo2.LBSearchValues = LB2SearchValues
        ViewInfo1.TabControl = Me.UTControlFile1

        ViewInfo2.TabControl = Me.UTControlFile2

        ViewInfo1.Name = "viewinfo1"
        ViewInfo2.Name = "viewinfo2"

        UTControlFile1.Tabs("Disk Manager").Visible = False

        UTControlFile2.Tabs("Disk Manager").Visible = False

        OpenFirst.Visible = False
        RecentCompare.Visible = False
        drivesList = DiskDrive.GetDiskDrives(Enums.ProductsType.EzComparePro, True)

        'disk manager section
        grpDisk0.SendToBack()
        grpDisk1.SendToBack()

        UBDuplicate.Visible = False


        'compare section
        If Request.ToLower.Contains("compare") Then
            ' Matching ignores case, so "Compare" counts, and any other request, even an empty
            ' one, goes to duplication.
            PerformCompareData(Request)

        Else
            PerformDuplicationData(Request)

        End If
        Application.DoEvents()
        Me.Show()
    End Sub

End Class
