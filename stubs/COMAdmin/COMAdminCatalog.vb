' Stand-in for the COM+ administration catalog (COMAdmin.COMAdminCatalog), which cannot be had
' here. It carries the ProgId the callers ask for and holds only BackupREGDB. There is no COM+
' registration database on this system, so the backup it writes is an empty file.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace COMAdmin

    <ProgId("COMAdmin.COMAdminCatalog")>
    Public Class COMAdminCatalog

        Public Sub BackupREGDB(ByVal bstrBackupFilePath As String)
            File.WriteAllBytes(bstrBackupFilePath, New Byte() {})
        End Sub
    End Class

End Namespace
