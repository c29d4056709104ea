Public Class Advisory

    ''' <summary>
    ''' LBAdvisory is Nothing until InitializeComponent runs; change its text afterwards.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
