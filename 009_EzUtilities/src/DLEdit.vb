''' <summary>
''' Tag holds the mode and tells BOk_Click which DiskManager.DLEdit calls to make. In those calls 0
''' assigns a letter and 1 removes one.
''' </summary>
Public Class DLEdit

    Public VolumeInfo As EzUtilities.Utilities.Volume
    Public Function AddDriveLetter(ByVal volume As EzUtilities.Utilities.Volume) As DialogResult
        VolumeInfo = volume

        Dim wizard As New DiskManagerWizard


        Me.Text = "Add Drive letter and path"
        Me.Tag = "Add"
        wizard.GetAllAvalibleDriveLetters(Me.CBAvalibleDriveLetters)
        ' ShowDialog blocks until BOk or BCancel sets DialogResult.
        Return Me.ShowDialog()
    End Function
    Public Function ChangeDriveLetter(ByVal volume As EzUtilities.Utilities.Volume) As DialogResult
        VolumeInfo = volume


        Dim wizard As New DiskManagerWizard

        Me.Text = "Change Drive letter and path"
        Me.Tag = "Change"
        wizard.GetAllAvalibleDriveLetters(Me.CBAvalibleDriveLetters)
        Return Me.ShowDialog()
    End Function

    Public Function RemoveDriveLetter(ByVal volume As EzUtilities.Utilities.Volume) As DialogResult
        VolumeInfo = volume
        Me.Text = "Remove Drive letter and path"
        Me.Tag = "Remove"

        If MsgBox("Removing the drive letter of a volume may couse programs to no longer run. Are you sure you want to remove this drive letter?", MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
            ' Removal runs as soon as it is confirmed, and the dialog is never shown for this
            ' mode.
            Dim h As Integer = EzUtilities.Utilities.DiskManager.DLEdit(1, VolumeInfo.DriveLetter, VolumeInfo.DeviceName)
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Return DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Return DialogResult.Cancel
        End If

    End Function

    Private Sub RBAssignDriveLetter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBAssignDriveLetter.CheckedChanged
        Me.CBAvalibleDriveLetters.Enabled = Me.RBAssignDriveLetter.Checked
    End Sub

    Private Sub BOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BOk.Click
        Select Case Me.Tag
            Case Is = "Add"
                If Me.RBAssignDriveLetter.Checked Then
                    Dim s As Integer = EzUtilities.Utilities.DiskManager.DLEdit(0, CBAvalibleDriveLetters.Text, VolumeInfo.DeviceName)
                    If s <> 0 Then MsgBox("The drive letter could not be assigned.") : Exit Sub
                End If
            Case Is = "Change"
                ' The current letter is removed before the new one is assigned. If the new one
                ' cannot be assigned (none picked, or the call fails), the old one is given back.
                Dim h As Integer = EzUtilities.Utilities.DiskManager.DLEdit(1, VolumeInfo.DriveLetter, VolumeInfo.DeviceName)
                If Me.RBAssignDriveLetter.Checked Then
                    Dim j As Integer = EzUtilities.Utilities.DiskManager.DLEdit(0, CBAvalibleDriveLetters.Text, VolumeInfo.DeviceName)
                    If j <> 0 Then
                        EzUtilities.Utilities.DiskManager.DLEdit(0, VolumeInfo.DriveLetter, VolumeInfo.DeviceName)
                        MsgBox("The drive letter could not be assigned.") : Exit Sub
                    End If
                End If
        End Select

        ' Setting DialogResult closes the modal form and is what ShowDialog returns; a failed
        ' assign above leaves it unset, so the dialog stays open for another choice or Cancel. A
        ' Tag other than Add or Change makes no call but still returns OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
