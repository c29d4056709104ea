Imports System.Reflection
Imports Xunit

' The test classes share the working directory and the disk folder (EZIMAGE_DISKS): one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The Utility program's disk tools (Signature, Partition Tools, MIVEZO, Passthru, VHD, Snap Merger)
' on image-file disks of the EzImage stand-in.
Public Class DiskToolsTests

    ' A folder of image disks, made the working directory so that "X:\" is its folder "X:". Each
    ' disk: (size MB, partition MB or 0, letter or "").
    Private Shared Function NewDisks(ParamArray disks As Object()()) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "disktools-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", dir)
        Environment.CurrentDirectory = dir
        For i As Integer = 0 To disks.Length - 1
            Dim img As String = dir & "disk" & i & ".img"
            Using fs As New FileStream(img, FileMode.Create)
                fs.SetLength(CLng(disks(i)(0)) * 1048576)
                Dim mbr(511) As Byte
                BitConverter.GetBytes(&H1234500 + i).CopyTo(mbr, 440)
                If CInt(disks(i)(1)) > 0 Then
                    mbr(446 + 4) = 7
                    BitConverter.GetBytes(2048).CopyTo(mbr, 446 + 8)
                    BitConverter.GetBytes(CInt(disks(i)(1)) * 2048).CopyTo(mbr, 446 + 12)
                End If
                mbr(510) = &H55 : mbr(511) = &HAA
                fs.Write(mbr, 0, 512)
            End Using
            If CStr(disks(i)(2)) <> "" Then
                File.WriteAllText(img & ".info", "letter1=" & CStr(disks(i)(2)) & vbLf & "fs1=NTFS" & vbLf)
                Directory.CreateDirectory(dir & CStr(disks(i)(2)) & ":")
            End If
        Next
        Return dir
    End Function

    Private Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Private Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ' Signature Wizard, Recovery: the backup volume holding incremental files but no signature gets
    ' a recovered one, which the signature list then shows.
    <Fact>
    Public Sub SignatureWizard_RecoversABackupVolumesSignature()
        Dim dir As String = NewDisks({16, 8, "E"}, {16, 8, "F"})
        Directory.CreateDirectory("F:\EzBackup_Incremental_Backup_Files")
        Using wizard As New EzUtilities.Signature
            wizard.Show()
            Assert.Empty(CType(Friendly(wizard, "CBSignaturesList"), ComboBox).Items)
            Click(wizard, "RecoveyToolStripMenuItem_Click")
            Assert.Equal("F:\", CType(Friendly(wizard, "CBVolumesList"), ComboBox).Text)
            Click(wizard, "RecoverSignature_Click")
            Assert.Contains("Recovered Signature", CType(Friendly(wizard, "TBRecoveryGeneral"), TextBox).Text)
            Click(wizard, "SignaturesToolStripMenuItem_Click")
            Assert.Equal("F:\", CType(Friendly(wizard, "CBSignaturesList"), ComboBox).Text)
            Assert.Contains("Recovered Signature", CType(Friendly(wizard, "TBGeneral"), TextBox).Text)
        End Using
    End Sub

End Class
