''' <summary>
''' Shows a notification window that starts just below the bottom-right corner of the primary
''' screen, slides up into view, and slides back down and closes when either close control is
''' clicked. DisplayMessage fills in the title, body and optional link, then animates the window
''' upward. The field _TargetY is shared by the two slide loops. PositionWindow must run before
''' FadeUp so that the resting height is already set, and each close handler resets the field to the
''' screen bottom before FadeDown runs.
''' </summary>
Public Class EzMessageQueueForm
    ''' <summary>
    ''' Y coordinate where the current slide stops: the resting height while sliding up, the screen
    ''' height while sliding down.
    ''' </summary>
    Private _TargetY As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub DisplayMessage(ByVal title As String, ByVal body As String, Optional ByVal url As String = "")
        PositionWindow()
        Me.Show()
        Me.BringToFront()

        lblHeader.Text = title
        lblBody.Text = body
        lnkMoreInformation.Text = url
        ' The link label and its caption are hidden only when no URL is passed.
        If url = String.Empty Then
            lblMoreInformation.Visible = False
            lnkMoreInformation.Visible = False
        End If
        System.Threading.Thread.Sleep(25)

        FadeUp()
    End Sub

    Private Sub FadeUp()
        Dim _Location As New Point
        Control.CheckForIllegalCrossThreadCalls = False

        ' Moves 10 pixels every 25 ms until the window reaches or passes _TargetY.
        Do While Me.Location.Y > _TargetY
            _Location.X = Me.Location.X
            _Location.Y = Me.Location.Y - 10
            Me.Location = _Location
            Me.BringToFront()
            Me.Refresh()
            System.Threading.Thread.Sleep(25)
        Loop
    End Sub

    Private Sub FadeDown()
        Dim _Location As New Point
        Control.CheckForIllegalCrossThreadCalls = False

        Do While Me.Location.Y < _TargetY
            _Location.X = Me.Location.X
            _Location.Y = Me.Location.Y + 10
            Me.Location = _Location
            Me.BringToFront()
            System.Threading.Thread.Sleep(25)
        Loop

        Me.Close()
    End Sub

    Private Sub PositionWindow()
        Dim _Location As New Point

        _Location.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        _Location.Y = Screen.PrimaryScreen.Bounds.Height
        ' For example, a screen height of 1080 and a form height of 200 give a resting Y of 830,
        ' which is 50 pixels above the bottom edge.
        _TargetY = Screen.PrimaryScreen.Bounds.Height - Me.Height - 50
        Me.Location = _Location
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        _TargetY = Screen.PrimaryScreen.Bounds.Height
        FadeDown()
    End Sub

    Private Sub picCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCloseButton.Click
        _TargetY = Screen.PrimaryScreen.Bounds.Height
        FadeDown()
    End Sub

    Private Sub lnkMoreInformation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMoreInformation.LinkClicked
        ' Passes the link's text as the argument to IExplore.
        System.Diagnostics.Process.Start("IExplore", lnkMoreInformation.Text)
    End Sub

End Class
