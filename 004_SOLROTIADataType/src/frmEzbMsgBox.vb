' Shows a custom modal message box with a title, a prompt, and a set of buttons chosen from an
' enum, and returns the pressed button as an EzbMsgBoxResult. The shared ShowEzbMsgBox and
' ShowEzbMsgBox_Countdown functions build a form and call UpdateTitle, UpdateMessage, optionally
' SetCountdown, then UpdateButtons. The order matters because the message and countdown grow the
' form before the buttons are pinned to the panel's bottom edge. Each click or timer expiry
' records its result through EzbMsgBoxDlgResult, which also sets the base DialogResult and so ends
' the modal loop. Results with no standard equivalent are mapped onto spare Windows DialogResult
' values.
Imports Infragistics.Win

Namespace Global.EzMsgBox

Partial Public Class frmEzbMsgBox
    Inherits System.Windows.Forms.Form

#Region " Win32 API "
    ''' <summary>
    ''' Declares user32 RegisterWindowMessageA, which takes an ANSI string and returns the
    ''' registered message id as an Integer.
    ''' </summary>
    Private Declare Function RegisterWindowMessage Lib "user32" Alias _
                  "RegisterWindowMessageA" (ByVal lpString As String) As Integer
#End Region
#Region " Main Code "

#Region " Q400K "
  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call


  End Sub

#End Region

#Region " EzbMsgBoxDlgResult and DialogResult properties "

  ''' <summary>
  ''' Holds the exact custom result. It stays None until the EzbMsgBoxDlgResult setter writes it, so
  ''' callers can tell whether a handler in this class chose the result.
  ''' </summary>
  Private m_EzbMsgBoxResult As EzbMsgBoxResult = EzbMsgBoxResult.None

  ''' <summary>
  ''' Writes both the base DialogResult, which closes a modal form when the mapped value isn't None,
  ''' and the unmapped custom value that callers return.
  ''' </summary>
  Public Property EzbMsgBoxDlgResult() As EzbMsgBoxResult
    Get
      Return Me.m_EzbMsgBoxResult
    End Get
    Set(ByVal Value As EzbMsgBoxResult)
      Me.DialogResult = Value
      Me.m_EzbMsgBoxResult = Value
    End Set
  End Property

  ''' <summary>
  ''' Reads back only the mapped base value, so a Never result comes back as Abort (3). This is why
  ''' callers prefer EzbMsgBoxDlgResult and use this only as a fallback.
  ''' </summary>
  Public Shadows Property DialogResult() As EzbMsgBoxResult
    Get
      Return CType(MyBase.DialogResult, EzbMsgBoxResult)
    End Get
    Set(ByVal Value As EzbMsgBoxResult)
      Try
        'First try to parse what the caller wants into every-day Windows DialogResults
        If [Enum].IsDefined(MyBase.DialogResult.GetType, CInt(Value)) Then
          ' Values 0 through 7 share their numbers with Windows.Forms.DialogResult, so they pass
          ' through unchanged. For example, Yes (6) becomes DialogResult.Yes.
          MyBase.DialogResult = CType([Enum].Parse(MyBase.DialogResult.GetType, Value), Windows.Forms.DialogResult)

          'Next, handle all the wierd Windows DialogResults
        Else
          ' Custom values borrow unused standard results so that the form still closes. YesToAll
          ' has no branch, so it lands on None and setting it alone does not end ShowDialog.
          If Value = EzbMsgBoxResult.Never Then
            MyBase.DialogResult = Windows.Forms.DialogResult.Abort

          ElseIf Value = EzbMsgBoxResult.Later Then
            MyBase.DialogResult = Windows.Forms.DialogResult.Retry

          ElseIf Value = EzbMsgBoxResult.Now Then
            MyBase.DialogResult = Windows.Forms.DialogResult.Ignore

          ElseIf Value = EzbMsgBoxResult.NoToAll Then
            MyBase.DialogResult = Windows.Forms.DialogResult.Cancel
          Else
            MyBase.DialogResult = Windows.Forms.DialogResult.None
          End If
        End If

      Catch ex As Exception
        ' Any failure in the conversion leaves the form's result at None rather than raising.
        MyBase.DialogResult = Windows.Forms.DialogResult.None
      End Try
    End Set
  End Property
