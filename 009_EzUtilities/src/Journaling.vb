' Builds a calendar view of journaling restore points from the folder named in
' My.Settings.JournalingFolder. On load, each subfolder whose path contains a dash becomes a
' RestorePoint in RestorePoints and an appointment on UCalendarRestoerPointInfo. The calendar's
' range is then limited to the earliest and latest point. Clicking a day in UltraMonthViewMulti1
' stores that date in the control's Tag and fills CBFileName with the subfolder names of that
' day's points. Selecting an entry there reads the Tag back and lists the day's points in
' CBRestorePointDate and LBSelectedDateRestorePointsList, with UserSelectedDate kept in the same
' order.
Imports System.IO

Public Class Journaling


    ''' <summary>
    ''' Value type holding one restore point; because it is a Structure, items read from
    ''' RestorePoints are copies, so a changed item must be written back into the list to take
    ''' effect.
    ''' </summary>
    Public Structure RestorePoint

        Private _Type As String
        ''' <summary>
        ''' _Date backs RestoreDate and _Time backs Time; the loader below fills only RestoreDate,
        ''' which carries both the date and the time of day.
        ''' </summary>
        Private _Date As DateTime
        Private _Time As DateTime


        Private _Path As String
        Private _RestorePointPath As String
        Private _IncrementalDataPath As String
        Private _Index As Integer
        Private _Description As String
        Private _JobList As String
        Private _Userid As String
        Private _Computerid As String
        Private _UserIdPath As String
        Private _VhdFilesPath As String
        ''' <summary>
        ''' These two fields are public and also wrapped by Volumes and ImagePath, so both routes
        ''' reach the same value.
        ''' </summary>
        Public _Volumes As String
        Public _ImagePath As String
        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal value As String)
                _Type = value
            End Set
        End Property

        Public Property RestoreDate() As DateTime
            Get
                Return _Date
            End Get
            Set(ByVal value As DateTime)
                _Date = value
            End Set
        End Property
     
        Public Property Time() As DateTime
            Get
                Return _Time
            End Get
            Set(ByVal value As DateTime)
                _Time = value
            End Set
        End Property


        Public Property Path() As String
            Get
                Return _Path
            End Get
            Set(ByVal value As String)
                _Path = value
            End Set
        End Property
        Public Property RestorePointPath() As String
            Get
                Return _RestorePointPath
            End Get
            Set(ByVal value As String)
                _RestorePointPath = value
            End Set
        End Property
        Public Property ImagePath() As String
            Get
                Return _ImagePath
            End Get
            Set(ByVal value As String)
                _ImagePath = value
            End Set
        End Property
        Public Property IncrementalDataPath() As String
            Get
                Return _IncrementalDataPath
            End Get
            Set(ByVal value As String)
                _IncrementalDataPath = value
            End Set
        End Property

        Public Property Index() As Integer
            Get
                Return _Index
            End Get
            Set(ByVal value As Integer)
                _Index = value
            End Set
        End Property


        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        Public Property JobList() As String
            Get
                Return _JobList
            End Get
            Set(ByVal value As String)
                _JobList = value
            End Set
        End Property
        Public Property User() As String
            Get
                Return _Userid
            End Get
            Set(ByVal value As String)
                _Userid = value
            End Set
        End Property
        Public Property CumputerID() As String
            Get
                Return _Computerid
            End Get
            Set(ByVal value As String)
                _Computerid = value
            End Set
        End Property
        Public Property UseridPath() As String
            Get
                Return _UserIdPath
            End Get
            Set(ByVal value As String)
                _UserIdPath = value
            End Set
        End Property
        Public Property VhdFilesPath() As String
            Get
                Return _VhdFilesPath
            End Get
            Set(ByVal value As String)
                _VhdFilesPath = value
            End Set
        End Property
        Public Property Volumes() As String
            Get
                Return _Volumes
            End Get
            Set(ByVal value As String)
                _Volumes = value
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Filled by LoadJournalingDates in folder-enumeration order; Index records each point's
    ''' position here.
    ''' </summary>
    Public RestorePoints As New List(Of RestorePoint)
    ''' <summary>
    ''' Points on the chosen day, rebuilt by CBFileName_SelectedIndexChanged in the same order as
    ''' the strings shown in CBRestorePointDate, so one index maps to the same point in both.
    ''' </summary>
    Public UserSelectedDate As New List(Of RestorePoint)

    Private Sub Journaling_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim JornalingPath As String = My.Settings.JournalingFolder
        ' Marks and appointments are cleared before loading so the views show only points found in
        ' the folder now.
        MonthCalendar.RemoveAllBoldedDates()
        UCalendarRestoerPointInfo.Appointments.Clear()
        LoadJournalingDates(JornalingPath)

    End Sub

    Private Sub LoadJournalingDates(ByVal JornalingPath As String)
        Dim index As Integer = 0
        Dim dirdatetime() As String
        Dim dirstring, currentdirstring As String
        ' A missing journaling folder leaves RestorePoints empty and the calendar range unchanged.
        If Not Directory.Exists(JornalingPath) Then Exit Sub
        For Each currentdirstring In Directory.GetDirectories(JornalingPath)
            ' The dash test runs on the full path, so a dash anywhere in the parent path admits
            ' every subfolder.
            If currentdirstring.Contains("-") Then
                dirstring = Path.GetFileName(currentdirstring)
                ' Expects a name made of a date part, a space, and a time part written with
                ' dashes, so dirdatetime(1) exists; a time part 14-30-05 becomes 14:30:05, is
                ' joined to the date part with two spaces, and Convert.ToDateTime parses the
                ' result with the current culture.
                dirdatetime = dirstring.Split(" "c)
                dirstring = dirdatetime(1).Replace("-", ":")
                dirstring = dirdatetime(0) & "  " & dirstring
                Dim RestorePoint As New RestorePoint
                RestorePoint.RestoreDate = Convert.ToDateTime(dirstring)
                RestorePoint.Path = currentdirstring
                ' Index counts only accepted folders, so it matches the point's position in
                ' RestorePoints when the list starts empty.
                RestorePoint.Index = index
                RestorePoints.Add(RestorePoint)
                index += 1


                ' Each point appears as a five-minute appointment starting at its timestamp.
                Dim Appointment As New Infragistics.Win.UltraWinSchedule.Appointment(RestorePoint.RestoreDate, RestorePoint.RestoreDate.AddMinutes(5))
                UCalendarRestoerPointInfo.Appointments.Add(Appointment)

            End If
        Next
        If RestorePoints.Count = 0 Then Exit Sub
        ' Both bounds start at the first point and widen, since enumeration order need not follow
        ' the timestamps.
        Dim LastDate As Date = RestorePoints.Item(0).RestoreDate
        Dim FirstDate As Date = RestorePoints.Item(0).RestoreDate

        For Each RestorePoint As RestorePoint In RestorePoints
            Dim date2 As Date = RestorePoint.RestoreDate
            If LastDate < date2 Then LastDate = date2
            If FirstDate > date2 Then FirstDate = date2
        Next


        ' Keeps the calendar within the span from the earliest to the latest restore point.
        UCalendarRestoerPointInfo.MinDate = FirstDate
        UCalendarRestoerPointInfo.MaxDate = LastDate


    End Sub

    Private Sub UltraMonthViewMulti1_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraMonthViewMulti1.MouseDown
        Dim inCoord As New Point(e.X, e.Y)
        Dim outCoord As Point = Me.UltraMonthViewMulti1.PointToClient(Control.MousePosition)
        Dim day As Infragistics.Win.UltraWinSchedule.Day = Nothing
        Dim year As Infragistics.Win.UltraWinSchedule.Year = Nothing
        ' Hit-tests the click position to find the month-view element under the mouse.
        Dim uiElement1 As Infragistics.Win.UIElement = Me.UltraMonthViewMulti1.UIElement.ElementFromPoint(inCoord)
        Dim schedOwner As Infragistics.Win.UltraWinSchedule.Owner = Nothing
        ' When nothing is hit or the hit item is not a Day, the cast or member access throws and
        ' the click is ignored.
        Try
            day = DirectCast(uiElement1.SelectableItem, Infragistics.Win.UltraWinSchedule.Day)
        Catch ex As Exception
            Exit Sub
        End Try

       
        If day Is Nothing Then Exit Sub
        ' Lists every subfolder of every point on the clicked day; a name found under two points
        ' appears twice.
        CBFileName.Items.Clear()
        For Each currentRestorePoint As RestorePoint In RestorePoints
            If currentRestorePoint.RestoreDate.Date <> day.Date Then Continue For
            Dim dir As String
            For Each dir In Directory.GetDirectories(currentRestorePoint.Path)
                CBFileName.Items.Add(Path.GetFileName(dir))
            Next
        Next
        ' The clicked date is kept in Tag for CBFileName_SelectedIndexChanged to read.
        Me.UltraMonthViewMulti1.Tag = day.Date
        If CBFileName.Items.Count > 0 Then
            ' After Items.Clear the selection is -1, so choosing index 0 raises
            ' CBFileName_SelectedIndexChanged and refreshes the restore-point lists.
            CBFileName.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBFileName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBFileName.SelectedIndexChanged

        
        Dim ListPoint As New ArrayList
        Dim index As Integer = 0
        ' Reads back the date stored by the month-view click.
        Dim SelectedDate As Date = CDate(Me.UltraMonthViewMulti1.Tag)
        CBRestorePointDate.Enabled = False
        ListPoint.Clear()
        UserSelectedDate.Clear()
        ' DataSource is set to Nothing before Items.Clear because Items cannot be changed while a
        ' data source is bound.
        CBRestorePointDate.DataSource = Nothing
        CBRestorePointDate.Items.Clear()
        LBSelectedDateRestorePointsList.DataSource = Nothing
        LBSelectedDateRestorePointsList.Items.Clear()
        TBRestorePointDescription.Text = ""
        For Each RestorePoint As RestorePoint In RestorePoints
            If RestorePoint.RestoreDate.Date = SelectedDate.Date Then
                ' Display text is the month-day pattern, a comma and four-digit year, then the
                ' short time, all in the current culture.
                ListPoint.Add(Format(RestorePoint.RestoreDate.ToString("M") & RestorePoint.RestoreDate.ToString(", yyyy ") & RestorePoint.RestoreDate.ToShortTimeString, ""))
                ' Added in the same pass as the display string so positions in UserSelectedDate
                ' match the list entries.
                UserSelectedDate.Add(RestorePoint)
                Dim dir As String
                For Each dir In Directory.GetDirectories(RestorePoint.Path)
                    ' Only names not yet present are added, so this pass brings no new duplicates
                    ' into CBFileName.
                    If Not CBFileName.Items.Contains(Path.GetFileName(dir)) Then CBFileName.Items.Add(Path.GetFileName(dir))
                Next
            End If
        Next


        ' Both controls bind the same ArrayList, so within the form's BindingContext they share
        ' one position and a selection in one moves the other.
        LBSelectedDateRestorePointsList.DataSource = ListPoint
        CBRestorePointDate.DataSource = ListPoint
        ' Selects the first point when the day has any.
        If ListPoint.Count > 0 Then
            CBRestorePointDate.SelectedIndex = 0
        End If

    End Sub
End Class
