' Shows a bottom-right popup on the primary screen that slides up into view and slides down before
' closing. ShowReminder stores the rotation on the OK button's Tag, places the form just below the
' screen, and sets _TargetY; FadeUp then raises it. When "rotate now" is checked, the OK handler
' reads the Tag back and opens the swap panel, and FadeDown ends both button paths.
Imports Infragistics.Win.Misc
Imports Infragistics.Shared.Serialization
Imports Infragistics.Shared
Imports SOLROTIA.DataType

Public Class ReminderWizard
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared stop line for the slide loops: ShowReminder and PositionWindow set it before the form
    ''' rises, and FadeDown resets it to the screen height.
    ''' </summary>
    Public _TargetY As Integer
    ''' <summary>
    ''' Shows the reminder.
    ''' </summary>
    ''' <param name="Rotation">The rotation.</param>
    Public Function ShowReminder(ByVal Rotation As DataTypes.DayDriveRotation) As DialogResult
        Dim P As New Point
        Me.UBRotationReminderOK.Tag = Rotation
        LBRotationReminder.Text = String.Format("It is time to rotate your {0} drive", Rotation.WeekDay)
        ' Starts right-aligned and just off the bottom edge. For a 1920x1080 screen and a 300x200
        ' form, this gives a start of (1620,1080) and a target of 1080-200-24=856.
        P.X = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width
        P.Y = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Me.ControlBox = True
        _TargetY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 24
        Me.Location = P

        Me.Text = "Rotation Reminder"
        Me.PanelRotationReminder.BringToFront()
        Me.Show()
        Me.FadeUp()
        Return Windows.Forms.DialogResult.OK
    End Function
    Private Sub FadeUp()
        Dim P As New Point
        ' Moves 10 px every 25 ms and checks only before each step, so the 856 example takes 23
        ' steps and stops at 850.
        While Me.Location.Y > _TargetY
            P.X = Me.Location.X
            P.Y = Me.Location.Y - 10
            Me.Location = P
            Me.BringToFront()
            ' Refresh repaints at once, because Sleep keeps the thread from handling paint
            ' messages between steps.
            Me.Refresh()
            Threading.Thread.Sleep(25)
        End While
    End Sub
    Private Sub FadeDown()
        Dim P As New Point
        _TargetY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Me.TopMost = False
        While Me.Location.Y < _TargetY
            P.X = Me.Location.X
            P.Y = Me.Location.Y + 10
            Me.Location = P
            Me.BringToFront()
            Threading.Thread.Sleep(25)
        End While
        ' Close runs only after the form is fully below the screen bottom.
        Me.Close()
    End Sub

    Private Sub PositionWindow()
        Dim P As New Point
        P.X = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width
        P.Y = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        _TargetY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 50
        Me.Location = P
    End Sub

    Private Sub CloseForm()
        _TargetY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        FadeDown()
    End Sub

    Private Sub ReminderWizardContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub UBCancelRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancelRotation.Click
        Me.FadeDown()
    End Sub

    Private Sub RBRotationReminder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRotationReminder.CheckedChanged
        ' The minutes input is usable only while this option is checked.
        Me.NdReminderInMintutes.Enabled = RBRotationReminder.Checked
    End Sub

    Private Sub UBRotationReminderOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBRotationReminderOK.Click
        ' Relies on ShowReminder having put the rotation in Tag first.
        Dim DayDriveRotation As DataTypes.DayDriveRotation = Me.UBRotationReminderOK.Tag

        If RBRotateNow.Checked Then

            Dim EzBackupSwap As New EzBackupSwap
            ' Loads the configuration into the global info before the swap panel receives it along
            ' with the rotation's ID. If "rotate now" is not checked, nothing runs and the form
            ' stays open.
            ConfigurationSetting.Load(Globals.CurrentEzBackupInfo_A)
            EzBackupSwap.LoadSwapPanel(Globals.CurrentEzBackupInfo_A, "Rotation Editor", DayDriveRotation.ID)
            Me.FadeDown()
        End If
    End Sub
End Class