#End Region

#Region " Constructor and Constant Location Data "

  'Locations for 1 through 4 buttons
  '  where the first array index is the number of buttons minus 1,
  '    and the second array index is the nth button minus 1
  Protected Shared Slot1Of1 As Point
  Protected Shared Slot1Of2 As Point
  Protected Shared Slot2Of2 As Point
  Protected Shared Slot1Of3 As Point
  Protected Shared Slot2Of3 As Point
  Protected Shared Slot3Of3 As Point
  Protected Shared Slot1Of4 As Point
  Protected Shared Slot2Of4 As Point
  Protected Shared Slot3Of4 As Point
  Protected Shared Slot4Of4 As Point
  Protected Shared LocationTable()() As Point

  ''' <summary>
  ''' Fills the lookup as LocationTable(buttonCount - 1)(buttonIndex). For example, the second of
  ''' three buttons is LocationTable(2)(1) = (143, 43), the same X as a lone button. The Y of 43 is
  ''' replaced later by AddButtons.
  ''' </summary>
  Shared Sub New()
    Slot1Of1 = New Point(143, 43)
    Slot1Of2 = New Point(91, 43) : Slot2Of2 = New Point(196, 43)
    Slot1Of3 = New Point(37, 43) : Slot2Of3 = New Point(143, 43) : Slot3Of3 = New Point(249, 43)
    Slot1Of4 = New Point(6, 43) : Slot2Of4 = New Point(97, 43) : Slot3Of4 = New Point(188, 43) : Slot4Of4 = New Point(279, 43)
    LocationTable = New Point()() {New Point() {Slot1Of1}, New Point() {Slot1Of2, Slot2Of2}, _
                                   New Point() {Slot1Of3, Slot2Of3, Slot3Of3}, New Point() {Slot1Of4, Slot2Of4, Slot3Of4, Slot4Of4}}
  End Sub


  ''' <summary>
  ''' The grab point inside the form's client area, captured on MouseDown and subtracted from the
  ''' cursor position while dragging.
  ''' </summary>
  Private mouse_offset As Point

  Private countdown_msg As String
  ''' <summary>
  ''' Counts down once per timer tick; when it drops below zero, the box closes with
  ''' countdown_default_result.
  ''' </summary>
  Private countdown_remaining_secs As Integer
  Private countdown_default_result As EzbMsgBoxResult
#End Region

#Region " Enums "

  ''' <summary>
  ''' Custom members of both enums start at this value, so they stay clear of the MsgBoxStyle and
  ''' MsgBoxResult numbers.
  ''' </summary>
  Private Const BeginEzbMsgBoxEnumValues As Integer = 200

  Public Enum EzbMsgBoxButtons
    ''' <summary>
    ''' OK, OKOnly and Okey share one value, so Case OK in UpdateButtons handles all three.
    ''' </summary>
    OK = MsgBoxStyle.OkOnly
    OKOnly = OK
    Okey = OK
    OKCancel = MsgBoxStyle.OkCancel
    AbortRetryIgnore = MsgBoxStyle.AbortRetryIgnore
    YesNoCancel = MsgBoxStyle.YesNoCancel
    YesNo = MsgBoxStyle.YesNo
    Yes_No = YesNo
    RetryCancel = MsgBoxStyle.RetryCancel
    NeverLaterNow = 200
    ConfirmOverwrite = 201
  End Enum

  Public Enum EzbMsgBoxResult
    None = 0
    ''' <summary>
    ''' Values 1 to 7 must keep matching MsgBoxResult and DialogResult numerically, because the
    ''' DialogResult setter converts them by number.
    ''' </summary>
    OK = MsgBoxResult.Ok
    Cancel = MsgBoxResult.Cancel
    Abort = MsgBoxResult.Abort
    Retry = MsgBoxResult.Retry
    Ignore = MsgBoxResult.Ignore
    Yes = MsgBoxResult.Yes
    No = MsgBoxResult.No
    Never = 200
    Later = 201
    Now = 202
    YesToAll = 203
    NoToAll = 204
  End Enum

  'Created to avoid the MyEzBackupLib dependency -- which contains similar enums.
  '  Therefore, do not change these enums's values

