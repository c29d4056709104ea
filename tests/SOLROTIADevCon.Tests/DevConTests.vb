Imports System.IO
Imports SOLROTIA.DevCon
Imports Xunit

' 012's devcon jobs over the stand-ins: the devcon tool (stubs/Tools, put on PATH here) and the
' EzImage disks in a folder of this test's own (EZIMAGE_DISKS).
Public Class DevConTests

    Private Shared ReadOnly Disks As String = Path.Combine(Path.GetTempPath(), "devcon-" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        Dim tools As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Tools"))
        Environment.SetEnvironmentVariable("PATH", tools & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", Disks)
        Directory.CreateDirectory(Disks)
        For Each name As String In {"disk0.img", "disk1.img"}
            Using fs As New FileStream(Path.Combine(Disks, name), FileMode.Create)
                fs.SetLength(1048576)
            End Using
        Next
    End Sub

    Private Shared Function Removed(name As String) As Boolean
        Dim info As String = Path.Combine(Disks, name & ".info")
        Return File.Exists(info) AndAlso File.ReadAllText(info).Contains("removed=1")
    End Function

    <Fact>
    Public Sub ScanDiskDrive_BringsBackADisconnectedDisk()
        Assert.Equal(DevCon.ReturnCodes.SUCCESS, DevCon.DisconnectDiskDrive(1))
        Assert.True(Removed("disk1.img"))
        Assert.Equal(DevCon.ReturnCodes.SUCCESS, DevCon.ScanDiskDrive())
        Assert.False(Removed("disk1.img"))
    End Sub

    <Fact>
    Public Sub ReloadDiskDrive_RestartsAnExistingDiskOnly()
        Assert.Equal(DevCon.ReturnCodes.SUCCESS, DevCon.ReloadDiskDrive(0))
        Assert.Equal(DevCon.ReturnCodes.SUCCESS, DevCon.ReloadDiskDrive(0, "STORAGE\EZIMAGE\DISK1.IMG"))
        Assert.Equal(DevCon.ReturnCodes.FAILURE, DevCon.ReloadDiskDrive(7))
        Assert.Equal(DevCon.ReturnCodes.FAILURE, DevCon.ReloadDiskDrive(0, "STORAGE\EZIMAGE\NONE.IMG"))
    End Sub

    <Fact>
    Public Sub ScanDiskDrive_WithoutTheTool_Fails()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Disks)
        Try
            Assert.Equal(DevCon.ReturnCodes.FAILURE, DevCon.ScanDiskDrive())
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

End Class
