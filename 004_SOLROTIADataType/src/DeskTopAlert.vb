' Shows a desktop alert for an appointment through a shared UltraDesktopAlert, building its
' caption and text as formatted markup from two shared templates. DisplayDeskAlart clears the
' alert buttons, fills a show-window info with the owner name, subject and description, attaches a
' cached notification sound stream and shows the window. The FormatLink overloads fill the
' templates' placeholders, and the two-line overload turns colors into six-digit hex. AlertControl
' must be assigned elsewhere before any alert is shown, since nothing here creates it.
Option Explicit On
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Infragistics.Win.Misc
Imports Infragistics
Imports Microsoft.Win32

Imports System.Management
Imports SOLROTIA.Win32
Imports Microsoft.SqlServer.Server

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSchedule
Public Class DeskTopAlert
    Private scheduleOwner As Owner = Nothing
    Private calendarLook As UltraCalendarLook = Nothing
    ''' <summary>
    ''' Shared by all instances, and both DisplayDeskAlart and DeskAlertAddButton use it without a
    ''' null check.
    ''' </summary>
    Public Shared AlertControl As Misc.UltraDesktopAlert
    Private Shared _notifySound As System.IO.Stream = Nothing
    ''' <summary>
    ''' Placeholder {0} takes the text and {1} the font weight word, either "bold" or "normal".
    ''' </summary>
    Private Shared ReadOnly linkFormatString As String = "<a><span style=""font-weight:{1}_x003B_"">{0}</span><br/></a>"
    ''' <summary>
    ''' Placeholders {0} and {1} are the two lines, and {2} and {3} are their six-digit hex colors.
    ''' </summary>
    Private Shared ReadOnly linkFormatStringMultiLine As String = "<a><span style=""color:_x0023_{2}_x003B__x0020_font-weight:normal_x003B_"">{0}</span><br/><span style=""color:_x0023_{3}_x003B_"">{1}</span><br/></a>"

    Public Shared Sub DisplayDeskAlart(ByVal Alert As Appointment)
        Dim LineColor1 As Color = Color.Blue
        Dim LineColor2 As Color = Color.Red
        ' Removes buttons left from an earlier alert, because the same control is reused across
        ' calls.
        AlertControl.AlertButtons.Clear()
        Dim showWindowInfo As New UltraDesktopAlertShowWindowInfo
        ' Formats the owner name with bold markup, so the caption below wraps an already
        ' formatted name inside the green template.
        showWindowInfo.Caption = FormatLink(FormatLink(Alert.Owner.Name, True), "", Color.DarkGreen, Color.DarkGreen)
        Dim CategoryName As String = Alert.Owner.Name
        showWindowInfo.Text = FormatLink(Alert.Subject, Alert.Description, LineColor1, LineColor2)
        ' Keeps the plain description with the window, free of the markup applied to Text.
        showWindowInfo.Data = Alert.Description
        showWindowInfo.Sound = NotifySound
        AlertControl.Show(showWindowInfo)
    End Sub

    Private Shared ReadOnly Property NotifySound() As System.IO.Stream
        Get
            Dim resName As String = String.Format("{0}.{1}.{2}", "EzBackup", "NOTIFY", "WAV")
            Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

            ' Builds the stream once and rewinds it on every read. Returns Nothing if no
            ' resource has exactly this name, and the lookup is case-sensitive.
            If _notifySound Is Nothing Then _notifySound = executingAssembly.GetManifestResourceStream(resName)
            If _notifySound IsNot Nothing Then _notifySound.Position = 0


            Return _notifySound
        End Get
    End Property

    ''' <summary>
    ''' Adds a named button to the shared control. Only "delete" and "dismiss" receive a tooltip, so
    ''' any other name gets none.
    ''' </summary>
    Private Sub DeskAlertAddButton(ByVal Button As String)
        Dim alertButton As Infragistics.Win.Misc.UltraDesktopAlertButton = AlertControl.AlertButtons.Add(Button)
        Select Case Button
            Case "delete"
                alertButton.ToolTipText = "Delete this Appointment"
            Case "snooze"
            Case "dismiss"
                alertButton.ToolTipText = "Dismiss this Appointment"
        End Select
    End Sub

    Public Shared Function FormatLink(ByVal text As String, ByVal bold As Boolean) As String
        Dim boldText As String = IIf(bold, "bold", "normal")
        Return String.Format(linkFormatString, text, boldText)
    End Function


    Public Shared Function FormatLink(ByVal line1Text As String, ByVal line2Text As String, ByVal line1ForeColor As Color, ByVal line2ForeColor As Color)
        Dim colorString1 As String
        Dim colorString2 As String
        ' For example, Color.Blue gives ARGB &HFF0000FF. Masking leaves &H0000FF, which formats as
        ' "0000ff", and Color.Red gives "ff0000".
        Dim rgb As Integer = line1ForeColor.ToArgb() And &HFFFFFF  'discard first byte (Alpha)
        colorString1 = rgb.ToString("x6")     'get hex string (6 characters)
        rgb = line2ForeColor.ToArgb() And &HFFFFFF  'discard first byte (Alpha)
        colorString2 = rgb.ToString("x6")     'get hex string (6 characters)
        Return String.Format(linkFormatStringMultiLine, line1Text, line2Text, colorString1, colorString2)
    End Function

End Class
