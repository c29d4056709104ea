' Shows a modal error-report dialog for an unhandled thread exception and, if the user agrees,
' uploads the report. HandleMyException records the product's license context, builds the report
' text and shows the form. The Send handler gathers the user's identity and copies the current
' configuration (for one product type only). It writes the report to a file, deposits both files
' under a per-application folder, deletes the local copies and logs the details with version data
' to a web service. The fields set in HandleMyException must be filled before Send is clicked,
' because the handler reads them.
Imports System.IO
Imports SOLROTIA.DataType.GlobalModeul
Imports SOLROTIA.DataType
Imports System.Reflection

Public Class GlobalException
    Public errorMessage As String
    ''' <summary>
    ''' Concatenated with no separator, so AppPath must already end with one.
    ''' </summary>
    Public ExceptionFilePath As String = SOLROTIA.DataType.GlobalModeul.AppPath & "Exception.txt"
    ''' <summary>
    ''' Keeps the name as passed, ".exe" included. It is used both as a remote folder name and as
    ''' the executable's file name under AppPath.
    ''' </summary>
    Public Request_Application As String
    ''' <summary>
    ''' Matches the ThreadExceptionEventHandler signature plus an optional product name. If filling
    ''' or showing the dialog fails, the Catch shows the original error in a message box.
    ''' </summary>
    Public Sub HandleMyException(ByVal sender As Object, _
                             ByVal e As System.Threading.ThreadExceptionEventArgs, Optional ByVal application As String = "EzBackup 5.0")
        Try
            Dim GlbFunc As New SOLROTIA.DataType.GlobalFunctions
            ' Sets the shared LicenseSystem whose ProductType later decides whether the Send
            ' handler copies and uploads a configuration file.
            SOLROTIA.DataType.GlobalModeul.LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(SOLROTIA.DataType.GlobalFunctions.GetProductCode(application), SOLROTIA.DataType.DupliDisk5.Duplication_ProductsLine.None)
            Request_Application = application
            ' For example, "App.exe" gives the headline "App has recoverd a serious error."
            Me.LblExepctionHeadLine.Text = String.Format("{0} has recoverd a serious error.", application.Replace(".exe", ""))
            ' The report is the message, the exception type name and the stack trace, each
            ' separated by a blank line.
            Me.errorMessage = "Unhandled Exception:" & ControlChars.CrLf & _
                    ControlChars.CrLf & e.Exception.Message & _
                    ControlChars.CrLf & ControlChars.CrLf & _
                    e.Exception.GetType().ToString() & ControlChars.CrLf & _
                    ControlChars.CrLf & "Stack Trace:" & ControlChars.CrLf & _
                    e.Exception.StackTrace
            Me.ExceptionMessage.Text = "Please tell SOLROTIA about this problem." & ControlChars.CrLf & _
                                       "we have created an error report that you can send to help us improve our product." & ControlChars.CrLf & _
                                       "SOLROTIA will treat this report as confidential and anonymous."
            ' Stores the full report so the link can show it without rebuilding it.
            Me.LinkLabel1.Tag = Me.errorMessage
            Request_Application = application
            '
            Me.SendGlobalException.Enabled = True
            '
            Me.ShowDialog()
        Catch ex As Exception
            MsgBox("Unhandled Exception:" & ControlChars.CrLf & ControlChars.CrLf & e.Exception.ToString())
        End Try
    End Sub
    Private Sub SendGlobalException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendGlobalException.Click
        Dim Support As New LogsWizard.Support
        Dim EzSupport As New LogsWizard.WebServices.EzBackupUsers.ExceptionLoging()
        ' If the lookups fail, both stay empty and the file names start with "--" and the time.
        Dim userID As String = "", userName As String = ""
        Try
            userID = GlobalFunctions.GetUserID(SOLROTIA.DataType.GlobalModeul.LicenseSystem.ProductType)
            userName = GlobalFunctions.GetUserName(SOLROTIA.DataType.GlobalModeul.LicenseSystem.ProductType)
        Catch ex As Exception
            MsgBox("SendGlobalException_Click   " & ex.Message)
        End Try
        Dim EzBackupUsers As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        ' Lets pending window messages run before the slower file and network work starts.
        Application.DoEvents()
        Dim spt As New LogsWizard.Support
        Dim configurationPath As String = ""
        ' The time uses dashes instead of colons so the stamp can be part of a Windows file name.
        Dim Date_time As String = DateTime.Now.ToString("yyyy-MM-dd HH-mm-ss")
        Dim CurrentConfig As New SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo
        ' Any other product type leaves configurationPath empty, so the deposit below is skipped
        ' and the configuration name sent is empty.
        Select Case GlobalModeul.LicenseSystem.ProductType
            Case Enums.ProductsType.EzBackup

                ConfigurationSetting.Load(CurrentConfig)
                ' AppPath is joined without a separator. For example, user "u1" and ID "42" give
                ' AppPath & "u1-42-" & Date_time & "-" & ConfigurationFile.
                configurationPath = String.Format("{0}{1}-{2}-{3}-{4}", SOLROTIA.DataType.GlobalModeul.AppPath, userName,
              userID, Date_time, GlobalModeul.ConfigurationFile)

                'Now lets check the CurrentConfig file.
                If System.IO.File.Exists(CurrentConfig.CurrentConfigurationPath) Then
                    ' Overwrite is on in case a copy with the same name
                    ' can already exist.
                    System.IO.File.Copy(CurrentConfig.CurrentConfigurationPath, configurationPath, True)
                ElseIf IO.File.Exists(AppPath & "EzConfiguration.dat") Then
                    'The selected ezConfiguration does not exists
                    System.IO.File.Copy(AppPath & "EzConfiguration.dat", configurationPath, True)
                End If
        End Select


        Support.SendExecptionToSolrotiaSupport(Me.errorMessage)
        EzSupport.ConfigurationPath = Path.GetFileName(configurationPath)
        Dim fileName As String = String.Format("\LogSupport\{0}\Configurations\{1}", Me.Request_Application, Path.GetFileName(configurationPath))
        Select Case GlobalModeul.LicenseSystem.ProductType
            Case Enums.ProductsType.EzBackup

                spt.NewDepositFile(configurationPath, fileName)


                ' The local copy only existed for the upload, so it is removed once deposited.
                If IO.File.Exists(configurationPath) Then IO.File.Delete(configurationPath)
        End Select
        ' The variable is reused for the report file. It shares the same user, ID and stamp prefix
        ' as the configuration copy.
        configurationPath = String.Format("{0}{1}-{2}-{3}-Exception.txt", AppPath, userName, userID, Date_time)
        SaveException(configurationPath, Me.errorMessage)
        fileName = String.Format("\LogSupport\{0}\Exceptions\{1}", Me.Request_Application, Path.GetFileName(configurationPath))

        spt.NewDepositFile(configurationPath, fileName)


        If IO.File.Exists(configurationPath) Then IO.File.Delete(configurationPath)


        EzSupport.UserID = userID
        EzSupport.ExecptionDetails = Me.errorMessage
        ' Only the file name is sent, matching the name used in the deposit folder.
        EzSupport.ExcptionFilePathPath = Path.GetFileName(configurationPath)
        Dim EzSuppotFile As String = AppPath & Me.Request_Application
        Dim assm As Assembly

        ' Version fields are filled only when the executable sits in AppPath; otherwise they stay
        ' unset.
        If IO.File.Exists(EzSuppotFile) Then
            ' LoadFrom loads the executable into this process just to read its assembly version.
            ' The file version read next can differ from it.
            assm = Assembly.LoadFrom(AppPath & Me.Request_Application)
            EzSupport.EzBackupAssembly = assm.GetName().Version.ToString()

            Dim myFileVersionInfo As FileVersionInfo = _
                FileVersionInfo.GetVersionInfo(EzSuppotFile)


            EzSupport.EzBackupBuild = myFileVersionInfo.FileVersion
        End If

        EzSupport.ComponentsVerstions = GlobalFunctions.GetComponenetVersions()


        ' Date drops the time of day.
        EzSupport.ExceptionDate = Now.Date

        Try
            ' A failed log call is only reported in a message box, and the dialog still closes
            ' with OK.
            EzBackupUsers.LogException(EzSupport)
        Catch ex As Exception
            MsgBox("SendGlobalException_Click   " & ex.Message)
        End Try
        ' Send returns OK, Don't Send returns Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub
    ''' <summary>
    ''' Writes the text to the given path, overwriting any existing file. Any error is swallowed, so
    ''' callers get no sign of failure.
    ''' </summary>
    Public Sub SaveException(ByVal Path As String, ByVal Text As String)
        Dim exportPath As String = SOLROTIA.DataType.GlobalFunctions.TaskLogsPath

        Try


            Dim sw As StreamWriter = File.CreateText(Path)
            sw.Write(Text)
            sw.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Closes the modal dialog without sending anything.
    ''' </summary>
    Private Sub DoNotSendGlobalException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoNotSendGlobalException.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Displays the full report stored in the link's Tag.
    ''' </summary>
    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        MsgBox(Me.LinkLabel1.Tag)
    End Sub

    ''' <summary>
    ''' Adjusts the form's font sizing through SystemDPI when it loads.
    ''' </summary>
    Private Sub GlobalException_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dpi As New SOLROTIA.DataType.SystemDPI
        dpi.FontAdjustSize(Me)
    End Sub
End Class
