' Opens the utility editor when the program gets no arguments, or once for each "none" argument;
' any other argument is ignored.
Imports System.Console
Imports Microsoft.Win32
Imports System.Security.Permissions

Module Module1

    ''' <summary>
    ''' Windows Forms and COM-based UI need the main thread in a single-threaded apartment.
    ''' </summary>
    <STAThread()>
    Sub Main()
        Dim cmd As String() = System.Environment.GetCommandLineArgs()

        If cmd.Length = 1 Then
            ' Command line includes the application name so just load the main form
            Dim utilityFunctions As New EzUtilities.Functions
            EzUtilities.Functions.StartUtilityEditor()
        ElseIf cmd.Length > 1 Then
            ' The loop also checks element 0, the program path, and calls StartUtilityEditor once
            ' per match.
            For Each str As String In cmd
                Select Case str
                    Case "none"
                        Dim utilityFunctions As New EzUtilities.Functions
                        EzUtilities.Functions.StartUtilityEditor()
                        ' Open the editor
                    Case "bcdedit"
                End Select
            Next
        End If

    End Sub

End Module
