' Records search hits reported through three callbacks, one per volume view, and shows the hit
' count and progress. The cancel button sets a flag that the next callback hands back to the
' searcher.
Imports SOLROTIA.DataType
Public Class SerachEditor
    ''' <summary>
    ''' Set only by the cancel button. Nothing in this class clears it, so it stays set for any
    ''' later callback on this instance.
    ''' </summary>
    Public Cancel As Boolean = False

    ''' <summary>
    ''' CancelRequest is ByRef, so the 165 written on cancel reaches the caller.
    ''' </summary>
    Private Sub SearchInProgress_ViewInfo_0(ByVal percent As Byte, ByVal offset As UInt64, ByVal value1 As UInt64, ByRef CancelRequest As Byte)
        If Cancel = True Then
            CancelRequest = 165
        End If
        ProcessSearchResult(percent, value1, HexEditor.ViewInfo, offset)
    End Sub
    Private Sub SearchInProgress_ViewInfo_1(ByVal percent As Byte, ByVal offset As UInt64, ByVal value1 As UInt64, ByRef CancelRequest As Byte)
        If Cancel = True Then
            CancelRequest = 165
        End If
        ProcessSearchResult(percent, value1, FilesOpertaion.ViewInfo1, offset)
    End Sub
    Private Sub SearchInProgress_ViewInfo_2(ByVal percent As Byte, ByVal offset As UInt64, ByVal value1 As UInt64, ByRef CancelRequest As Byte)
        If Cancel = True Then
            CancelRequest = 165
        End If
        ProcessSearchResult(percent, value1, FilesOpertaion.ViewInfo2, offset)
    End Sub
    Private Sub ProcessSearchResult(ByVal percent As Byte, ByVal value1 As UInt64, ByRef ViewInfo As DataTypes.VolumeInformation, ByVal offset As UInt64)
        Dim PosInfo As New DataTypes.SerachItems
        PosInfo.offset = offset
        ' Each hit goes into the last entry of SerachRequest, so a request must exist before the
        ' first callback arrives.
        ViewInfo.SerachRequest(ViewInfo.SerachRequest.Count - 1).Items.Add(PosInfo)
        ' A percent above 100 is shown on the bar as 0.
        If percent > 100 Then
            percent = 0
        End If
        LblCounter.Text = ViewInfo.SerachRequest(ViewInfo.SerachRequest.Count - 1).Items.Count
        SerachProgressBar.Value = percent
        ' Lets the window repaint and take the cancel click between callbacks.
        Application.DoEvents()
    End Sub

    Private Sub UBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancel.Click
        Cancel = True
        UBCancel.Enabled = False
    End Sub
End Class
