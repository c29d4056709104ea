' Stand-in for the ComponentAce ZipForge.NET archiver, which cannot be had here. It holds only
' the members the callers use and writes a real zip through System.IO.Compression. A file under
' BaseDir is stored under its path relative to BaseDir, any other file under its bare name; a
' relative name is taken from BaseDir, a Windows full name ("X:\...") is not. Adding a name that is
' already stored replaces it; a name that matches no file adds nothing, as a file mask that matches
' nothing. Names are opened as given, as the callers' own file classes open them.
Imports System.IO
Imports System.IO.Compression

Namespace ComponentAce.Compression.ZipForge

    Public Class ZipForge
        Public Property FileName As String
        Public Property BaseDir As String = ""

        Private _Archive As ZipArchive

        Public Sub OpenArchive(ByVal mode As FileMode)
            _Archive = New ZipArchive(New FileStream(FileName, mode), ZipArchiveMode.Update)
        End Sub

        Public Sub AddFiles(ByVal path As String)
            Dim baseFull As String = IO.Path.GetFullPath(If(BaseDir = "", ".", BaseDir)).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Dim full As String = If(Text.RegularExpressions.Regex.IsMatch(path, "^[A-Za-z]:\\"), path, IO.Path.GetFullPath(IO.Path.Combine(baseFull, path)))
            Dim name As String = If(full.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase), full.Substring(baseFull.Length), full.Substring(full.LastIndexOfAny({"\"c, "/"c}) + 1)).Replace("\"c, "/"c)
            Dim source As FileStream
            Try
                source = File.OpenRead(full)
            Catch ex As IOException When TypeOf ex Is FileNotFoundException OrElse TypeOf ex Is DirectoryNotFoundException
                Return
            End Try
            Using source
                Dim old As ZipArchiveEntry = _Archive.GetEntry(name)
                If old IsNot Nothing Then old.Delete()
                Dim entry As ZipArchiveEntry = _Archive.CreateEntry(name)
                Using target As Stream = entry.Open()
                    source.CopyTo(target)
                End Using
            End Using
        End Sub

        Public Sub CloseArchive()
            _Archive.Dispose()
            _Archive = Nothing
        End Sub
    End Class

End Namespace
