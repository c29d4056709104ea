Imports System.IO

''' <summary>
''' Shows every error log the duplicate and compare tools write (GlobalModule's log files): pick a
''' log to read it.
''' </summary>
Public Class BarMithvaBoy
    Inherits System.Windows.Forms.Form

    Private ReadOnly CBLogs As New ComboBox With {.Location = New Point(12, 12), .Width = 560, .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly TBLog As New TextBox With {.Location = New Point(12, 42), .Size = New Size(560, 300), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False}

    Public Sub New()
        Text = "All Errors"
        ClientSize = New Size(584, 354)
        Controls.AddRange(New Control() {CBLogs, TBLog})
        For Each logFile As String In New String() {DuplicationErrors, Duplication_Lock_Files, ReachEndOfFileList, EmptyDirectoriesList, FailedCopy, _
                                                     CompareErrors, Comapre_Lock_Files, HiddenFilesLog, MissinfFiles, SourceMissingFiles, TargetMissingFiles}
            CBLogs.Items.Add(logFile)
        Next
        AddHandler CBLogs.SelectedIndexChanged, AddressOf CBLogs_SelectedIndexChanged
        CBLogs.SelectedIndex = 0
    End Sub

    Private Sub CBLogs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim logFile As String = CStr(CBLogs.SelectedItem)
        If File.Exists(logFile) Then
            TBLog.Text = File.ReadAllText(logFile)
        Else
            TBLog.Text = "(no errors logged)"
        End If
    End Sub

End Class
