''' <summary>
''' The log-support package a user sends with his contact details (the web service's own proxy
''' classes of the same names stand in 014 and 016).
''' </summary>
Namespace WebServicesDataTypes

    <Serializable()> Public Class UserInfo
        Public FirstName As String
        Public LastName As String
        Public PhoneNumber As String
        Public EmailAddress As String
    End Class

    <Serializable()> Public Class Log
    End Class

    <Serializable()> Public Class LogSupportPackage
        Public UserInformation As UserInfo
        Public ProductName As String
        Public ProblemDescription As String
        Public Logs() As Log
    End Class

End Namespace
