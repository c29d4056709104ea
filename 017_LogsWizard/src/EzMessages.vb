' Shows incoming web messages as a pop-up window that slides up from the bottom-right corner of
' the primary screen. ProcessMesage drops messages whose ID was already received, registers the
' rest, and either runs them at once through ProcessMessage or hands them to the shared scheduler.
' ShowMessage fills the controls, places the form just below the screen with SetWindowsProperties,
' then animates it upward with FadeUp. The link is opened only after a connectivity check passes
' and the URL is an absolute http or https address.
Imports System.Threading
Public Class EzMessages
    ''' <summary>
    ''' Imports the user32 SetForegroundWindow function under the name ActivateWindow.
    ''' </summary>
    Public Declare Ansi Function ActivateWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Vertical stop point for the slide animations; FadeUp and FadeDown each compare the form's Y
    ''' position against it.
    ''' </summary>
    Public _TargetY As Integer
    Public Sub ProcessMesage(ByRef MyMessage As SOLROTIA.DataType.DataTypes.WebMessages)
        ' Duplicate message IDs are ignored, so a message is handled at most once.
        If SOLROTIA.DataType.GlobalFunctions.IsMessageWasRecived(MyMessage.MessageID) = True Then
            Exit Sub
        End If

        ' Registering happens before dispatch, so a later copy of the same ID is dropped at the
        ' check above.
        SOLROTIA.DataType.GlobalFunctions.RegisterMessage(MyMessage)
        Select Case MyMessage.EcxectionTime
            Case SOLROTIA.DataType.DataTypes.EcxecutionSchedules.Now
                ProcessMessage(MyMessage)
            Case Else
                SOLROTIA.DataType.GlobalFunctions.MessageSechduler(MyMessage)
        End Select

    End Sub
    Public Sub ProcessMessage(ByRef MyMessage As SOLROTIA.DataType.DataTypes.WebMessages)
        Select Case MyMessage.MessageType
            Case SOLROTIA.DataType.DataTypes.MessagesTypes.InformationMessage
                ShowMessage(MyMessage)

            Case SOLROTIA.DataType.DataTypes.MessagesTypes.BackUp

            Case SOLROTIA.DataType.DataTypes.MessagesTypes.Report
                Select Case MyMessage.Style
                    Case SOLROTIA.DataType.DataTypes.StyleModes.AllWindowsCombined
                        ShowMessage(MyMessage)
                    Case SOLROTIA.DataType.DataTypes.StyleModes.PerEmployee
                        ShowMessage(MyMessage)
                End Select
        End Select
    End Sub
    Public Sub ShowMessage(ByRef MyMessage As SOLROTIA.DataType.DataTypes.WebMessages)
        Me.TBMessageBody.Text = MyMessage.Boddy
        ' Assigning Rtf replaces the plain text set on the line above.
        Me.TBMessageBody.Rtf = If(MyMessage.Rtf, "")
        Me.MessageLink.Visible = MyMessage.Link.Visble
        Me.MessageLink.Text = MyMessage.Link.text
        Me.MessageLink.Tag = MyMessage.Link.Url
        ' Keeps the whole message on the form so it can be read back later.
        Me.Tag = MyMessage
        Call SetWindowsProperties()
        Me.Show()
        Call FadeUp()

    End Sub

    Private Sub SetWindowsProperties()
        Dim StartLocation As New Point
        StartLocation.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        StartLocation.Y = Screen.PrimaryScreen.Bounds.Height
        Me.ControlBox = True
        ' The 24-pixel margin keeps the form above the bottom edge; for example, a 1080-pixel-high
        ' screen and a 200-pixel form give 1080 - 200 - 24 = 856.
        Me._TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Me.Location = StartLocation
    End Sub
    Private Sub FadeUp()
        Dim Newpoint As New Point
        ' Moves up 10 pixels every 25 ms and can pass the target; from Y 1080 with a target of 856
        ' it stops at 850 after 23 steps, about 0.6 s. The sleep blocks the calling thread for the
        ' whole slide.
        While Me.Location.Y > _TargetY
            Newpoint.X = Me.Location.X
            Newpoint.Y = Me.Location.Y - 10
            Me.Location = Newpoint

            Me.BringToFront()
            Me.Refresh()
            System.Threading.Thread.Sleep(25)

        End While
    End Sub

    Private Sub FadeDown()
        Dim Newpoint As New Point
        ' Sets the target to the screen height so the form slides fully off-screen, then closes
        ' it.
        _TargetY = Screen.PrimaryScreen.Bounds.Height
        Me.TopMost = False

        While Me.Location.Y < _TargetY
            Newpoint.X = Me.Location.X
            Newpoint.Y = Me.Location.Y + 10
            Me.Location = Newpoint
            Me.BringToFront()
            System.Threading.Thread.Sleep(25)


        End While
        Me.Close()

    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub MessageLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageLink.Click
        If IsInternetConnectionAvailable() = True Then
            LaunchURL(CStr(Me.MessageLink.Tag))
        End If

    End Sub
    Public Sub LaunchURL(ByVal url As String)
        Dim target As Uri = Nothing
        ' Only absolute http or https URLs are passed on; anything else is ignored without notice.
        If Not Uri.TryCreate(url, UriKind.Absolute, target) Then
            Exit Sub
        End If
        If target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps Then
            Exit Sub
        End If
        SOLROTIA.DataType.GlobalFunctions.LaunchURL(target.AbsoluteUri)
    End Sub
    Public Function IsInternetConnectionAvailable() As Boolean
        Dim request As System.Net.WebRequest
        Dim response As System.Net.WebResponse
        'This URL can be changed to your company's home page
        Dim uri As Uri = New Uri("http://www.google.com/")
        'HttpWebRequest
        request = System.Net.WebRequest.Create(uri)
        'set 4 sec timeout
        request.Timeout = 4000
        Try
            'HttpWebResponse
            response = request.GetResponse()

            'Close
            response.Close()
            'Set request to nothing
            request = Nothing

            'Return True for established connection
            Return True

        Catch e As Exception
            'Set request to nothing
            request = Nothing

            'Return False for No Internet connection
            Return False
        End Try

    End Function

    Private Sub EzMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Adjusts the form's font sizes for the system DPI when the form loads.
        Dim oSystemDPI As New SOLROTIA.DataType.SystemDPI
        oSystemDPI.FontAdjustSize(Me)

    End Sub
End Class
