Imports System.IO
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType
Imports SOLROTIA
Imports System.Runtime.InteropServices
Imports Infragistics.Win

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    Private Sub TbScheduleDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbScheduleDescription.TextChanged
        Dim CurrentSchedule = New SOLROTIA.DataType.DataTypes.Schedule
        Dim ScheduleID As String
        If ugrScheduls.ActiveRow Is Nothing Then Exit Sub

        Try
            ScheduleID = CType(ugrScheduls.ActiveRow.Tag, String)
            CurrentSchedule = GetScheduleByID(ScheduleID)
        Catch ex As Exception
        End Try

        If TbScheduleDescription.Focused AndAlso CurrentSchedule.Notes <> TbScheduleDescription.Text Then
            ugrScheduls.ActiveRow.Cells.Item("Job #").Appearance.Image = My.Resources.save3
            ugrScheduls.ActiveRow.Cells.Item("Job #").Tag = True
        End If

    End Sub

    Private Sub ugrScheduls_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles ugrScheduls.BeforeRowsDeleted
        e.DisplayPromptMsg = False
    End Sub

    Public Function ReadCurrentCommpressedSchedule(ByVal FilePath As String) As DataTypes.TaskLog
        Dim BinaryFmt As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ReadFromDisk As New System.IO.FileStream(FilePath, FileMode.Open, FileAccess.ReadWrite)

        Dim SchedulesFromFile As DataTypes.TaskLog

        SchedulesFromFile = CType(BinaryFmt.Deserialize(ReadFromDisk), DataTypes.TaskLog)
        ReadFromDisk.Close()
        Return SchedulesFromFile

    End Function

    Public Function GetMySchedulesNotes(ByVal path As String) As String
        Try
            Return ReadCurrentCommpressedSchedule(path).Notes
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub Start(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, Optional ByVal CarbonCopy As Boolean = False)
        UseConfiguration(Configuration, CarbonCopy)

        Me.ShowDialog()
        Me.Text = "Scheduling Editor"
    End Sub

    Private Started As Boolean

    Private Sub UseConfiguration(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, ByVal CarbonCopy As Boolean)
        Started = True
        CurrentConfiguration = Configuration
        SourceVolumes = Configuration.SourceDrive.Volumes
        TargetVolumes = Configuration.BackupDrive.Volumes
        BackupMode = Configuration.BackupMode
        UBSelectedFiles.Enabled = False
        AlllowCarbonCopy = CarbonCopy
        IntializeSpecificBackupModeSetting()
        LoadSchedulesEditor(0)
    End Sub

    Private Sub IntializeSpecificBackupModeSetting()
        FrequencyValues.ValueListItems.Clear()
        FrequencyValues.ValueListItems.Add("Hourly")
        FrequencyValues.ValueListItems.Add("Daily")
        FrequencyValues.ValueListItems.Add("Weekly")

        BackupLocations.ValueListItems.Clear()

        Select Case BackupMode
            Case DataTypes.BackupModes.Sync
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Same.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Virtual.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Offsite.ToString)
                FrequencyValues.ValueListItems.Add("EzTouch Button Pressed")
                FrequencyValues.ValueListItems.Add("Backup Drive Connection(USB)")
            Case DataTypes.BackupModes.ShadowImage
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Virtual.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Offsite.ToString)
                BackupTypes.ValueListItems.Add("Image Backup")

            Case DataTypes.BackupModes.TimeMachine
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Virtual.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Offsite.ToString)
                FrequencyValues.ValueListItems.Add("EzTouch Button Pressed")
                FrequencyValues.ValueListItems.Add("Backup Drive Connection(USB)")
            Case DataTypes.BackupModes.VirtualMirror
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Same.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Virtual.ToString)
                BackupLocations.ValueListItems.Add(Enums.BackupLocations.Offsite.ToString)
                FrequencyValues.ValueListItems.Add("EzTouch Button Pressed")
                FrequencyValues.ValueListItems.Add("Backup Drive Connection(USB)")
        End Select
        ugrScheduls.DisplayLayout.Bands(0).Columns.Item("Backup To..").ValueList = BackupLocations
    End Sub

    Private Sub PrintSchedules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSchedules.Click
        Dim PrintDialog1 As New PrintDialog
        With PrintDialog1
            .AllowPrintToFile = True
            .AllowSelection = False
            .AllowCurrentPage = False
            .AllowSomePages = False
            If .ShowDialog = DialogResult.Cancel Then Return
        End With

        Dim colPO As New CPrintReportString.PrintOptions

        Dim colPrintStruct As New CPrintReportString.PrintGridCollection
        Dim intColCount As Integer = 0
        Dim sCell As String

        Dim CurrentDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource = ugrScheduls.DataSource

        For Each clm As UltraWinGrid.UltraGridColumn In ugrScheduls.DisplayLayout.Bands(0).Columns
            If clm.Hidden Then Continue For 'DO not include hidden column  header 
            Dim ps As New CPrintReportString.PrintStructureDataGrid
            ps.Column = intColCount
            ps.Title = clm.Header.Caption
            ps.Format = GetFormatingType(clm.DataType)
            ps.NumberDataColumnChars = clm.Header.Tag
            ps.Alignment = CPrintReportString.Align.Left
            ps.PrintColumnWidth = clm.Header.Tag

            colPrintStruct.Add(ps)
            colPO.ColHdr1 = colPO.ColHdr1 + clm.Header.Caption.PadRight(clm.Header.Tag)
        Next

        colPO.ColHdr1 = colPO.ColHdr1.Replace("Job #", "#   ")


        colPO.CharsPerLine = CPrintReportString.CharsPerLine.CPL80
        colPO.Title = "My EzBackup Schedules Report"
        colPO.PrintOrPreview = CPrintReportString.PrintPreview.Print
        colPO.Portrait = CPrintReportString.PrintOrientation.Landscape
        colPO.SubTitle = ""
        colPO.Boxed = True
        colPO.LeftMarginExtender = CPrintReportString.MarginExtender.OneHalfInch
        colPO.RightMarginExtender = CPrintReportString.MarginExtender.OneHalfInch
        colPO.TopMarginExtender = CPrintReportString.MarginExtender.OneHalfInch
        colPO.BottomMarginExtender = CPrintReportString.MarginExtender.OneHalfInch

        Dim sb As New System.Text.StringBuilder

        Dim sourceKey As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0

        For Each row As UltraWinGrid.UltraGridRow In ugrScheduls.Rows
            i = 0
            For Each cell As UltraWinGrid.UltraGridCell In row.Cells
                If cell.Column.Hidden Then Continue For 'DO not include hidden column  cell rows 

                Try
                    sCell = cell.Value

                    If cell.Column.Header.Caption = "Next Run" OrElse cell.Column.Header.Caption = "Last Run" Then
                        Dim DateValue As Date = Convert.ToDateTime(sCell)
                        sCell = DateValue.ToShortDateString & " " & DateValue.ToShortTimeString
                    End If
                Catch ex As Exception
                    sCell = ""
                End Try

                AlignAndPad(colPrintStruct.Item(i).NumberDataColumnChars, colPrintStruct.Item(i).PrintColumnWidth, colPrintStruct.Item(i).Alignment, sb, sCell)
                i += 1
            Next
            sb.Append(vbCrLf)
        Next


        CallPrintPreview(sb, colPO)
        PrintDialog1.Dispose()
    End Sub

    Public Function GetFormatingType(ByVal Type As Type) As CPrintReportString.FormatString
        Dim Result As CPrintReportString.FormatString
        Select Case Type.FullName
            Case "System.String"
                Result = CPrintReportString.FormatString.Default
            Case "System.Decimal"
                Result = CPrintReportString.FormatString.Default
            Case "System.Boolean"
                Result = CPrintReportString.FormatString.Boolean
            Case Else
                Result = CPrintReportString.FormatString.Default
        End Select
        Return Result
    End Function

    Public Sub CallPrintPreview(ByRef sb As System.Text.StringBuilder, ByRef colPO As CPrintReportString.PrintOptions)
        Dim ps As New CPrintReportString
        ps.LeftMarginExtender = colPO.LeftMarginExtender
        ps.RightMarginExtender = colPO.RightMarginExtender
        ps.TopMarginExtender = colPO.TopMarginExtender
        ps.BottomMarginExtender = colPO.BottomMarginExtender
        ps.DrawBox = colPO.Boxed
        ps.PrintOrPreview(colPO.CharsPerLine, sb.ToString, colPO.Title, colPO.SubTitle, colPO.PrintOrPreview, colPO.Portrait, colPO.ColHdr1, colPO.ColHdr2, colPO.ColHdr3, colPO.ColHdr4)
    End Sub

    Public Sub AlignAndPad(ByVal pcChars As Integer, ByVal pcWidth As Integer, ByVal Alignment As Align, ByRef sb As System.Text.StringBuilder, ByVal s As String)
        If s.Trim.Length > pcChars Then s = s.Substring(0, pcChars)
        If Alignment = Align.Right Then
            s = s.PadLeft(pcWidth)
        ElseIf Alignment = Align.Left Then
            s = s.PadRight(pcWidth)
        Else
            s = PadCenter(s, pcWidth)  'vbcrlf called by caller
        End If
        sb.Append(s)
    End Sub

    Private Function PadCenter(ByVal s As String, ByVal n As Integer) As String
        Return s.PadRight(s.Length + Math.Max(n - s.Length, 0) \ 2).PadLeft(n).Substring(0, n)
    End Function

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ShowHelpTopic("Home Screen")
    End Sub

