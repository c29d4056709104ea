''' <summary>
''' Shows a modal notice with a message. The shared ShowNoticeDialog creates a new instance, sets
''' its label, shows it modally over the given parent and returns the dialog result, which the OK
''' button sets to OK.
''' </summary>
Public Class NoticeDialog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Shared Function ShowNoticeDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window, ByVal message As String) As System.Windows.Forms.DialogResult

        Dim noticeDlg As New NoticeDialog
        noticeDlg.lblMessage.Text = message

        ShowNoticeDialog = noticeDlg.ShowDialog(parentWnd)

        noticeDlg.Close()

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
