''' <summary>
''' Asks for the name of a feature to add to an OEM build's feature list (OemManger).
''' </summary>
Public Class NewFeature
    Inherits System.Windows.Forms.Form

    Private ReadOnly TBName As New TextBox With {.Location = New Point(12, 12), .Width = 260}
    Private ReadOnly BtnOK As New Button With {.Location = New Point(116, 42), .Text = "OK", .DialogResult = DialogResult.OK}
    Private ReadOnly BtnCancel As New Button With {.Location = New Point(197, 42), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "New Feature"
        ClientSize = New Size(284, 75)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange(New Control() {TBName, BtnOK, BtnCancel})
        AcceptButton = BtnOK
        CancelButton = BtnCancel
    End Sub

    ''' <summary>The name typed, or "" when the dialog is cancelled.</summary>
    Public Function AddFeature() As String
        If ShowDialog() <> DialogResult.OK Then Return ""
        Return TBName.Text.Trim()
    End Function

End Class
