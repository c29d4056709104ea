' Shows unhandled UI-thread exceptions in a small report form, and reads yes/no preferences from
' the local-machine registry. The nested handler builds one text from the exception's message,
' type name and stack trace. It stores that text in the link label's Tag and shows the form
' non-modally. Clicking the link shows the stored text in a message box, and the decline button
' closes the form. The registry helper opens a base key and then a subkey under it. It returns an
' empty string whenever a key or the value is absent or reading throws.
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class GlobalException

    Public Const EZBACKUP_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"

    Private Sub DoNotSendGlobalException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoNotSendGlobalException.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' Shows the report text that Application_ThreadException put in the Tag.
        MsgBox(Me.LinkLabel1.Tag)
    End Sub

    Private Sub SendGlobalException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendGlobalException.Click

    End Sub

    Friend Class ThreadExceptionHandler

        ''' <summary>
        ''' Its signature fits the Application.ThreadException event, so it can be attached there as
        ''' the handler for exceptions raised on the UI thread.
        ''' </summary>
        Public Sub Application_ThreadException(ByVal sender As System.Object, ByVal e As ThreadExceptionEventArgs)
            Dim ErrorMessage As String
            Dim ExceptionForm As New GlobalException
            Try
                ErrorMessage = "Unhandled Exception:" & vbCrLf & vbCrLf & _
                    e.Exception.Message & vbCrLf & vbCrLf & _
                    e.Exception.GetType().ToString() & _
                    vbCrLf & vbCrLf & "Stack Trace:" & vbCrLf & _
                    e.Exception.StackTrace
                ExceptionForm.ExceptionMessage.Text = "Please tell SOLROTIA about this problem." & vbCrLf & _
                    "we have created an error report that you can send to help us improve our product." & vbCrLf & _
                    "SOLROTIA will treat this report as confidential and anonymous."
                ' The full report goes in the Tag instead of on screen, so it appears only when
                ' the user clicks the link.
                ExceptionForm.LinkLabel1.Tag = ErrorMessage
                ' Show is non-modal, so this returns at once. If filling or showing the form fails,
                ' the Catch shows the original error in a message box.
                ExceptionForm.Show()
            Catch ex As Exception
                MsgBox("Unhandled Exception:" & vbCrLf & vbCrLf & e.Exception.ToString())
            End Try
        End Sub

        Public Function GetCurrentPrefernceValue(ByVal Prefernce As String) As Boolean
            Dim Value As String = GetRegistryValue(EZBACKUP_KEY, "Preferences", Prefernce)
            ' Only the exact string "Yes" counts as true, so a missing base key, subkey or value,
            ' or any other text, yields False.
            If Value = "Yes" Then
                Return True
            End If
            Return False
        End Function

        Public Function GetRegistryValue(ByVal RegKeyName As String, ByVal SubKey As String, ByVal value As String) As String
            Dim SubRegKey As RegistryKey
            Dim RegKey As RegistryKey = Registry.LocalMachine
            SubRegKey = Registry.LocalMachine
            ' The key is opened read-only. If the base key is missing, the function returns ""
            ' before the Try, so there is nothing to close on that path.
            RegKey = RegKey.OpenSubKey(RegKeyName, False)
            If RegKey Is Nothing Then
                Return ""
            End If
            Try
                SubRegKey = RegKey.OpenSubKey(SubKey)
                If SubRegKey Is Nothing Then
                    RegKey.Close()
                    Return ""
                End If
                Dim Result As String = CStr(SubRegKey.GetValue(value))
                ' An absent value comes back as Nothing and is turned into "", so callers always
                ' get a string.
                If Result Is Nothing Then
                    Result = ""
                End If
                SubRegKey.Close()
                RegKey.Close()
                Return Result
            Catch ex As Exception
                ' SubRegKey was preset to the LocalMachine root, so Close here has an object to
                ' act on even when opening the subkey threw.
                SubRegKey.Close()
                RegKey.Close()
                Return ""
            End Try
        End Function

    End Class

    Public Class NullReferenceException
        Inherits SystemException

        Public Sub New()

        End Sub

    End Class

End Class
