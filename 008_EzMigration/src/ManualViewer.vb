''' <summary>
''' Shows the manual page whose address is set in the designer.
''' </summary>
Public Class ManualViewer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
