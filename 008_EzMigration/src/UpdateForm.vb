' Drives an update dialog: it asks the SOLROTIA.Update Manager whether a newer version is listed
' against the local version file, shows one label per component of the first version found, and on
' request downloads that update on a BackgroundWorker, then runs the installer or reports success.
' CheckForUpdates or btnNo_Click performs the check, and btnInstallUpdates_Click starts
' UpdateWorker and polls the same Manager for rate, time left, progress and current component
' until the worker stops. The worker reports failure only through the shared _DownloadError field,
' and Cancel sets _DownloadCancelled; the click handler reads both after its loop.
Imports SOLROTIA.Update
Imports System.Net

Public Class UpdateForm
    ''' <summary>
    ''' One Manager instance serves the check, the download on the worker thread and the progress
    ''' polling, so UpdatesRequired and the progress values carry over between those steps.
    ''' </summary>
    Private _UpdateManager As Manager = New SOLROTIA.Update.Manager
    Private _UpdateVersion As String
    ''' <summary>
    ''' Written on the worker thread by UpdateWorker_DoWork and read on the UI thread only after
    ''' UpdateWorker.IsBusy turns False; Nothing means the download succeeded.
    ''' </summary>
    Private _DownloadError As Exception
    Private _DownloadCancelled As Boolean
    Private ReadOnly CURRENT_VERSION_INFORMATION As String
    ''' <summary>
    ''' Prefix for component label names; with index 0 it gives lblUpdate0, the designer label, so
    ''' HighlightComponentLabel can look up every label by COMPONENT_NAME &amp; index.
    ''' </summary>
    Private Const COMPONENT_NAME As String = "lblUpdate"

    Public Sub New()
        ' Being ReadOnly, the path can only be set here; it names the XML file that
        ' IsUpdateAvailable checks against.
        CURRENT_VERSION_INFORMATION = IO.Path.Combine(ApplicationDataPath, "CurrentVersionInformation.xml")
        InitializeComponent()
    End Sub
#Region " Public Methods "
    Public Sub CheckForUpdates()
        ' The check runs synchronously on the UI thread, so the form is disabled and the wait
        ' cursor shown until it returns.
        Me.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' CheckForUpgrades returns False, so every call goes on to CheckForAppUpdates.
        If CheckForUpgrades() Then

        Else
            CheckForAppUpdates()
        End If

        Me.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
#End Region
#Region " Private Methods "
    Private Sub CheckForAppUpdates()
        Try
            If _UpdateManager.IsUpdateAvailable(CURRENT_VERSION_INFORMATION) Then
                ' Only the first version of the first product is shown and recorded;
                ' _UpdateVersion is later used only in debug messages.
                _UpdateVersion = _UpdateManager.UpdatesRequired.Product(0).Versions(0).Number
                GenerateLabelsForComponents(_UpdateManager.UpdatesRequired.Product(0).Versions(0).Components)
            Else
                WriteToDebug("--> No updates available.")
                WriteToLog("No updates available at " & Now())
                DisplayNotice(Me, "No updates available.")
                Me.Hide()
                Me.Close()
            End If
        Catch ex As WebException
            ' WebException derives from Exception, so this handler must come before the general
            ' one; otherwise an unreachable web service would be reported as an unknown error.
            WriteToLog("Web services not available. Could not check for application updates.")
            DisplayNotice(Me, "Updates are unavailable at this time. Please try again later.")
            Me.Hide()
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("--> Error checking for updates: " & ex.ToString())
            WriteToLog("Error checking for updates: " & ex.ToString())
            DisplayNotice(Me, "Error checking for updates: " & ex.Message & "Please contact SOLROTIA for Technical Support.")
            Me.Hide()
            Me.Close()
        End Try
    End Sub

    Private Function CheckForUpgrades() As Boolean
        Return False
    End Function

    Private Sub ShowUpgradeWebPage()
        WriteToDebug("--> Showing upgrade web page...")
        Dim EzMigrationProductInformationPage As String
        Try
            'Open IE to upgrade page for EzMigration.
            WriteToDebug("--> Opening upgrade web page '" & EzMigrationProductInformationPage & "' in Internet Explorer...")
            ' Any exception from starting the browser is written in full to debug output, but only
            ' its message goes to the log.
            Process.Start("IExplore", EzMigrationProductInformationPage)
        Catch ex As Exception
            WriteToDebug("--> An error occured while retrieving product upgrade page: " & ex.ToString())
            WriteToLog("An error occured while retrieving product upgrade page: " & ex.Message)
            DisplayNotice(Me, "An unknown error occured while retrieving upgrade information. Please try again later or contact SOLROTIA for support.")
        End Try
    End Sub

    Private Sub GenerateLabelsForComponents(ByRef components As SOLROTIA.Update.WebServices.EzUpdate.Component())
        ' An empty array changes nothing and leaves lblUpdate0 with its designer text; index 0
        ' reuses that label and each later index adds one new label.
        For i As Integer = 0 To components.Length - 1
            If i = 0 Then
                'Label[0] alreay exists in pnlUpdates...just reset its property values.
                lblUpdate0.Text = components(i).Name & " (" & components(i).Version & ")"
            Else
                'Create a new label for each component...
                Dim lblComponent As New Infragistics.Win.Misc.UltraLabel
                With lblComponent
                    .Appearance = lblUpdate0.Appearance.Clone
                    .Location = GetNextLabelPlacement()
                    ' This name, lblUpdate plus the index, is how HighlightComponentLabel later
                    ' finds the label in pnlUpdates.
                    .Name = COMPONENT_NAME & i
                    .Text = components(i).Name & " (" & components(i).Version & ")"
                End With
                pnlUpdates.Controls.Add(lblComponent)
            End If
        Next
    End Sub

    Private Function GetNextLabelPlacement() As Point
        Dim bottom As Integer
        ' Keeps the Bottom of the last control in the collection, not the largest one; with no
        ' controls it stays 0.
        For i As Integer = 0 To pnlUpdates.Controls.Count - 1
            bottom = pnlUpdates.Controls(i).Bounds.Bottom
        Next
        Dim origin As Point = lblUpdate0.Location
        Dim left As Integer = origin.X
        ' Adds one label height as spacing: if the last control ends at 40 and lblUpdate0 is 20
        ' high, the new label goes at Y = 60, at lblUpdate0's X.
        bottom += lblUpdate0.Height
        Return New Point(left, bottom)
    End Function

    Private Sub HighlightComponentLabel(ByVal componentNumber As Integer)
        'First, set all other package labels to 'not-downloading'
        Dim lbl As New Infragistics.Win.Misc.UltraLabel
        ' Labels before componentNumber are greyed as done, and labels after it keep their
        ' colours. With componentNumber 2, lblUpdate0 and lblUpdate1 are greyed and lblUpdate2 is
        ' highlighted.
        For i As Integer = 0 To componentNumber - 1
            lbl = pnlUpdates.Controls(COMPONENT_NAME & i)
            With lbl
                .Appearance.BackColor = AppResources.Colors.White
                .Appearance.ForeColor = AppResources.Colors.LightGray
            End With
        Next
        'Now, set current package label to 'currently downloading'
        lbl = pnlUpdates.Controls(COMPONENT_NAME & componentNumber)
        With lbl
            .Appearance.BackColor = AppResources.Colors.DarkGreen
            .Appearance.ForeColor = AppResources.Colors.White
        End With
    End Sub
