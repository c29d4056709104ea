''' <summary>
''' When loaded, selects the first entry of CBSelectSequnce so an item starts selected.
''' </summary>
Public Class Sequence

    Private Sub Sequence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CBSelectSequnce.SelectedIndex = 0
    End Sub
End Class
