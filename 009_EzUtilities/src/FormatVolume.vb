Imports EzUtilities.Utilities
Imports System.ComponentModel
Imports System.Threading

Public Class FormatVolume
    Public VolumeInfo As Volume
    Private WithEvents MessageQueueWorker As BackgroundWorker

    Public Function SelectedVolumeFormat(ByRef Volume As Utilities.Volume) As DialogResult
        ' DriveLetter needs at least two characters; "C:\" becomes "C:".
        Text = "Format " & Volume.DriveLetter.Substring(0, 2)
        CBSystemType.Items.Clear()
        CBSystemType.Items.Add("NTFS")
        CBSystemType.Items.Add("FAT32")
        CBSystemType.SelectedIndex = 0
        ' Reset on every call so a /Q from an earlier run is not carried over.
        Volume.FormatStyle = ""

        If ShowDialog() = Windows.Forms.DialogResult.OK Then


            ' MsgBox returns MsgBoxResult; OK and Cancel have the same values, 1 and 2, as the
            ' DialogResult members compared here. Any answer but OK leaves without formatting.
            Select Case MsgBox("WARRNING: Formating will erase all data on this volume." & vbCrLf & "To format the volume, click OK. To quit Click cancel.", MsgBoxStyle.OkCancel, "Format " & VolumeInfo.DriveLetter)
                Case Windows.Forms.DialogResult.OK

                Case Windows.Forms.DialogResult.Cancel

                    Return Windows.Forms.DialogResult.Cancel
                Case Else

                    Return Windows.Forms.DialogResult.Cancel
            End Select
            Hide()
            Volume.PartionFormat = CBSystemType.Text
            Volume.Name = TBVolumeLable.Text
            If CBQuickFormat.Checked Then Volume.FormatStyle = "/Q"
            ' RunWorkerAsync throws if the worker is already busy.
            FormatingVolume.RunWorkerAsync(Volume)

            ' This loop keeps the UI thread pumping messages until the worker finishes, so this
            ' function returns only after format.com has ended.
            Do Until FormatingVolume.IsBusy = False
                Application.DoEvents()
            Loop
            Return Windows.Forms.DialogResult.OK

        End If
        Return Windows.Forms.DialogResult.Cancel
    End Function

 
    Private WithEvents FormatingVolume As New BackgroundWorker
    Private Sub SubFormatingVolume_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles FormatingVolume.DoWork
        Dim Volume As Volume = e.Argument
        e.Result = FormatVolume(Volume, AddressOf Me.FormatingVolumeProgress)
    End Sub
    Private Sub SubFormatingVolume_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles FormatingVolume.RunWorkerCompleted
        If e.Error IsNot Nothing OrElse CType(e.Result, ReturnCodes) <> ReturnCodes.SUCCESS Then
            MsgBox("The volume could not be formatted.", MsgBoxStyle.Critical, Text)
        End If
    End Sub
    ''' <summary>
    ''' This is called on the worker thread, so any control update here needs Invoke.
    ''' </summary>
    Private Sub FormatingVolumeProgress(ByVal Perecnt As Integer)
    End Sub

    ' Receives the formatting progress in percent.
    
    Public Delegate Sub UpdateFormatProgressDlgt(ByVal percentDone As Integer)

    ' Formats a drive of any size. Note that no progress messages are
    ' sent when formatting a drive that 1GB or less, so you should
    ' display an animated graphic during this time so that it appears
    ' that something is occurring (otherwise, you'll just have a
    ' Waiting dialog up until it completes).
    Public Enum ReturnCodes As Integer
        SUCCESS = 0
        FAILURE = 1
        Cancled = 2
    End Enum
    ''' <summary>
    ''' Example: DriveLetter "E:\", PartionFormat "NTFS", Name "New Volume" and FormatStyle "/Q"
    ''' give E: /FS:NTFS /V:"New Volume" /Q /Y. Quotes are stripped from the name so it cannot close
    ''' the /V:"..." argument early.
    ''' </summary>
    Public Function FormatVolume(ByRef Volume As Utilities.Volume, ByVal progressCallback As UpdateFormatProgressDlgt) As ReturnCodes
        Using procInfo As New Process
        Dim outputStr As String = ""
        Dim line As String = ""
        Dim cutString As String
        Dim sectorSize As Long
        Dim byteswritten As Long
        Dim AddYesOption As Boolean = False
        Dim percentDone As Integer = 0
        Dim SearchString As String
        ' Build the Procinfo parameters.


        procInfo.StartInfo.Arguments = Volume.DriveLetter.Substring(0, 2) & " /FS:" & Volume.PartionFormat & " /V:""" & Replace(Volume.Name, """", "") & """ " & Volume.FormatStyle

        ' This runs on the worker thread and blocks it, so format.com does not start until the box
        ' is closed.
        MsgBox(procInfo.StartInfo.Arguments)


        ' Tell the procInfo how its to be run.
        procInfo.StartInfo.CreateNoWindow = True
        procInfo.StartInfo.FileName = "format.com"
        procInfo.StartInfo.RedirectStandardOutput = True
        ' Redirecting standard output requires UseShellExecute to be False.
        procInfo.StartInfo.UseShellExecute = False
        procInfo.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        ' While AddYesOption is False, /Y is appended to the arguments instead of "y" being
        ' written to standard input.
        If AddYesOption = True Then
            procInfo.StartInfo.RedirectStandardInput = True
        Else
            ' WinXP does not support automatic yes for Format. This
            ' is a hack workaround, and may not be completely safe.
            procInfo.StartInfo.Arguments = procInfo.StartInfo.Arguments + " /Y"
        End If

        ' Start format.com
        procInfo.Start()

        If AddYesOption = True Then
            ' Automatically answer yes since we're in non-interactive
            ' mode. If we don't do this, the format procedure will
            ' pause and wait for Y/N response.
            procInfo.StandardInput.WriteLine("y")
            procInfo.StandardInput.Close()
        End If

        ' Initialize the percent complete.
        percentDone = 0

        ' Parse the format.com output and provide meaningful messages
        ' on the UI.
        While Not procInfo.HasExited

            ' Read the console output (sequential lines only; diff
            ' formatting operations will produce varied output).
            line = procInfo.StandardOutput.ReadLine

            ' Stop reading when the output ends or an empty line comes.
            If line Is Nothing Or line = "" Then Exit While

            ' Add the line to our string variable that is collecting
            ' everything in case we want to see it later.
            outputStr = outputStr & line

            ' If the format procedure is performing a quick-format (deleting
            ' existing data before formatting the drive), output a string
            ' telling the user how much data has been cleared (overwritten).
            If sectorSize > 0 Then

                If line.IndexOf("QuickFormatting ") >= 0 Then
                    ' As bytes are written to the drive (overwritten),
                    ' count them. The line contains a string
                    ' "123M" (123 Megabytes have been quick-formatted).
                    ' Get the "123M" string and trim off the "M"
                    ' character.

                    SearchString = line.Remove(0, "QuickFormatting ".Length)
                    ' TrimEnd strips every trailing "M". For "QuickFormatting 123M", 123 * 1048576
                    ' = 128974848 bytes, which is 12 percent of 1073741824.
                    cutString = SearchString.TrimEnd("M")

                    ' Convert the number (123 in our example) to a Long,
                    ' and convert the Megabytes into bytes.
                    byteswritten = CLng(cutString) * (1024 * 1024)

                    ' Calculate the percent complete based on byteswritten
                    ' so far.
                    percentDone = CInt(byteswritten * 100L / sectorSize)

                    ' Call the external progress callback method to
                    ' display the information.
                    progressCallback(percentDone)
                End If
            End If

            ' Sleep 100 milliseconds
            Thread.Sleep(100)
        End While
        ' Read the end of the format.com output.
        outputStr = outputStr & procInfo.StandardOutput.ReadToEnd

        ' Check for successful output.
        If outputStr.IndexOf("Format complete.") >= 0 Then
            ' Success is judged only by this literal text in the output; the exit code is not
            ' checked.
            Return ReturnCodes.SUCCESS
        Else
            Return ReturnCodes.FAILURE

        End If
        End Using
    End Function

    Private Sub BOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
