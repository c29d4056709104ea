''' <summary>
''' Fixed-size window that only shows the order-ID picture stretched to fill it.
''' </summary>
Public Class regnowid

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