#End Region
#Region " Event Handlers "
    Private Sub btnInstallUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstallUpdates.Click
        ' Disabled so a second click cannot call RunWorkerAsync while the worker is still busy,
        ' which BackgroundWorker rejects with an exception.
        btnInstallUpdates.Enabled = False
        ' Cleared so an error from an earlier run is not reported again.
        _DownloadError = Nothing
        UpdateWorker.RunWorkerAsync()
        ' The UI thread stays in this loop while the worker downloads, copying the Manager's
        ' progress into the labels and bar; Application.DoEvents keeps the form painting and
        ' handling clicks such as Cancel meanwhile.
        While UpdateWorker.IsBusy
            lblTransferRateText.Text = _UpdateManager.BPSRate
            lblTimeLeftText.Text = _UpdateManager.TimeRemaining
            pbProgress.Value = _UpdateManager.Progress
            Me.HighlightComponentLabel(_UpdateManager.ComponentCurrentlyDownloading)
            Application.DoEvents()
        End While

        ' This runs once the worker has stopped, whether the download finished or not. A
        ' download that Cancel stopped only closes the form; one that finished first goes on.
        If _DownloadCancelled AndAlso _DownloadError IsNot Nothing Then
            Me.Hide()
            Me.Close()
            Return
        End If
        If _DownloadError IsNot Nothing Then
            WriteToDebug("--> Error downloading update v." & _UpdateVersion & ": " & _DownloadError.ToString())
            WriteToLog("Error downloading update: " & _DownloadError.ToString())
            DisplayNotice(Me, "Error downloading update: " & _DownloadError.Message & " Please contact SOLROTIA for Technical Support.")
            Me.Hide()
            Me.Close()
            Return
        End If

        ' With no error, the update is either handed to an installer, which the notice says will
        ' close and restart the application, or reported as installed and the form closed.
        If _UpdateManager.InstallerRequired() Then
            DisplayNotice(Me, "EzMigration will close temporarily and automatically restart after updates have been completed. This may take a few moments. Click OK to continue.")
            WriteToDebug("--> Starting installation of update v." & _UpdateVersion & " at " & Now())
            If _UpdateManager.RunUpdateCurrentProcess() = ErrorCode.SUCCESS Then
                WriteToDebug("--> Successfully started update v." & _UpdateVersion)
            Else
                WriteToDebug("--> Error installing update v." & _UpdateVersion & " ReturnCode=" & _UpdateManager.UpdateReturnCode)
                DisplayNotice(Me, "Error installing update. Please contact SOLROTIA for Technical Support.")
            End If
        Else
            DisplayNotice(Me, "Updates installed successfully.")
            Me.Hide()
            Me.Close()
        End If
    End Sub

    Private Sub UpdateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateWorker.DoWork
        Try
            ' A non-SUCCESS return code becomes an Exception carrying the Manager's Status text,
            ' so both kinds of failure reach the UI through the same field.
            If _UpdateManager.DownloadUpdate() <> ErrorCode.SUCCESS Then _DownloadError = New Exception(_UpdateManager.Status)
        Catch ex As Exception
            _DownloadError = ex
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' During the download the manager is told to abort it; the loop in btnInstallUpdates_Click
        ' closes the form once the worker has stopped.
        If UpdateWorker.IsBusy Then
            ' DoWork never reads CancellationPending; btnInstallUpdates_Click decides what to do
            ' from _DownloadCancelled and _DownloadError once the worker stops.
            UpdateWorker.CancelAsync()
            _DownloadCancelled = True
            _UpdateManager.Abort()
            Return
        End If
        ' With no download running, Cancel simply dismisses the dialog.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ' The dialog closes whether or not the page opened; a failure is reported only by
        ' ShowUpgradeWebPage's own notice.
        ShowUpgradeWebPage()
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ' Declining the upgrade hides its panel and runs the same application-update check as
        ' CheckForUpdates, with the form disabled meanwhile.
        pnlUpgrade.Visible = False

        Me.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        CheckForAppUpdates()

        Me.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
#End Region
End Class
