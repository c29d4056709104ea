Imports EzUtilities.WebServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Public Class Statistics
    Dim Users As New List(Of LogsWizard.WebServices.EzBackupUsers.Statistic)
    Public Sub ViewAllRecord(ByVal MyPath As String)
        'Add All RecordS to LIst of Dat
        Dim myUser As New LogsWizard.WebServices.EzBackupUsers.Statistic
        Dim bf As New BinaryFormatter
        bf.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(LogsWizard.WebServices.EzBackupUsers.Statistic))
        CBUserID.Items.Clear()
        CBStatisticDate.Items.Clear()
        Users.Clear()
        Dim failedFiles As New List(Of String)
        For Each strFile As String In Directory.GetFiles(MyPath)
            ' The match ignores case and only needs the name to contain "statistics.dat", so
            ' "U42_Statistics.dat" is read while a ".dat" file with another name is skipped.
            If strFile.ToLower.Contains("statistics.dat") Then
                Try
                    ' Opening with FileShare.ReadWrite lets a file still be read while another
                    ' process has it open for writing.
                    Using fs As FileStream = New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        myUser = bf.Deserialize(fs)
                        fs.Close()
                    End Using
                    Dim fileNames() As String = Path.GetFileName(strFile).Split("_")
                    ' The user id comes from the text before the first underscore and overrides
                    ' whatever UserId was stored in the file, so "u42_statistics.dat" gives "u42".
                    ' A name with no underscore gives the whole file name.
                    myUser.UserId = fileNames(0)
                    Users.Add(myUser)
                Catch ex As Exception
                    ' A failing file is only noted here, so the remaining files are still read,
                    ' and all failures are reported in one message after the loop.
                    failedFiles.Add(Path.GetFileName(strFile))
                End Try
            End If
        Next
        If failedFiles.Count > 0 Then
            Windows.Forms.MessageBox.Show("The following statistics files could not be read:" & Environment.NewLine & String.Join(Environment.NewLine, failedFiles.ToArray()))
        End If
        For Each User As LogsWizard.WebServices.EzBackupUsers.Statistic In Users
            If Not User.UserId = "" Then
                CBUserID.Items.Add(User.UserId)
            End If
        Next
        If CBUserID.Items.Count > 0 Then
            ' The combo was cleared above, so moving to index 0 raises
            ' CBUserID_SelectedIndexChanged, which fills the user fields and the date list.
            CBUserID.SelectedIndex = 0
        End If
        ' ShowDialog is modal, so this method does not return until the form is closed.
        Me.ShowDialog()
    End Sub
    Public Sub ViewCurrectRecord(ByVal RecordPath As String)
        Dim PathParts() As String
        Dim myObject As New LogsWizard.WebServices.EzBackupUsers.Statistic
        Dim oWebService As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        Dim results As Boolean = oWebService.GetStatisticRecord(RecordPath, myObject)
        Users.Clear()
        ' RecordPath needs at least one underscore, because PathParts(1) is read below.
        ' "u42_week1" gives "u42" for the user combo and "week1" for the date combo.
        PathParts = RecordPath.Split("_")

        CBUserID.Enabled = False
        CBUserID.Text = PathParts(0)
        CBStatisticDate.Enabled = False
        CBStatisticDate.Text = PathParts(1)
        Users.Add(myObject)
        ' A detail that fails to become a row is skipped silently, and the loop goes on with the
        ' next one.
        For Each MyDetail As LogsWizard.WebServices.EzBackupUsers.Detail In myObject.Details
            Try
                Dim Newrow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
                Newrow = UDSStatistics.Rows.Add()
                Newrow("Time") = MyDetail.Time
                Newrow("Backup Type") = MyDetail.Type
                Newrow("Source Drive ID") = MyDetail.SourceID
                Newrow("Target Drive ID") = MyDetail.TargetID
            Catch ex As Exception

            End Try

        Next
        For Each User As LogsWizard.WebServices.EzBackupUsers.Statistic In Users
            If Not User.UserId = "" Then
                CBUserID.Items.Add(User.UserId)
            End If
        Next
        If CBUserID.Items.Count > 0 Then
            ' If the user id is not empty, this selection runs CBUserID_SelectedIndexChanged,
            ' which re-enables the date combo when details exist and, through the date handler,
            ' clears the rows added above and rebuilds them with "Count" and "#" as well.
            CBUserID.SelectedIndex = 0
        End If
        ' Show is not modal, so control returns to the caller at once.
        Me.Show()
    End Sub
    Private Sub CBUserID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBUserID.SelectedIndexChanged
        CBStatisticDate.Items.Clear()
        ' The record is taken from Users at the same position as the selected combo item.
        TBUserName.Text = Users(CBUserID.SelectedIndex).UserName
        TBEmail.Text = Users(CBUserID.SelectedIndex).UserEmail
        TBUserName.Text = Users(CBUserID.SelectedIndex).UserName
        TBIntilizationTime.Text = Users(CBUserID.SelectedIndex).InstallTime
        For Each MyDetail As LogsWizard.WebServices.EzBackupUsers.Detail In Users(CBUserID.SelectedIndex).Details
            CBStatisticDate.Items.Add(MyDetail.Time)
        Next
        ' The date combo is enabled only when the user has details, and selecting its first item
        ' fills the grid through CBStatisticDate_SelectedIndexChanged.
        If CBStatisticDate.Items.Count > 0 Then
            CBStatisticDate.Enabled = True

            CBStatisticDate.SelectedIndex = 0
        Else
            CBStatisticDate.Enabled = False

        End If
    End Sub

    Private Sub CBStatisticDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBStatisticDate.SelectedIndexChanged
        UDSStatistics.Rows.Clear()
        ' The rows come from all Details of the selected user, not only from the date that was
        ' picked.
        For Each MyDetail As LogsWizard.WebServices.EzBackupUsers.Detail In Users(CBUserID.SelectedIndex).Details
            Try
                Dim Newrow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing

                Newrow = UDSStatistics.Rows.Add()
                Newrow("Time") = MyDetail.Time
                Newrow("Backup Type") = MyDetail.Type
                Newrow("Source Drive ID") = MyDetail.SourceID
                Newrow("Target Drive ID") = MyDetail.TargetID
                Newrow("Count") = MyDetail.Count
                ' The row count is read after Add, so "#" numbers the rows from 1: the third row
                ' added gets 3.
                Newrow("#") = UDSStatistics.Rows.Count
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' One chosen file is appended to Users and to the combo. Unlike ViewAllRecord, the user id
    ''' stored in the file is kept and not taken from the file name.
    ''' </summary>
    Private Sub ButtonLoadStatistic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadStatistic.Click
        'Add All RecordS to LIst of Dat
        Dim myUser As New LogsWizard.WebServices.EzBackupUsers.Statistic
        Dim bf As New BinaryFormatter
        bf.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(LogsWizard.WebServices.EzBackupUsers.Statistic))

        ' Clearing FileName stops the dialog from showing the previous selection.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "DAT files (*.dat)|*.dat"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Using fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    myUser = bf.Deserialize(fs)
                    fs.Close()
                End Using

                CBUserID.Items.Add(myUser.UserId)
                Users.Add(myUser)
                ' Selecting the new last item shows the loaded record at once through the user
                ' handler.
                CBUserID.SelectedIndex = Users.Count - 1

            Catch ex As Exception
                Windows.Forms.MessageBox.Show("The statistics file could not be loaded: " & ex.Message)
            End Try

        End If
    End Sub


    Private Sub ugrMainScheduls_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrMainScheduls.InitializeLayout
        ' "#" and "Count" get fixed narrow widths. Clicking a cell selects the whole row, and
        ' columns cannot be moved or swapped.
        e.Layout.Bands(0).Columns("#").MaxWidth = 30
        e.Layout.Bands(0).Columns("Count").Width = 50
        e.Layout.Bands(0).Columns("Time").Width = 100
        e.Layout.Bands(0).Columns("#").LockedWidth = True
        e.Layout.Bands(0).Columns("Count").LockedWidth = True
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugrMainScheduls.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue
    End Sub
End Class
