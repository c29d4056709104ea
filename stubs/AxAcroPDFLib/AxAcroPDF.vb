' Stand-in for the Adobe Reader ActiveX control (AxAcroPDFLib.AxAcroPDF), which cannot be had
' here. It is a plain control holding only the members the callers use: LoadFile opens the file
' with the desktop's own viewer (xdg-open, or the shell on Windows) and fails quietly.
Imports System.Windows.Forms

Namespace AxAcroPDFLib

    Public Class AxAcroPDF
        Inherits Control

        ''' <summary>The saved control state; kept, as the desktop viewer has no use for it.</summary>
        Public Property OcxState As AxHost.State

        Public Function LoadFile(ByVal fileName As String) As Boolean
            Try
                If IO.Path.DirectorySeparatorChar = "\"c Then
                    Process.Start(fileName)?.Dispose()
                Else
                    Process.Start(New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False})?.Dispose()
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The desktop viewer cannot be sent to a named destination, so this does nothing.</summary>
        Public Sub setNamedDest(ByVal namedDest As String)
        End Sub
    End Class

End Namespace
