' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinSchedule), which cannot be had here.
' UltraCalendarInfo keeps owners and appointments and fires their reminders; UltraMonthViewMulti is a MonthCalendar
' that marks the days with appointments.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinSchedule

    Public Enum ViewStyle
        [Default] = 0
        Standard
        Office2003
        Office2007
    End Enum

    Public Class Owner
        Public Property Key As String
        Public Property Name As String
        Public Sub New(key As String, name As String)
            Me.Key = key
            Me.Name = name
        End Sub
    End Class

    Public Class OwnersCollection
        Inherits System.Collections.ObjectModel.Collection(Of Owner)
        Public Overloads Function Add(key As String) As Owner
            Return Add(key, key)
        End Function
        Public Overloads Function Add(key As String, name As String) As Owner
            Dim o As New Owner(key, name)
            Add(o)
            Return o
        End Function
    End Class

    Public Class Reminder
        Public Property Enabled As Boolean
        ''' <summary>Minutes before the start at which the reminder falls due.</summary>
        Public Property DisplayInterval As Integer = 15
        Public Property Snoozed As Boolean
        Friend Fired As Boolean
    End Class

    Public Class AppointmentRecurrence
    End Class

    Public Class Appointment
        Public Property StartDateTime As Date
        Public Property EndDateTime As Date
        Public Property Subject As String = ""
        Public Property Description As String = ""
        Public Property Owner As New Owner("", "")
        Public Property Tag As Object
        Public Property Appearance As AppearanceBase = New Appearance
        Public ReadOnly Property Reminder As New Reminder

        Public Sub New(startDateTime As Date, endDateTime As Date)
            Me.StartDateTime = startDateTime
            Me.EndDateTime = endDateTime
        End Sub
    End Class

    Public Class AppointmentsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Appointment)
        Friend Event Changed As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As Appointment)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class CancelableAppointmentEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Appointment As Appointment
        Public Sub New(appointment As Appointment)
            Me.Appointment = appointment
        End Sub
    End Class

    Public Class Day
        Public ReadOnly Property [Date] As Date
        Public Sub New(d As Date)
            [Date] = d.Date
        End Sub
    End Class

    Public Class Year
    End Class

    ''' <summary>Owners and appointments; a reminder falls due DisplayInterval minutes before its start.</summary>
    Public Class UltraCalendarInfo
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Appointments As New AppointmentsCollection
        Public ReadOnly Property Owners As New OwnersCollection
        Public Property MaxSelectedDays As Integer
        Public Property MaxAlternateSelectedDays As Integer
        Private _min As Date = DateTimePicker.MinimumDateTime
        Private _max As Date = DateTimePicker.MaximumDateTime
        Private ReadOnly _timer As New Timer With {.Interval = 1000}

        Public Event BeforeDisplayReminderDialog As EventHandler(Of CancelableAppointmentEventArgs)
        Friend Event Changed As EventHandler

        Public Sub New()
            AddHandler _timer.Tick, AddressOf CheckReminders
            AddHandler Appointments.Changed, Sub() RaiseEvent Changed(Me, EventArgs.Empty)
            _timer.Start()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property MinDate As Date
            Get
                Return _min
            End Get
            Set(value As Date)
                _min = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return _max
            End Get
            Set(value As Date)
                _max = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Shows each reminder that has fallen due, once, unless BeforeDisplayReminderDialog cancels it.</summary>
        Private Sub CheckReminders(sender As Object, e As EventArgs)
            For Each a As Appointment In Appointments.ToArray()
                Dim r As Reminder = a.Reminder
                If Not r.Enabled OrElse r.Fired OrElse Now < a.StartDateTime.AddMinutes(-r.DisplayInterval) Then Continue For
                r.Fired = True
                Dim args As New CancelableAppointmentEventArgs(a)
                RaiseEvent BeforeDisplayReminderDialog(Me, args)
                If Not args.Cancel Then
                    _timer.Stop()
                    MessageBox.Show(a.Subject & Environment.NewLine & a.StartDateTime.ToString("g"), "Reminder")
                    _timer.Start()
                End If
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraCalendarLook
        Inherits Component
        Public Property AlternateMonthDayAppearance As AppearanceBase = New Appearance
        Public Property DayWithActivityAppearance As AppearanceBase = New Appearance
        Public Property ViewStyle As ViewStyle

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>The calendar's area on screen: the day under a point.</summary>
    Public Class MonthViewUIElement
        Inherits UIElement
        Private ReadOnly _view As UltraMonthViewMulti
        Friend Sub New(view As UltraMonthViewMulti)
            _view = view
        End Sub
        Public Overrides Function ElementFromPoint(point As Point) As UIElement
            Dim hit As MonthCalendar.HitTestInfo = _view.HitTest(point)
            If hit.HitArea <> MonthCalendar.HitArea.Date Then Return New UIElement With {.Control = _view, .Rect = _view.ClientRectangle}
            Return New UIElement With {.Control = _view, .SelectableItem = New Day(hit.Time)}
        End Function
    End Class

    ''' <summary>A month calendar; days with appointments of its CalendarInfo are drawn bold.</summary>
    Public Class UltraMonthViewMulti
        Inherits MonthCalendar
        Implements ISupportInitialize

        Public ReadOnly Property UIElement As MonthViewUIElement
        Public Property CalendarLook As UltraCalendarLook
        Public Property AllowWeekSelection As Boolean
        Public Property BorderStyle As UIElementBorderStyle
        Public Property BorderStyleCalendar As UIElementBorderStyle
        Public Property BorderStyleDay As UIElementBorderStyle
        Public Property BorderStyleMonthHeader As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property TrailingDaysVisible As Boolean = True
        Public Property UseOsThemes As DefaultableBoolean
        Private _info As UltraCalendarInfo

        Public Sub New()
            UIElement = New MonthViewUIElement(Me)
            OnFontChanged(EventArgs.Empty)
        End Sub

        ''' <summary>Mono 6.8 makes a day's cell Font.Height high and draws no day whose line is higher (none at 8.25 or 9 pt):
        ''' the view takes the largest size, down from its font's, whose line fits.</summary>
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            Dim f As Font = Font
            Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                While f.Size > 1 AndAlso g.MeasureString("28", f, 100, StringFormat.GenericTypographic).Height > f.Height
                    f = New Font(f.FontFamily, f.Size - 0.25F, f.Style)
                End While
            End Using
            If f IsNot Font Then Font = f Else MyBase.OnFontChanged(e)
        End Sub

        Public Property CalendarInfo As UltraCalendarInfo
            Get
                Return _info
            End Get
            Set(value As UltraCalendarInfo)
                If _info IsNot Nothing Then RemoveHandler _info.Changed, AddressOf InfoChanged
                _info = value
                If _info IsNot Nothing Then AddHandler _info.Changed, AddressOf InfoChanged
                InfoChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub InfoChanged(sender As Object, e As EventArgs)
            If _info Is Nothing Then Return
            MaxSelectionCount = Math.Max(1, _info.MaxSelectedDays)
            MinDate = DateTimePicker.MinimumDateTime
            MaxDate = If(_info.MaxDate > DateTimePicker.MaximumDateTime, DateTimePicker.MaximumDateTime, _info.MaxDate)
            MinDate = If(_info.MinDate < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, _info.MinDate)
            BoldedDates = _info.Appointments.Select(Function(a) a.StartDateTime.Date).ToArray()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
