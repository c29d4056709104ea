Imports System.IO
Imports Xunit

' Runs UpdateFilesInstaller.exe as 007 starts it: in the install folder, with its command.
Public Class UpdateFilesInstallerTests

    Private Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ufi-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Function Run(dir As String, args As String) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateFilesInstaller.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & args)
        info.WorkingDirectory = dir
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Without a display the message box of an error path throws instead of waiting for a click.
        info.EnvironmentVariables.Remove("DISPLAY")
        Using p As Process = Process.Start(info)
            Assert.True(p.WaitForExit(60000))
            Return p.ExitCode
        End Using
    End Function

    Private Shared Sub WriteStarter(file As String, mark As String)
        System.IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "touch '" & mark & "'" & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
    End Sub

    Private Shared Function WaitFor(file As String) As Boolean
        For i As Integer = 1 To 100
            If System.IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub Update_CopiesListedFilesAndStartsEzBackup()
        Dim dir As String = NewFolder()
        Dim target As String = Path.Combine(dir, "target")
        Directory.CreateDirectory(target)
        Directory.CreateDirectory(Path.Combine(dir, "Updates"))
        File.WriteAllText(Path.Combine(dir, "Updates", "Engine.dll"), "new engine")
        File.WriteAllText(Path.Combine(dir, "UpdateFiles.txt"), "Other.dll@/nowhere" & vbLf & "Engine.dll@" & target & vbLf)
        WriteStarter(Path.Combine(dir, "EzBackup.exe"), Path.Combine(dir, "started"))

        Run(dir, "update")

        Assert.Equal("new engine", File.ReadAllText(Path.Combine(target, "Engine.dll")))
        Assert.False(File.Exists(Path.Combine(dir, "Updates", "Engine.dll")))
        Assert.True(WaitFor(Path.Combine(dir, "started")))
    End Sub

    <Fact>
    Public Sub Update_LeavesUnlistedFileInUpdates()
        Dim dir As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "Updates"))
        File.WriteAllText(Path.Combine(dir, "Updates", "Unknown.dll"), "x")
        File.WriteAllText(Path.Combine(dir, "UpdateFiles.txt"), "Engine.dll@/tmp" & vbLf)

        Run(dir, "update")

        Assert.True(File.Exists(Path.Combine(dir, "Updates", "Unknown.dll")))
    End Sub

    <Fact>
    Public Sub Upgarde_StartsNamedFileAndIgnoresMissingOne()
        Dim dir As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "Updates"))
        WriteStarter(Path.Combine(dir, "Updates", "Setup.exe"), Path.Combine(dir, "installed"))

        Assert.Equal(0, Run(dir, "upgarde Updates/Missing.exe"))
        Run(dir, "upgarde Updates/Setup.exe")

        Assert.True(WaitFor(Path.Combine(dir, "installed")))
    End Sub

End Class