#End Region

#Region " ShowEzbMsgBox "

  Public Shared Function ShowEzbMsgBox(ByVal Prompt As String, _
                Optional ByVal Buttons As EzbMsgBoxButtons = EzbMsgBoxButtons.OK, _
                Optional ByVal Title As String = Nothing, _
                Optional ByVal Owner As Form = Nothing) As EzbMsgBoxResult


    Dim MsgBox As New frmEzbMsgBox
    ' A Nothing owner makes ShowDialog center the box on the screen instead of over the owner.
    MsgBox.mScheduling_Manager = Owner

    MsgBox.UpdateTitle(Title)
    MsgBox.UpdateMessage(Prompt)
    MsgBox.UpdateButtons(Buttons)
    ' Passing True restores a minimized owner and centers the box over it before showing.
    Dim ret_val As EzbMsgBoxResult = MsgBox.ShowDialog(True)
    ' None here means no handler in this class set the custom result, so the mapped base result is
    ' used instead.
    If ret_val = EzbMsgBoxResult.None Then ret_val = MsgBox.DialogResult
    MsgBox.Close()
    Return ret_val

  End Function


  Protected Sub UpdateTitle(ByVal Title As String)
    lblTitle.Text = "EzBackup"
    ' VB string comparison treats Nothing and "" as equal, so both leave the title as just the
    ' fixed prefix.
    If Title <> Nothing Then
      lblTitle.Text &= " - " & Title
    End If
  End Sub

  Protected Sub UpdateMessage(ByVal Prompt As String)

    'By default, the message Label can display 2 lines
    ' -if more than 2 lines, add height to the form, and message Label
    Dim longest_line As Integer
    Dim this_len As Integer
    Dim the_lines() As String
    Dim num_lines As Integer
    Dim num_newlines As Integer
    Dim num_wordbreaks As Integer
    ' Splits only on carriage returns, so Prompt must not be Nothing. Lines longer than 48
    ' characters are counted as wrapping onto extra rows.
    the_lines = Prompt.Split(New Char() {Chr(13)})
    num_lines = the_lines.Length
    For Each the_line As String In the_lines
      this_len = the_line.Length
      If this_len > 48 Then
        num_newlines += 1
        ' CInt rounds the running total half-to-even. For example, one 100-character line adds
        ' CInt(2.08) = 2 wraps, and a 72-character line adds CInt(1.5) = 2.
        num_wordbreaks = CInt(num_wordbreaks + this_len / 48)
      End If
      If this_len > longest_line Then longest_line = this_len
    Next
    If longest_line > 48 Then
      num_lines += num_wordbreaks
    End If

    ' Each row beyond the two the label fits adds 14 pixels. For example, lines of 100 and 20
    ' characters give 2 + 2 = 4 rows and 28 extra pixels for both the label and the form.
    If num_lines > 2 Then
      Dim height_offset As Integer = 14 * (num_lines - 2)
      lblMessage.Height += height_offset
      Me.IncreaseSize(height_offset)
    End If

    lblMessage.Text = Prompt

  End Sub

  Protected Sub IncreaseSize(Optional ByVal addtlHeight As Integer = 0, Optional ByVal addtlWidth As Integer = 0)

    ' A call with both sizes zero changes nothing. Negative values shrink the controls instead.
    If addtlHeight = 0 And addtlWidth = 0 Then
      Return
    End If

    Me.Height += addtlHeight
    pnlMsgBoxBg.Height += addtlHeight

    Me.Width += addtlWidth
    pnlMsgBoxBg.Width += addtlWidth
    lblMessage.Width += addtlWidth
    pnlMsgBoxTitle.Width += addtlWidth
    picMsgBoxTitle.Width += addtlWidth

    lblTitle.Width += addtlWidth
    ' The close button moves right rather than widening, so it stays at the title bar's right end.
    picCloseButton.Left += addtlWidth

  End Sub


  Protected Sub UpdateButtons(ByVal Buttons As EzbMsgBoxButtons)
    Dim ButtonList As New ArrayList()

    'First make all the buttons invisible, just in case
    btnOK.Visible = False
    btnCancel.Visible = False
    btnYes.Visible = False
    BtnNo.Visible = False
    btnYesToAll.Visible = False
    btnNoToAll.Visible = False

    ' AbortRetryIgnore and RetryCancel add no buttons, so AddButtons loops zero times and the box
    ' shows no buttons.
    Select Case Buttons

      Case EzbMsgBoxButtons.OK
        ButtonList.Add(btnOK)

      Case EzbMsgBoxButtons.OKCancel
        ButtonList.Add(btnOK)
        ButtonList.Add(btnCancel)

      Case EzbMsgBoxButtons.AbortRetryIgnore
        'not supported

      Case EzbMsgBoxButtons.YesNoCancel
        ButtonList.Add(btnYes)
        ButtonList.Add(BtnNo)
        ButtonList.Add(btnCancel)

      Case EzbMsgBoxButtons.YesNo
        ButtonList.Add(btnYes)
        ButtonList.Add(BtnNo)

      Case EzbMsgBoxButtons.RetryCancel
        'not supported

      Case EzbMsgBoxButtons.NeverLaterNow
        ButtonList.Add(btnNever_Off)
        ButtonList.Add(btnLater_Off)
        ButtonList.Add(btnNow_Off)

      Case EzbMsgBoxButtons.ConfirmOverwrite
        ButtonList.Add(btnYesToAll)
        ButtonList.Add(btnYes)
        ButtonList.Add(BtnNo)
        ButtonList.Add(btnNoToAll)

    End Select

    ' Must run after UpdateMessage and SetCountdown, because button tops are computed from the
    ' panel height those calls may increase.
    AddButtons(ButtonList)

  End Sub

  Protected Sub AddButtons(ByVal ButtonList As IList)
    Dim count As Integer = ButtonList.Count
    ' The button count picks the row of LocationTable; the four-button ConfirmOverwrite set uses
    ' the last row.
    Dim max As Integer = count - 1
    Dim the_index As Integer
    Dim this_button As Control
    For i As Integer = 1 To count
      the_index = i - 1

      this_button = DirectCast(ButtonList(the_index), Control)
      this_button.Visible = True
      this_button.Location = frmEzbMsgBox.LocationTable(max)(the_index)
      ' Pins every button 40 pixels above the panel's current bottom, overriding the table's fixed
      ' Y.
      this_button.Top = pnlMsgBoxBg.Height - 40
    Next
  End Sub
