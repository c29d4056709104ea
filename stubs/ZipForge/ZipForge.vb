' Stand-in for the ComponentAce ZipForge.NET archiver, which cannot be had here. It holds only
' the members the callers use and writes a real zip through System.IO.Compression. A file under
' BaseDir is stored under its path relative to BaseDir, any other file under its bare name; a
' relative name is taken from BaseDir. Adding a name that is already stored replaces it.
Imports System.IO
Imports System.IO.Compression

Namespace ComponentAce.Compression.ZipForge

    Public Class ZipForge
        Public Property FileName As String
        Public Property BaseDir As String = ""

        Private _Archive As ZipArchive

        Public Sub OpenArchive(ByVal mode As FileMode)
            _Archive = New ZipArchive(New FileStream(Local(FileName), mode), ZipArchiveMode.Update)
        End Sub

        Public Sub AddFiles(ByVal path As String)
            Dim baseFull As String = IO.Path.GetFullPath(Local(If(BaseDir = "", ".", BaseDir))).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Dim full As String = IO.Path.GetFullPath(IO.Path.Combine(baseFull, Local(path)))
            Dim name As String = If(full.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase), full.Substring(baseFull.Length), IO.Path.GetFileName(full)).Replace(IO.Path.DirectorySeparatorChar, "/"c)
            Dim old As ZipArchiveEntry = _Archive.GetEntry(name)
            If old IsNot Nothing Then old.Delete()
            _Archive.CreateEntryFromFile(full, name)
        End Sub

        Public Sub CloseArchive()
            _Archive.Dispose()
            _Archive = Nothing
        End Sub

        ' The callers build Windows paths; on other systems their backslashes are separators too.
        Private Shared Function Local(ByVal path As String) As String
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function
    End Class

End Namespace
