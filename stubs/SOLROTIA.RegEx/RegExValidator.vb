' Stand-in for the maker's own SOLROTIA.RegEx library (not in the repository): the validator and
' the expression names that 017 Support.vb calls, checking with the patterns Support.vb holds.

Public Enum RegExExpressions
    E_PhoneNumber
    E_Email
End Enum

Public Class RegExValidator
    Public Shared Function IsValid(ByVal text As String, ByVal expression As RegExExpressions) As Boolean
        Dim pattern As String
        Select Case expression
            Case RegExExpressions.E_PhoneNumber
                pattern = "^(\(\d{3}\)|\d{3})[-.\s]?\d{3}[-.\s]?\d{4}$"
            Case Else
                pattern = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
        End Select
        Return System.Text.RegularExpressions.Regex.IsMatch(text, pattern)
    End Function
End Class
