' Thrown when diskpart is unavailable. Message joins the localized resource text, a blank line and
' fixed setup instructions, so it always carries both parts.
Imports System
Imports Microsoft.VisualBasic

Namespace Utilities
Public Class DiskPartNotInstalledException
    Inherits Exception

    Public Sub New()
    End Sub


    ''' <summary>
    ''' Three numbered steps, each ended by CrLf except the last, appended after the resource
    ''' message.
    ''' </summary>
    Private Const DISKPART_INSTRUCTIONS As String = _
        "To fix this, follow these instructions now:" & ControlChars.CrLf & _
        "1. Download the DiskPart utility from the Microsoft website at " & _
            "http://download.microsoft.com/download/win2000platform/DiskPart/1.00.0.1/nt5/en-us/DiskPart_setup.exe." & ControlChars.CrLf & _
        "2. Run the DiskPart setup. This will install DiskPart on your system." & ControlChars.CrLf & _
        "3. Retry your previous operation."

    Public Overrides ReadOnly Property Message() As String
        Get
            Return AppResources.Messages.DiskPartNotInstalled & ControlChars.CrLf & ControlChars.CrLf & _
                DISKPART_INSTRUCTIONS
        End Get
    End Property


End Class
End Namespace