#End Region

#Region " ShowDialog "

  Protected Delegate Sub RestoreWindowStateDlgt(ByVal owner As Form)
  Protected Delegate Function ShowDialogDlgt(ByVal owner As System.Windows.Forms.IWin32Window) As DialogResult

  Private mScheduling_Manager As Form

  Protected Sub SetLocationRelativeToMainWnd()
    StartPosition = FormStartPosition.Manual
    Dim new_location As Point = Point.Empty
    ' Centers the box on the owner, then shifts it 34 pixels left and 8 down. For example, a
    ' 600x400 owner at (100, 100) and a 400x150 box give (200, 225), then (166, 233). Requires
    ' mScheduling_Manager to be set.
    new_location.Offset(mScheduling_Manager.Left, mScheduling_Manager.Top)
    new_location.Offset(mScheduling_Manager.Width \ 2 - Width \ 2, mScheduling_Manager.Height \ 2 - Height \ 2)
    new_location.Offset(-34, 8)
    Location = new_location
  End Sub

  Protected Overloads Function ShowDialog(Optional ByVal CenterOnMainWindow As Boolean = True) As EzbMsgBoxResult

    If mScheduling_Manager Is Nothing Then
      StartPosition = FormStartPosition.CenterScreen
      MyBase.ShowDialog()

    Else
      If CenterOnMainWindow Then
        'Make sure EzBackup window state is valid; possibly center over EzBackup window
        If mScheduling_Manager.InvokeRequired Then
          ' When called off the owner's thread, the owner's window state is changed on that
          ' owner's own UI thread.
          mScheduling_Manager.Invoke(New RestoreWindowStateDlgt(AddressOf RestoreWindowState), New Object() {mScheduling_Manager})
        Else
          RestoreWindowState(mScheduling_Manager)
        End If

        SetLocationRelativeToMainWnd()
      End If

      If mScheduling_Manager.InvokeRequired Then
        ' AddressOf binds to the base Form.ShowDialog(IWin32Window) overload that matches the
        ' delegate, so the modal loop runs on the owner's thread. The Integer result it returns is
        ' ignored.
        mScheduling_Manager.Invoke(New ShowDialogDlgt(AddressOf ShowDialog), New Object() {mScheduling_Manager})
      Else
        MyBase.ShowDialog(mScheduling_Manager)
      End If
    End If

    ' Stays None when a button's own DialogResult closed the box; both callers then read
    ' DialogResult instead.
    Return EzbMsgBoxDlgResult

  End Function

  ''' <summary>
  ''' Only a minimized window is changed; maximized and normal windows are left as they are.
  ''' </summary>
  Protected Sub RestoreWindowState(ByVal wnd As Form)
    If wnd.WindowState = FormWindowState.Minimized Then
      wnd.WindowState = FormWindowState.Normal
    End If
  End Sub

  'Additional ShowDialog Function for this class:
  'New arguments necessary to make the countdown work.
  '  Countdown_Prompt     = string  based on the  EzbMsgBoxResult   argument  (eg.  "Never Check for Minor Upgrade More ({0} second countdown)" )
  '  Time_Till_Close      = integer (number of seconds --  eg. 10)
  '  Default_Return_Value = EzbMsgBoxResult    (returned when the countdown runs out)
  Public Shared Function ShowEzbMsgBox_Countdown(ByVal Prompt As String, _
                ByVal Countdown_Prompt As String, _
                ByVal Time_Till_Close As Integer, _
                Optional ByVal Default_Return_Value As EzbMsgBoxResult = EzbMsgBoxResult.Cancel, _
                Optional ByVal Buttons As EzbMsgBoxButtons = EzbMsgBoxButtons.OK, _
                Optional ByVal Title As String = Nothing) As EzbMsgBoxResult


    Dim MsgBox As New frmEzbMsgBox

    MsgBox.UpdateTitle(Title)
    MsgBox.UpdateMessage(Prompt)
    MsgBox.SetCountdown(Countdown_Prompt, Time_Till_Close, Default_Return_Value)
    MsgBox.UpdateButtons(Buttons)
    ' Placed before StartCountdown so the box is positioned before the timer starts. This call
    ' reads mScheduling_Manager, which this function never assigns.
    MsgBox.SetLocationRelativeToMainWnd()
    MsgBox.StartCountdown()
    ' Passing False skips the owner restore and re-centering, keeping the location already set
    ' above.
    Dim ret_val As EzbMsgBoxResult = MsgBox.ShowDialog(False)
    ' The timer is disposed only after the modal loop returns, so no further ticks touch the
    ' closed form.
    MsgBox.msgBoxTimer.Dispose()
    If ret_val = EzbMsgBoxResult.None Then ret_val = MsgBox.DialogResult
    MsgBox.Close()
    Return ret_val

  End Function


  Protected Sub SetCountdown(ByVal msg As String, ByVal secs_till_close As Integer, ByVal return_value As EzbMsgBoxResult)
    countdown_msg = msg
    countdown_remaining_secs = secs_till_close
    countdown_default_result = return_value

    ' countdown_msg is a format string whose {0} receives the remaining seconds, for example "({0}
    ' second countdown)" with 10 shows 10.
    lblCountdown.Text = String.Format(countdown_msg, countdown_remaining_secs)
    lblCountdown.Visible = True
    ' Adds the message label's bottom edge to the label's designer Top, placing the countdown
    ' below the message text.
    lblCountdown.Top += lblMessage.Top + lblMessage.Height

    Me.IncreaseSize(lblCountdown.Height + 4)

  End Sub

  Protected Sub StartCountdown()
    ' Assigning the field attaches msgBoxTimer_Tick to the new timer through the Handles clause.
    ' The one-second interval makes each tick one counted second.
    msgBoxTimer = New Timer
    msgBoxTimer.Interval = 1000
    ' A negative start value leaves the timer stopped, so the box waits for a click.
    If countdown_remaining_secs >= 0 Then
      msgBoxTimer.Start()
    End If
  End Sub

  Protected Sub msgBoxTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles msgBoxTimer.Tick
    countdown_remaining_secs -= 1

    ' Starting from 10, the label reads 9 down to 0 across ten ticks; the eleventh tick reaches -1
    ' and closes with the default result.
    If countdown_remaining_secs < 0 Then
      Me.Hide()
      Me.EzbMsgBoxDlgResult = countdown_default_result
      Me.Close()
    End If

    lblCountdown.Text = String.Format(countdown_msg, countdown_remaining_secs)
  End Sub

#End Region

#Region " Event Procedures "
  Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNever_On.Click, btnNever_Off.Click, _
          btnLater_On.Click, btnLater_Off.Click, btnNow_On.Click, btnNow_Off.Click

    ' Only the Never, Later and Now buttons are wired to this handler, so of these branches only
    ' those three can be reached through this handler.
    If sender Is btnCancel Or sender Is btnCancel Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Cancel
    ElseIf sender Is BtnNo Or sender Is BtnNo Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.No
    ElseIf sender Is btnOK Or sender Is btnOK Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.OK
    ElseIf sender Is btnYes Or sender Is btnYes Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Yes
    ElseIf sender Is btnNever_Off Or sender Is btnNever_On Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Never
    ElseIf sender Is btnLater_Off Or sender Is btnLater_On Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Later
    ElseIf sender Is btnNow_Off Or sender Is btnNow_On Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Now
    ElseIf sender Is btnYesToAll Or sender Is btnYesToAll Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.YesToAll
    ElseIf sender Is btnNoToAll Or sender Is btnNoToAll Then
      Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.NoToAll
    End If
  End Sub
  Private Sub ButtonAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The box is hidden before the result is set, so it disappears before the modal loop ends.
    Me.Hide()

    Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.OK

    Me.Close()
  End Sub

  Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Me.Hide()

    Me.EzbMsgBoxDlgResult = EzbMsgBoxResult.Cancel

    Me.Close()
  End Sub

  Private Sub picCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCloseButton.Click
    ' Closing from the title bar's close picture reports Cancel.
    ButtonCancel_Click(sender, e)
  End Sub

  Private Sub frmEzbMsgBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMsgBoxTitle.MouseDown, lblTitle.MouseDown
    If e.Button = MouseButtons.Left Then
      Dim grabPoint As New Point(e.X, e.Y)
      ' Converts the press point from the clicked title control into form coordinates, so dragging
      ' works from either the picture or the label.
      mouse_offset = Me.PointToClient(CType(sender, Control).PointToScreen(grabPoint))
    End If
  End Sub

  Private Sub frmEzbMsgBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMsgBoxTitle.MouseMove, lblTitle.MouseMove
    If e.Button = MouseButtons.Left Then
      ' Moving the form so the cursor stays at the same grab point makes the title area act as a
      ' drag handle.
      Dim new_location As Point = MousePosition
      new_location.Offset(-mouse_offset.X, -mouse_offset.Y)
      Location = new_location
    End If
  End Sub

  Private Sub frmEzbMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    ' Font size adjustment runs at load time, after the size changes made before ShowDialog.
    Dim sdpi As New SOLROTIA.DataType.SystemDPI()
    sdpi.FontAdjustSize(Me)
  End Sub

#End Region
#End Region

End Class

End Namespace
