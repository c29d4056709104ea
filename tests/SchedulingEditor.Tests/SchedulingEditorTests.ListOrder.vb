Imports SOLROTIA.DataType.DataTypes
Imports Xunit

' Schedules and backup locations are found by their ID, whatever the order of the grid, the
' stored list and the tree.
Partial Public Class SchedulingEditorTests

    <Fact>
    Public Sub DeleteSchedule_RemovesTheChosenOne_WhenSavedInAnotherOrderThanListed()
        Dim f = Open()
        Dim first = AddSchedule(f, "Image Backup", Now.AddHours(3))
        Dim second = AddSchedule(f, "Image Backup", Now.AddHours(5))
        Assert.True(Inv(f, "SaveCurrentSchedule", second, False))
        Assert.True(Inv(f, "SaveCurrentSchedule", first, False))
        Dim kept As String = first.Tag
        Inv(f, "DeleteSchedule_Click", New ToolStripMenuItem With {.Tag = second}, EventArgs.Empty)
        Assert.Equal({kept}, Saved.Select(Function(s) s.ID))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BackupLocations_ShowTheChosenSite_WhenAnEarlierSiteNameIsPartOfItsName()
        Using s As New FileStream(AppPath & "FTPAcounts.dat", FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New List(Of CCAccount) From {
                New CCAccount With {.SiteName = "Updates", .SiteID = "1", .SiteIP = "ftp.old.example", .AccoutType = SOLROTIA.DataType.Enums.BackupLocations.FTPNetwork}})
        End Using
        Dim f = Open()
        f.AlllowCarbonCopy = True
        AddSchedule(f, "Selected Files", Now.AddHours(3))
        Inv(f, "BtnMore_Click", Mem(f, "BtnEdit"), EventArgs.Empty) ' adds "Updates Site" at ftp.updates.example
        Assert.Equal("ftp.updates.example", CType(Mem(f, "TBSiteIP"), TextBox).Text)
        f.Dispose()
    End Sub
End Class
