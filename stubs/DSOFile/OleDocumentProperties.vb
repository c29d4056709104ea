' Stand-in for the DSOFile OLE document property reader (COM), which cannot be had here. It holds
' only the members the callers use and reads no property sets: the callers pass PDF manuals, whose
' summary properties exist only in NTFS property streams on Windows, so RevisionNumber is empty.
Imports System.IO

Namespace DSOFile

    Public Enum dsoFileOpenOptions
        dsoOptionUseMBCStringsForNewSets = 4
    End Enum

    Public Class SummaryProperties
        Public ReadOnly Property RevisionNumber As String = ""
    End Class

    Public Class OleDocumentPropertiesClass
        Public ReadOnly Property SummaryProperties As SummaryProperties

        Public Sub Open(ByVal sfilename As String, ByVal [ReadOnly] As Boolean, ByVal Options As dsoFileOpenOptions)
            If Not File.Exists(sfilename) Then Throw New FileNotFoundException("File not found", sfilename)
            _SummaryProperties = New SummaryProperties
        End Sub

        Public Sub Close(ByVal SaveBeforeClose As Boolean)
            _SummaryProperties = Nothing
        End Sub
    End Class

End Namespace