#Region "Send EzBackup Message"

    Public Sub SendEzBackupMessage(ByVal Message As String)
        Dim msg As COPYDATASTRUCT
        Dim stringSize As Integer

        Dim LPARAM As IntPtr
        Dim hWnd As IntPtr = Me.Handle
        Dim appWindowHandle As IntPtr = FindWindow(0, "EzBackup")
        Me.Text = appWindowHandle.ToInt32.ToString
        Dim hWndAppWindow As New HandleRef(Me, appWindowHandle)
        msg.lpData = "Scheduling Editor@" + Message
        stringSize = msg.lpData.Length + 1
        msg.cbData = stringSize
        LPARAM = SendMessage(hWndAppWindow, WM_COPYDATA, hWnd, msg)

        GC.KeepAlive(Me)
    End Sub

#End Region

    Private Sub GetFileBackupAllAvalibleDriveLatters()
        Dim d As System.IO.DriveInfo
        BackupLocations.ValueListItems.Clear()
        For Each d In System.IO.DriveInfo.GetDrives()
            Try
                If d.DriveType = System.IO.DriveType.CDRom Then Continue For
                If IsThatFloopy(d) Then Continue For
                If Not d.IsReady Then Continue For
                If Not Array.IndexOf(SourceVolumes, d.Name) <> -1 Then
                    BackupLocations.ValueListItems.Add(d.Name)
                End If
            Catch ex As Exception

            End Try

        Next
        ugrScheduls.DisplayLayout.Bands(0).Columns.Item("Backup To..").ValueList = BackupLocations

    End Sub

    Private Function IsThatFloopy(ByVal drive As System.IO.DriveInfo) As Boolean
        If drive.DriveType = IO.DriveType.Removable Then
            If drive.Name = "A:\" OrElse drive.Name = "B:\" Then Return True
        End If
    End Function


    Private Sub IsEzTouchPreferanceEnabled()
        If GetCurrentPrefernceValue("Enable EzTouch Support") = False Then
            EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox(String.Format("The EzTouch support Preference must be enabled.{0}Go to Edit->Preferences to Enabled this feature", vbCrLf), EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.OKOnly, "EzBackup", Nothing)
        End If

    End Sub


    Public Function GetFTPConnection( _
                    ByVal site As String, _
                    ByVal name As String, _
                    ByVal password As String) As Boolean

        ' Get the object used to communicate with the server.
        Dim request As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create( _
            String.Format("ftp://{0}", site)), System.Net.FtpWebRequest)

        Dim response As System.Net.FtpWebResponse = Nothing

        request.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
        request.Credentials = New System.Net.NetworkCredential(name, password)

        Try
            response = CType(request.GetResponse(), System.Net.FtpWebResponse)

        Catch ex As Exception
            Return False
        End Try
        ' Get the stream used for reading the data.
        Try
            Dim responseStream As System.IO.Stream = response.GetResponseStream()
            Dim r As New System.IO.StreamReader(responseStream)
            ' Display the data received (a stream)
            Console.WriteLine(r.ReadToEnd())
            ' Display the status.
            Console.WriteLine("Download Complete, status {0}", response.StatusDescription)
            r.Close()
        Catch ex As Exception

        End Try
        response.Close()
        Return True

    End Function

    Private Sub BtnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GetFTPConnection(TBSiteIP.Text, TBAccount.Text, TBPassword.Text) Then
            MsgBox(String.Format("Connection to FTP Site {0} was verified successfully", TBSiteIP.Text))
        Else
            MsgBox(String.Format("Connection FTP Site {0} failed to verified", TBSiteIP.Text))
        End If

    End Sub

    Private Sub BtnMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Dim EzAccountManager As New EzUtilities.FTPAccountWizard
        Me.BtnEdit.Enabled = False
        Dim BackupLocation As DataType.Enums.BackupLocations = Enums.BackupLocations.Same
        Select Case If(ugrScheduls.ActiveRow Is Nothing, "", ugrScheduls.ActiveRow.Cells.Item("Backup To..").Text)
            Case DataType.Enums.BackupLocations.Virtual.ToString
                BackupLocation = Enums.BackupLocations.Virtual
            Case DataType.Enums.BackupLocations.Offsite.ToString
                BackupLocation = Enums.BackupLocations.Offsite

        End Select
        System.Windows.Forms.Application.DoEvents()
        Dim EditedFTPInfo As String = BtnEdit.Text
        Dim NewFTPAccount As UltraWinTree.UltraTreeNode = EzAccountManager.ManageAccount(CCAccounts, CurrentConfiguration, UTreeSites.ActiveNode, BackupLocation, EditedFTPInfo, "None")
        AccountLoaders(NewFTPAccount)
        Me.BtnEdit.Enabled = True


    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ugrScheduls_MouseEnterElement(ByVal sender As System.Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles ugrScheduls.MouseEnterElement
        Dim Cell As UltraWinGrid.UltraGridCell = e.Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell))
        If Cell Is Nothing Then Exit Sub
        Dim Row As UltraWinGrid.UltraGridRow = Cell.Row

        ToolTipManager.InitialDelay = 0
        Dim BackupLocationInfo As String = ""
        Select Case Cell.Column.Key
            Case "Backup To.."
                If Cell.Text = "" Then Exit Sub
                Select Case Cell.Text
                    Case Enums.BackupLocations.Same.ToString
                        Select Case CurrentConfiguration.BackupMode
                            Case DataType.GlobalModeul.BackupModes.Sync
                                BackupLocationInfo = String.Format("The Backup volume is - {0}", CurrentConfiguration.SharedVolume)
                            Case DataType.GlobalModeul.BackupModes.IncrementalImage
                                BackupLocationInfo = String.Format("The Incremental Backup volume is - {0}", CurrentConfiguration.IncrementalVolume.DriveLetter)
                            Case DataType.GlobalModeul.BackupModes.ShadowImage
                                BackupLocationInfo = String.Format("Syncronizing Drive - {0}", CurrentConfiguration.BackupDrive.ToString)
                            Case DataType.GlobalModeul.BackupModes.TimeMachine
                                BackupLocationInfo = String.Format("Imaging to Drive - {0}", CurrentConfiguration.BackupDrive.ToString)

                        End Select

                    Case Enums.BackupLocations.Virtual.ToString
                        BackupLocationInfo = String.Format("The Backup volume is - {0}", GetOtherVolumeInfo(CType(Row.Tag, String)))
                    Case Enums.BackupLocations.Offsite.ToString

                        BackupLocationInfo = String.Format("The Backup Site is - {0}", GetOtherOffsiteInfo)

                    Case Else
                        Exit Sub
                End Select
                ToolTipManager.SetUltraToolTip(Me.ugrScheduls, _
                            New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(BackupLocationInfo, Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.True))


            Case Else
                ToolTipManager.SetUltraToolTip(Me.ugrScheduls, Nothing)
                Exit Sub
        End Select
        ToolTipManager.ShowToolTip(Me.ugrScheduls)
    End Sub

    Private Function GetOtherVolumeInfo(ByVal ID As String) As String
        For Each s As DataTypes.Schedule In Schedules
            If s.ID = ID Then
                Return s.FTPAccount.Volume
            End If
        Next
        Return "Un-Known"
    End Function

    Private Function GetOtherOffsiteInfo() As String
        For Each a As DataTypes.CCAccount In CCAccounts
            If a.SiteID = UTreeSites.Tag Then
                Return a.SiteIP
            End If
        Next

        Return "Un-Known"

    End Function


    Public Sub ShowHelpTopic(ByVal Topic As String)
        Dim ht As New DataType.HelpTopic
        Dim rm As New Resources.ResourceManager(GetType(Scheduling_Manager))
        ht.ShowHelpTopic("Home Screen", rm, Me)
    End Sub


    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Select Case m.Msg
            Case WM_COPYDATA

                Dim copydata As COPYDATASTRUCT = CType(Marshal.PtrToStructure(m.LParam, GetType(COPYDATASTRUCT)), COPYDATASTRUCT)

                Dim data() As String = copydata.lpData.Split("@"c)

                Try
                    Select Case data(0)
                        Case "FTPAccountsEditor"
                            Select Case data(1)
                                Case "Update Schedules"
                                    LoadSchedulesEditor(0)
                            End Select
                            m.Result = New IntPtr(1)
                    End Select
                Catch ex As Exception

                    MsgBox("Scheduling: " + ex.Message)

                End Try

        End Select
        'Finally, make sure you call the default WndProc.

        MyBase.WndProc(m)


    End Sub

    Private Sub ugrScheduls_BeforeRowDeactivate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ugrScheduls.BeforeRowDeactivate
        Dim Row As UltraWinGrid.UltraGridRow = ugrScheduls.ActiveRow
        If Row.Cells.Item("Details").Value = "Should be saved" Then
            SaveCurrentSchedule(Row, True)
        End If
    End Sub

End Class
