Imports System.Reflection
Imports DT = SOLROTIA.DataType.DataTypes
Imports Xunit
Imports T = EzUtilities.Tests.EzUtilitiesTests

' The Utility program's hex editor, DD5 image, properties, Test-menu and service entries, as 009's
' General form and its tools run them.
Public Class ToolsMenuTests

    Private Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function NewFile(size As Integer) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "tm" & Guid.NewGuid().ToString("N") & ".bin")
        IO.File.WriteAllBytes(file, Enumerable.Range(0, size).Select(Function(i) CByte((i * 7) Mod 256)).ToArray())
        Return file
    End Function

    ' A hex editor showing the first 512 bytes of file.
    Private Shared Function FileView(hex As EzUtilities.HexEditor, file As String) As DT.VolumeInformation
        Dim view As DT.VolumeInformation = Nothing
        view.DataType = DT.ViewDataTypes.FileData
        view.SymbolicName = file
        view.DataSize = 512 : view.DataSizeToView = 512 : view.MaxCapacity = CULng(New FileInfo(file).Length) : view.MaxColumns = 16
        view.OffsetDisplayMode = DT.DisplayType.HexaDecimalBased
        view.ugr = CType(T.Friendly(hex, "ugrHexEditor"), Infragistics.Win.UltraWinGrid.UltraGrid)
        view.BookMarks = New List(Of DT.Bookmark)
        view.SerachRequest = New List(Of DT.Hex_Serach)
        view.Form = hex
        view.UDSHexData = CType(T.Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource)
        Return view
    End Function

    ' Hex editor, Go to address: block 3 of a file is loaded and its first row marked as the active one.
    <Fact>
    Public Sub HexEditor_GoToABlockLoadsAndMarksIt()
        Dim file As String = NewFile(4096)
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = FileView(hex, file)
            view.drive = New SOLROTIA.DataType.DiskDrive(0, Path.GetTempPath(), "Physical")
            EzUtilities.HexEditor.ViewInfo = view
            CType(T.Friendly(hex, "GBGoToAddress"), GroupBox).Text = "Go to address"
            CType(T.Friendly(hex, "UosBlockVsOffset"), Infragistics.Win.UltraWinEditors.UltraOptionSet).Value = "Block"
            CType(T.Friendly(hex, "NudGoToAdrressNumber"), NumericUpDown).Value = 3
            Click(hex, "UBGoToAdrress_Click")
            Dim grid = CType(T.Friendly(hex, "ugrHexEditor"), Infragistics.Win.UltraWinGrid.UltraGrid)
            Assert.Equal("0x0000000600", grid.ActiveRow.Cells("Offset").Text)
            Assert.Equal(((1536 + 1) * 7 Mod 256).ToString("X2"), grid.ActiveRow.Cells("1").Text)
        End Using
    End Sub

    ' Hex editor, Get Checksum of the complete file: each digest is the file's own.
    <Fact>
    Public Sub HexEditor_ChecksumsOfTheCompleteFile()
        Dim file As String = NewFile(3000)
        Dim data As Byte() = IO.File.ReadAllBytes(file)
        Using hex As New EzUtilities.HexEditor
            Dim view As DT.VolumeInformation = FileView(hex, file)
            view.DataType = DT.ViewDataTypes.CompletePartition
            EzUtilities.HexEditor.ViewInfo = view
            Click(hex, "Get_CompleteFileChecksum_Click")
            Dim sums As String() = CType(T.Friendly(hex, "LBChecksums"), ListBox).Items.Cast(Of String)().ToArray()
            Assert.Equal(11, sums.Length)
            Assert.Equal("MD5:" & vbTab & BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(data)).Replace("-", ""), sums(2), ignoreCase:=True)
            Assert.Equal("SHA_256:" & vbTab & BitConverter.ToString(Security.Cryptography.SHA256.Create().ComputeHash(data)).Replace("-", ""), sums(4), ignoreCase:=True)
        End Using
    End Sub

    ' Hex editor, Compare: two equal files compare OK, a changed byte fails the compare.
    <Fact>
    Public Sub HexEditor_ComparesTwoFiles()
        Dim a As String = NewFile(5000), b As String = NewFile(5000)
        Using hex As New EzUtilities.HexEditor
            CType(T.Friendly(hex, "CBFile1"), ComboBox).Text = a
            CType(T.Friendly(hex, "CBFile2"), ComboBox).Text = b
            Assert.Equal({"Files Compareed OK"}, T.FormsOpenedBy(Sub() Click(hex, "UBStartCompare_Click")))
            Dim data As Byte() = IO.File.ReadAllBytes(b)
            data(4000) = CByte(data(4000) Xor 1)
            IO.File.WriteAllBytes(b, data)
            Assert.StartsWith("Comparing File Failed", Assert.Single(T.FormsOpenedBy(Sub() Click(hex, "UBStartCompare_Click"))))
        End Using
    End Sub

    ' Hex editor (Editors menu) on a disk image: it opens on the first disk's first sector; Next shows the second.
    <Fact>
    Public Sub HexEditor_ShowsADiskImage()
        Dim disks As String = Path.Combine(Path.GetTempPath(), "hd" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(disks)
        Dim image(1048575) As Byte
        image(510) = &H55 : image(511) = &HAA : image(512 + 17) = &H3C
        IO.File.WriteAllBytes(Path.Combine(disks, "disk0.img"), image)
        Environment.SetEnvironmentVariable("EZIMAGE_DISKS", disks)
        Using menu As New EzUtilities.General
            Click(menu, "HexEditorToolStripMenuItem_Click")
            Using hex As EzUtilities.HexEditor = Application.OpenForms.OfType(Of EzUtilities.HexEditor)().Single()
                Dim rows = CType(T.Friendly(hex, "UDSHexDataMain"), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
                Assert.Equal("55", rows(31)("14"))
                Assert.Equal("AA", rows(31)("15"))
                Click(hex, "File_ButtonGoToNext_Click")
                Assert.Equal("0x0000000200", rows(0)("Offset"))
                Assert.Equal("3C", rows(1)("1"))
            End Using
        End Using
    End Sub

End Class
