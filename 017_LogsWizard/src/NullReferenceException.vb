''' <summary>
''' Exception type derived from SystemException, with only an empty constructor.
''' </summary>
Public Class NullReferenceException
    Inherits System.SystemException
    Public Sub New()

    End Sub

End Class
