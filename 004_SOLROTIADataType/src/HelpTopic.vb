' Displays a section of a PDF help file in an Acrobat Reader ActiveX control hosted on a new form.
' ShowHelpTopic checks for Reader and offers a download when it is absent. It then checks that the
' help file exists, builds the viewer form and jumps to the named destination given as the topic.
' ShowHelpTapic forwards only recognised request names, and failures are logged and end the call
' quietly.
Imports System.IO
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports EzMsgBox

Public Class HelpTopic
    ''' <summary>
    ''' Replaced by a new control on each ShowHelpTopic call, while earlier controls stay on their
    ''' own forms.
    ''' </summary>
    Friend WithEvents PDFcontrol As AxAcroPDFLib.AxAcroPDF
    Friend WithEvents PDF_Form As System.Windows.Forms.Form
    ''' <summary>
    ''' Topic is passed to setNamedDest, so it must match a named destination inside the PDF.
    ''' Resources must hold the control state under "PDFControl.OcxState".
    ''' </summary>
    Public Sub ShowHelpTopic(ByVal Topic As String, ByVal Resources As System.Resources.ResourceManager, ByVal owner As System.Windows.Forms.Form)

        ' An empty topic returns before the Reader and file checks.
        If Topic = "" Then
            Exit Sub
        End If

        If Not (AcroBatReaderIsInstalled()) Then

            Try
                Dim downloadAnswer As System.Windows.Forms.DialogResult
                downloadAnswer = frmEzbMsgBox.ShowEzbMsgBox("Adobe Acrobat Reader is required to view the manual. Would you like to download it now?", frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Adobe Acrobat Reader download", owner)

                ' Any other result falls through to open the viewer anyway.
                If downloadAnswer = DialogResult.No Then
                    Exit Sub
                ElseIf downloadAnswer = DialogResult.Yes Then
                    'Try to go to site     http://www.adobe.com/products/acrobat/readstep2.html
                    If IsInternetConnectionAvailable() Then
                        LaunchURL("http://www.adobe.com/products/acrobat/readstep2.html")
                    Else
                        frmEzbMsgBox.ShowEzbMsgBox("Unable to connect to the internet", frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "Adobe Acrobat Reader download", owner)
                    End If
                    ' Both Yes branches stop here, so the viewer opens only on a later request.
                    Exit Sub
                End If
            Catch ex As System.Exception
                WriteToLog(ex.Message)
                Exit Sub
            End Try

        End If

        If Not File.Exists(HelpTopicPath) Then
            Call frmEzbMsgBox.ShowEzbMsgBox(String.Format("Help File - {0} is missing", HelpTopicPath), frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup", Nothing)
            Exit Sub
        End If


        Dim fileName As String = HelpTopicPath
        Dim sizeScreen As System.Drawing.Size = Screen.PrimaryScreen.WorkingArea.Size
        Dim frmPDF As New System.Windows.Forms.Form
        Try
            PDFcontrol = New AxAcroPDFLib.AxAcroPDF
            PDFcontrol.Dock = DockStyle.Fill
            PDFcontrol.Enabled = True
            Dim formSize As System.Drawing.Size = owner.Size

            Dim i As Integer
            PDFcontrol.Name = "PDFControl"
            ' Reads the saved control state up to six times, with i from 0 to 5, stopping at the
            ' first non-Nothing value.
            For i = 0 To 5
                PDFcontrol.OcxState = CType(Resources.GetObject("PDFControl.OcxState"), System.Windows.Forms.AxHost.State)
                If IsNothing(PDFcontrol.OcxState) Then
                Else
                    Exit For
                End If
            Next

            Try
                frmPDF.Controls.Add(PDFcontrol)
                ' The viewer starts at the owner's horizontal centre and fills the working area to
                ' the right. For example, an owner at X=100 with width 800 gives X=500, and on a
                ' 1920-wide area a width of 1420.
                frmPDF.Location = New Point((owner.Location.X + ((formSize.Width) / 2)), 0) ' Location from top-left corner
                frmPDF.Size = New Size(sizeScreen.Width - (owner.Location.X + ((formSize.Width) / 2)), sizeScreen.Height)
                frmPDF.Show()
            Catch ex As System.Exception
                WriteToLog(Now() & "  " & ex.Message)
                Exit Sub
            End Try
            Application.DoEvents()


            ' Placement is applied again after DoEvents lets the shown form process pending
            ' messages.
            frmPDF.Location = New Point((owner.Location.X + ((formSize.Width) / 2)), 0) ' Location from top-left corner
            frmPDF.Size = New Size(sizeScreen.Width - (owner.Location.X + ((formSize.Width) / 2)), sizeScreen.Height)

            If System.IO.File.Exists(fileName) Then
                Try
                    PDFcontrol.LoadFile(fileName)
                    Application.DoEvents()
                    ' DoEvents gives the control a chance to process the load before jumping to
                    ' the destination.
                    PDFcontrol.setNamedDest(Topic)
                Catch ex As Exception
                    WriteToLog(Now() & "  " & ex.Message)
                    Exit Sub
                End Try
            End If
        Catch ex As Exception
            WriteToLog(Now() & "  " & ex.Message)
            Exit Sub
        End Try

    End Sub


    Public Sub ShowHelpTapic(ByVal RequestedFunction As String, ByVal Resources As System.Resources.ResourceManager, ByVal owner As System.Windows.Forms.Form)
        Try
            ' Only "Home Screen" is forwarded, and any other value returns without showing
            ' anything.
            Select Case RequestedFunction
                Case "Home Screen"
                    ShowHelpTopic(RequestedFunction, Resources, owner)
                    Exit Sub
            End Select
        Catch ex As Exception
            WriteToLog("Show Help Tapic ->" & ex.Message)
            Exit Sub
        End Try
    End Sub

    Public Function AcroBatReaderIsInstalled() As Boolean
        Dim rKey As RegistryKey
        ' The HKLM key's presence alone counts as installed, and its values are not read.
        rKey = Registry.LocalMachine.OpenSubKey("Software\Adobe\Acrobat Reader")
        Dim installed As Boolean = Not (rKey Is Nothing)
        ' A missing key leaves rKey as Nothing, so the key is closed only when it opened.
        If installed Then rKey.Close()
        Return installed
    End Function

End Class
