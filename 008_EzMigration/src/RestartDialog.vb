''' <summary>
''' Shows a modal yes/no prompt over a given window and returns the button chosen, since each button
''' sets the DialogResult that ShowDialog returns.
''' </summary>
Public Class RestartDialog

    Public Shared Function ShowRestartDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As DialogResult
        Dim dlg As New RestartDialog
        Dim dr As DialogResult = dlg.ShowDialog(parentWnd)
        dlg.Close()
        ' Closing the form by its title bar yields Cancel, so callers may receive neither Yes nor
        ' No.
        Return dr
    End Function

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class
