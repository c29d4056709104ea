' Keeps a shared list of CCAccount objects, stored with BinaryFormatter in FTPAcounts.dat under
' AppPath. Add and Remove first reload the list from the file, then change it in memory and write
' the whole list back. Accounts are told apart only by their Volume value.
Imports SOLROTIA.DataType.DataTypes
Imports System.Runtime.Serialization.Formatters.Binary

Public Class CCAcountManager
    ''' <summary>
    ''' The path is computed once, from AppPath's value when the class is first used.
    ''' </summary>
    Public Shared FTPAccountsPath As String = AppPath & "FTPAcounts.dat"
    Private Shared CCAccounts As New System.Collections.Generic.List(Of CCAccount)
    Public Shared Sub LoadAccounts()
        Dim Path As String = ""
        Path = FTPAccountsPath
        ' Replaces CCAccounts with the list read from the file. If the file is missing or
        ' unreadable, the list in memory stays as it was.
        ReadAccountsData(FTPAccountsPath, CCAccounts)
    End Sub
    Public Shared Sub Add(ByVal account As CCAccount)
        LoadAccounts()

        For Each acc As CCAccount In CCAccounts
            ' An account whose Volume is already present is ignored, and nothing is saved.
            If acc.Volume = account.Volume Then
                Return
            End If
        Next

        CCAccounts.Add(account)
        SaveAccounts()
    End Sub
    ''' <summary>
    ''' Removes An Account
    ''' </summary>
    ''' <param name="account">The Name of the Account Object</param>
    ''' <remarks></remarks>
    Public Shared Sub Remove(ByVal account As CCAccount)
        LoadAccounts()
        For Each acc As CCAccount In CCAccounts
            ' Only the first account with a matching Volume is removed. Exit For must follow at
            ' once, because advancing the enumerator after the list has changed throws.
            If acc.Volume = account.Volume Then
                CCAccounts.Remove(acc)
                SaveAccounts()
                Exit For
            End If
        Next
    End Sub

    Private Shared Sub ReadAccountsData(ByVal Path As String, ByRef Accounts As List(Of CCAccount))
        Dim binaryReader As New BinaryFormatter
        Try
            Using fileIn As New System.IO.FileStream(Path, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                ' ByRef lets the deserialized list replace the caller's variable, here the shared
                ' CCAccounts.
                Accounts = CType(binaryReader.Deserialize(fileIn), List(Of CCAccount))
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub SaveAccounts()
        Dim binaryFormatter As New BinaryFormatter
        Dim fs As System.IO.FileStream
        Dim a As New Collection

        Try
            ' The list is serialized in memory before FileMode.Create truncates the file, and a
            ' failed save is shown in a message box.
            Using ms As New System.IO.MemoryStream()
                binaryFormatter.Serialize(ms, CCAccounts)
                fs = New System.IO.FileStream(FTPAccountsPath, IO.FileMode.Create, IO.FileAccess.ReadWrite)
                Using fs
                    ms.WriteTo(fs)
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
