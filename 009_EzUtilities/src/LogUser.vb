''' <summary>
''' Runs a program under another user's account: asks for the user name, domain and password.
''' </summary>
Public Class LogUser
    Inherits System.Windows.Forms.Form

    Private ReadOnly TBUser As New TextBox With {.Location = New Point(90, 12), .Width = 180}
    Private ReadOnly TBDomain As New TextBox With {.Location = New Point(90, 40), .Width = 180}
    Private ReadOnly TBPassword As New TextBox With {.Location = New Point(90, 68), .Width = 180, .UseSystemPasswordChar = True}
    Private ReadOnly BtnOK As New Button With {.Location = New Point(114, 100), .Text = "Run", .DialogResult = DialogResult.OK}
    Private ReadOnly BtnCancel As New Button With {.Location = New Point(195, 100), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Log User"
        ClientSize = New Size(284, 135)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange(New Control() {New Label With {.Text = "User", .Location = New Point(12, 15), .AutoSize = True}, TBUser, _
                                         New Label With {.Text = "Domain", .Location = New Point(12, 43), .AutoSize = True}, TBDomain, _
                                         New Label With {.Text = "Password", .Location = New Point(12, 71), .AutoSize = True}, TBPassword, BtnOK, BtnCancel})
        AcceptButton = BtnOK
        CancelButton = BtnCancel
        TBDomain.Text = Environment.UserDomainName
    End Sub

    ''' <summary>Starts FileName with Arguments as the user given in the dialog; Nothing when cancelled.</summary>
    Public Shared Function RunProcAs(ByVal FileName As String, ByVal Arguments As String) As Process
        Using logon As New LogUser
            If logon.ShowDialog() <> DialogResult.OK Then Return Nothing
            Dim info As New ProcessStartInfo(FileName, Arguments)
            info.UseShellExecute = False
            info.UserName = logon.TBUser.Text
            info.Domain = logon.TBDomain.Text
            info.Password = New Security.SecureString()
            For Each c As Char In logon.TBPassword.Text
                info.Password.AppendChar(c)
            Next
            Try
                Return Process.Start(info)
            Catch ex As Exception
                MsgBox("Could not run " & FileName & " as " & info.UserName & ": " & ex.Message)
                Return Nothing
            End Try
        End Using
    End Function

End Class
