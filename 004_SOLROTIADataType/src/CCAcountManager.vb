' Keeps a shared in-memory list of CCAccount objects, persisted to a binary file under AppPath.
' Add and Remove each reload the list from the file first, change it, then rewrite the whole file.
' Accounts are matched by Volume only.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType.DataTypes

Public Class CCAcountManager
    Public Shared FTPAccountsPath As String = AppPath & "FTPAcounts.dat"
    ''' <summary>
    ''' Shared by all callers and replaced wholesale whenever the file is read.
    ''' </summary>
    Private Shared CCAccounts As New List(Of CCAccount)

    Public Shared Sub LoadAccounts()
        ReadAccountsData(FTPAccountsPath, CCAccounts)
    End Sub

    Public Shared Sub Add(ByVal account As CCAccount)
        LoadAccounts()
        For Each acc As CCAccount In CCAccounts
            ' An account whose Volume already exists is ignored, and nothing is saved.
            If acc.Volume = account.Volume Then
                Exit Sub
            End If
        Next
        CCAccounts.Add(account)
        SaveAccounts()
    End Sub

    Public Shared Sub Remove(ByVal account As CCAccount)
        LoadAccounts()
        For Each acc As CCAccount In CCAccounts
            If acc.Volume = account.Volume Then
                ' Exit For follows at once, so only the first match is removed.
                CCAccounts.Remove(acc)
                SaveAccounts()
                Exit For
            End If
        Next
    End Sub

    Private Shared Sub ReadAccountsData(ByVal Path As String, ByRef Accounts As List(Of CCAccount))
        Dim Format As New BinaryFormatter
        Dim FS As FileStream = Nothing
        Try
            FS = New FileStream(Path, FileMode.Open, FileAccess.ReadWrite)
            ' ByRef lets the deserialized list replace the shared field. If opening or reading
            ' fails, the exception is swallowed and the list is left as it was.
            Accounts = Format.Deserialize(FS)
            FS.Close()
        Catch ex As Exception
        Finally
            If FS IsNot Nothing Then FS.Close()
        End Try
    End Sub

    Private Shared Sub SaveAccounts()
        Dim Format As New BinaryFormatter
        Dim FS As FileStream = Nothing
        Try
            ' FileMode.Create truncates any existing file, so the whole list is rewritten each
            ' time. Errors are shown in a message box rather than thrown.
            FS = New FileStream(FTPAccountsPath, FileMode.Create, FileAccess.ReadWrite)
            Format.Serialize(FS, CCAccounts)
            FS.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If FS IsNot Nothing Then FS.Close()
        End Try
    End Sub

End Class
