Imports SOLROTIA.DataType
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Win32
Imports SOLROTIA.DataType.WebServicesDataTypes
Imports SOLROTIA.RegEx

Public Class Support
    ''' <summary>
    ''' Progress text, step and in-progress flag used by the wizard's progress display.
    ''' </summary>
    Dim _ProgressText As String = "Please wait"
    Dim _ProgressStep As Integer = 0
    Dim _InProgress As Boolean = False
    Private _AppLogPaths As String() = {System.Windows.Forms.Application.StartupPath}
    ''' <summary>
    ''' Replaced by a new instance in SendLogPackage on every submit. The background worker and the
    ''' status-polling loop in CollectAndSendLogs both read this same instance.
    ''' </summary>
    Public _LogSupportManager As LogSupportManager

    'FTP connect parameters
    Public Const FTP_COMMAND As String = "ftp"
    Public Const FTP_DOWNLOAD_SITE As String = "ftp.logsupport.example"
    Public Const FTP_UPDATE_USER As String = "<FTP_USER>"
    Public Const FTP_PASSWORD As String = "<FTP_PASSWORD>"
    ''' <summary>
    ''' User name and password go on separate lines, so the first two lines of the generated ftp
    ''' script answer the client's two login prompts in order.
    ''' </summary>
    Public ReadOnly FTP_BEGIN As String = FTP_UPDATE_USER & Environment.NewLine & FTP_PASSWORD
    Public Const FTP_BINARY_MODE_ON As String = "binary"
    Public Const FTP_PUT As String = "put "
    Public Const FTP_CD As String = "cd "
    ''' <summary>
    ''' SendConfigurationSetting appends the caller's subdirectory directly, with no separator. A
    ''' subdirectory must therefore begin with its own slash: "/Crash" gives "/LogSupport/Crash".
    ''' </summary>
    Public Const FTP_PUT_PATH As String = "/LogSupport"
    Public Const FTP_END As String = "quit"
    ' Timeout for the FTP connection
    Public Const WEB_SERVICE_TIMEOUT As Integer = 5000

    Public Const EzBackup_5_Manual As String = "EzBackup_v5_Manual.pdf"
    Public Const EZBACKUP_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"
    Public Const EZMIGRATION_KEY As String = "Software\SOLROTIA\EzMigration\"
    Public Const DupliDisk5_KEY As String = "Software\SOLROTIA\DupliDisk-5\"
    ''' <summary>
    ''' Unset until Start picks a product. Every registry lookup in this class opens the
    ''' registration subkey beneath it under HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public GlobalKey As String
    Public ExeApplication As String
    Public ApplicationName As String

    Public Const VALID_PHONE_NUMBER As String = "^(\(\d{3}\)|\d{3})[-.\s]?\d{3}[-.\s]?\d{4}$"
    Public Const VALID_ZIPCODE As String = "^\d{5}(-\d{4})?$"
    Public Const VALID_EMAIL_ADDRESS As String = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"

    Public Const ModifiedFilesPath As String = "System\CurrentControlSet\Services\EzSpy\"
    ''' <summary>
    ''' The Boolean passed to RunWorkerAsync becomes WithZipFiles in DoWork. The form submit path
    ''' passes True and the uninstall path passes False.
    ''' </summary>
    Dim WithEvents SendLoggedData As New BackgroundWorker
    Private ReadOnly Property AppPath() As String
        Get
            ' Ends with a separator, so a bare file name can be appended to it directly.
            Return System.Windows.Forms.Application.StartupPath & Path.DirectorySeparatorChar
        End Get
    End Property
#Region "Send EzBackup Logs"
    ''' <summary>
    ''' Runs from the Load handler. With no reachable web address it closes the form before any
    ''' input is shown; otherwise it pre-fills the fields and shows the input panel.
    ''' </summary>
    Public Sub SendEzBackupLogs()
        If IsInternetConnectionAvailable() = False Then
            MsgBox("This feature requires an internet connection", MsgBoxStyle.OkOnly, "Send Logs to Support...")
            Me.Close()
            Exit Sub
        End If

        txtFirstName.Focus()
        GetUserInformation()
        lblFormHeader.Text = "Complete the form and click Submit to Continue"
        PanelLogSupport.BringToFront()

    End Sub
#End Region

    ''' <summary>
    ''' Pre-fills the form from registration values. The Name value is split on spaces: "Jane Ann
    ''' Doe" gives first name "Jane" and last name "Ann", and later parts are not used. A missing
    ''' Name value makes ToString throw; the outer Catch absorbs it and the fields stay blank.
    ''' </summary>
    Private Sub GetUserInformation()
        Dim LocMachineKey As RegistryKey = Registry.LocalMachine
        Dim LocMachineRegyKey As RegistryKey = Registry.LocalMachine
        Dim UserName() As String
        ' Checking that the subkey exists first means an unregistered machine simply leaves the
        ' form empty.
        If LocMachineRegyKey.OpenSubKey(GlobalKey & "EzRegistration", False) Is Nothing Then Exit Sub
        Try
            LocMachineKey = LocMachineKey.OpenSubKey(GlobalKey & "EzRegistration", False)
            UserName = LocMachineKey.GetValue("Name").ToString.Split(" ")
            txtFirstName.Text = UserName(0)
            If UserName.Length > 1 Then txtLastName.Text = UserName(1)
            txtEmailAddress.Text = LocMachineKey.GetValue("Email")

            ' A failure reading the phone value is absorbed here, so clearing the description and
            ' closing the keys still run.
            Try
                txtPhoneNumber.Text = LocMachineKey.GetValue("Phone Number")

            Catch ex As Exception

            End Try
            txtProblemDescription.Text = ""
            LocMachineRegyKey.Close()
            LocMachineKey.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks the required fields, starts the progress animation and asks for consent through
    ''' SendLogPackage. If the user agrees, it runs the worker while pumping messages, reports the
    ''' outcome and closes the form. The form closes in both branches.
    ''' </summary>
    Private Sub CollectAndSendLogs()
        If txtFirstName.Text = "" OrElse txtLastName.Text = "" OrElse txtPhoneNumber.Text = "" OrElse _
            txtEmailAddress.Text = "" Then

            MsgBox("Please make sure to fill all required fields ")
            Exit Sub
        End If
        ' Catches fields holding exactly one space. Text of two or more spaces passes this check.
        If txtFirstName.Text = " " OrElse txtLastName.Text = " " OrElse txtPhoneNumber.Text = " " OrElse _
             txtEmailAddress.Text = " " Then

            MsgBox("Please make sure to fill all required fields ")
            Exit Sub
        End If
        ' Created disabled, wired to Progress_Tick and then started. Its ticks are delivered while
        ' the wait loop below calls DoEvents.
        Dim _TimerProgress As New Timer
        _TimerProgress.Interval = 1000
        _TimerProgress.Enabled = False
        AddHandler _TimerProgress.Tick, AddressOf Me.Progress_Tick

        _TimerProgress.Start()

        If SendLogPackage() Then

            ' True makes the worker send the logs with zip files.
            SendLoggedData.RunWorkerAsync(True)
            ' Pumping messages lets the timer ticks, the status label refresh and the
            ' RunWorkerCompleted handler run while the UI thread waits for the worker to finish.
            While SendLoggedData.IsBusy
                LabelStatus.Text = _LogSupportManager.Status
                System.Windows.Forms.Application.DoEvents()
            End While
            _TimerProgress.Dispose()
            ' Holds the exception thrown in DoWork, if any, as captured by the completion handler.
            ' Nothing means the send raised no exception.
            If _SendLogsError Is Nothing Then
                MsgBox(String.Format("{0} Logs successfully sent", ApplicationName))
            Else
                MsgBox(String.Format("{0} Logs could not be sent", ApplicationName))
            End If
        Else
            _TimerProgress.Dispose()
        End If

        Me.Close()
    End Sub
    ''' <summary>
    ''' Advances the bar one step per tick and wraps from 100 back to 0. At one tick per second, a
    ''' full sweep takes 101 seconds.
    ''' </summary>
    Private Sub Progress_Tick()
        If SendLogProgressBar1.Value = 100 Then
            SendLogProgressBar1.Value = 0
        Else
            SendLogProgressBar1.Value += 1
        End If
    End Sub
    ''' <summary>
    ''' Runs on a worker thread. The product comes from Me.Tag, which Start sets before the dialog
    ''' opens.
    ''' </summary>
    Sub SendLoggedData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SendLoggedData.DoWork
        Dim WithZipFiles As Boolean = CType(e.Argument, Boolean)
        _LogSupportManager.SendLogsToSupport(CType(Me.Tag, Enums.ProductsType), WithZipFiles)

    End Sub
    ''' <summary>
    ''' Written only by the completion handler and read after the wait loop ends.
    ''' </summary>
    Dim _SendLogsError As Exception
    Private Sub SendLoggedData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SendLoggedData.RunWorkerCompleted
        _SendLogsError = e.Error
    End Sub
#Region "Internet test"

    ''' <summary>
    ''' Any response within four seconds counts as connected. Any exception, including a timeout, a
    ''' name lookup failure or an HTTP error status raised as WebException, returns False. The call
    ''' blocks the calling thread.
    ''' </summary>
    Public Function IsInternetConnectionAvailable() As Boolean
        ' Check for an internet connection
        Dim objUrl As New System.Uri("http://www.google.com/")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        ' Setting timeout to 4 seconds
        objWebReq.Timeout = 4000
        Dim objResp As System.Net.WebResponse
        Try
            objResp = objWebReq.GetResponse
            objResp.Close()
            objWebReq = Nothing
            Return True
        Catch ex As Exception
            objWebReq = Nothing
            Return False
        End Try
    End Function
#End Region

#Region "Send Exception to Solrotia"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Records the product in Tag for the worker thread. It then selects the registry root,
    ''' executable name and display name, and opens the form modally, which raises Load and starts
    ''' the flow. A product not listed leaves those three fields as they were.
    ''' </summary>
    Public Sub Start(Optional ByVal Product As Enums.ProductsType = Enums.ProductsType.EzBackup)
        Me.Tag = Product
        Select Case Product
            Case Enums.ProductsType.EzBackup
                GlobalKey = EZBACKUP_KEY
                ExeApplication = "EzBackup.exe"
                ApplicationName = "EzBackup"
            Case Enums.ProductsType.EzMigration
                GlobalKey = EZMIGRATION_KEY
                ExeApplication = "EzMigration.exe"
                ApplicationName = "EzMigration"
            Case Enums.ProductsType.EzDuplicator
                GlobalKey = "Software\SOLROTIA\EzDuplicator\"
                ExeApplication = "EzDuplicator.exe"
                ApplicationName = "EzDuplicator"
            Case Enums.ProductsType.DupliDisk
                GlobalKey = DupliDisk5_KEY
                ExeApplication = "DupliDisk-5.exe"
                ApplicationName = "DupliDisk-5"
        End Select

        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does nothing when offline. The upload result is discarded and every exception is swallowed,
    ''' so callers get no failure signal.
    ''' </summary>
    Public Sub DepositFile(ByVal FilePath As String, Optional ByVal subdirectory As String = "")

        Try
            If (IsInternetConnectionAvailable) Then
                SendConfigurationSetting(FilePath, subdirectory)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a report from the registration values, component versions and OS string, then sends
    ''' it through the support web service. It returns early when offline or unregistered. Failures
    ''' during building or sending are shown to the user in a message box rather than thrown.
    ''' </summary>
    Public Function SendExecptionToSolrotiaSupport(ByVal Exeption As String) As String

        Dim LocMachineKey As RegistryKey = Registry.LocalMachine
        Dim LocMachineRegyKey As RegistryKey = Registry.LocalMachine
        Dim sLogHost As String = ""
        If Not IsInternetConnectionAvailable() Then Return ""

        If LocMachineRegyKey.OpenSubKey(GlobalKey & "EzRegistration", False) Is Nothing Then Return ""
        LocMachineKey = LocMachineKey.OpenSubKey(GlobalKey & "EzRegistration", False)

        Try
            Dim UserInfo As New WebServices.EzSupport.UserInfo
            Dim SupportWebService As New WebServices.EzSupport.Support

            Dim Version As String = LocMachineKey.GetValue("CurrentVersion")
            UserInfo.FirstName = LocMachineKey.GetValue("Name")
            UserInfo.UserID = LocMachineKey.GetValue("UserID")
            UserInfo.Version = GetComponenetVersions()
            UserInfo.OSInfo = Environment.OSVersion.ToString()
            UserInfo.EmailAddress = LocMachineKey.GetValue("Email")
            ' The placeholders are reordered, giving "<exe> <version> Exception Report From <name>
            ' <last name> ".
            UserInfo.Subject = String.Format("{3} {0} Exception Report From {1} {2} ", Version, UserInfo.FirstName, UserInfo.LastName, _
                                             Me.ExeApplication)

            UserInfo.From = String.Format("Exception Report ({1} {0})", Version, Me.ExeApplication)

            UserInfo.Process = "Exception"
            Dim DateString As String = Date.Now.ToString("yyyy-MM-dd HH-mm-ss")

            UserInfo.Boddy = "User Contact Information:" & vbNewLine & "User Name    - " & UserInfo.FirstName & vbNewLine & _
                 "User ID  - " & UserInfo.UserID & vbNewLine & vbNewLine & _
                "Email Address  - " & UserInfo.EmailAddress & vbNewLine & vbNewLine & _
                 "OS Information - " & UserInfo.OSInfo & vbNewLine & _
                  "Components Info - " & UserInfo.Version & vbNewLine & _
                "Exception:" & vbNewLine & vbNewLine & _
                Exeption

            ' The key is closed before the web service call, so it is not held open during the
            ' network request.
            LocMachineKey.Close()
            ' The web service's Boolean result is stored but does not change the return value.
            Dim EmailSent As Boolean = SupportWebService.SendNotifyEmailToSOLROTIA(UserInfo)

        Catch ex As Exception
            MsgBox("SendExecptionToSolrotiaSupport " & ex.Message)
        End Try
        Return "LogSupport\" & sLogHost
    End Function

    ''' <summary>
    ''' Reads the executable's file version from the startup directory. When the component query
    ''' succeeds, it appends the versions of the image components. GetVersionInfo throws if the
    ''' executable is missing there.
    ''' </summary>
    Public Function GetComponenetVersions() As String
        Dim AppPathAndExe As String = AppPath & ExeApplication

        Dim LogHostInfo As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(AppPathAndExe)

        Dim asmToCheck As Reflection.Assembly = Reflection.Assembly.LoadFrom(AppPathAndExe)
        Dim asmVer As String = LogHostInfo.FileVersion

        Dim ResultVersion As String = String.Format("{2} - Assembly:({0}) Build:({1})", asmToCheck.GetName().Version.ToString(), asmVer, _
                                                Me.ExeApplication)
        ResultVersion = String.Format("{0} - " + LogHostInfo.FileVersion, Me.ExeApplication)
        Dim ImageVersions As New GlobalModeul.EzImageVersions
        If GlobalModeul.GetEzImageVersion(ImageVersions) = GlobalModeul.ReturnCodes.C_OK Then
            ResultVersion &= "  EzImage.dll - " & ImageVersions.Dll.Version
            ResultVersion &= "  EzImage.sys - " & ImageVersions.Sys.Version
            ResultVersion &= "  EzSnap.sys  - " & ImageVersions.Snap.Version
            ResultVersion &= "  EzMount.sys - " & ImageVersions.Mount.Version
            ResultVersion &= "  EzWatch.dll - " & ImageVersions.Spy.Version
        End If

        Return ResultVersion
    End Function

    'Deposit Files To Ftp , in the subdirectory if specified
    Private Function SendConfigurationSetting(ByVal FilepPATH As String, Optional ByVal subdirectory As String = "") As Boolean

        ' A random number from 0 to 9999 followed by 12-hour time down to ten-thousandths of a
        ' second. This keeps two uploads started close together from sharing a script file.
        Dim ScriptFile As String = "DownloadScript" & New Random().Next(10000).ToString & Date.Now.ToString("hhmmssffff")
        Dim sw As StreamWriter = Nothing
        Try
            ' Line breaks would start new commands in the ftp script
            Dim SafeSubdirectory As String = Replace(Replace(subdirectory, vbCr, ""), vbLf, "")
            Dim SafeFilePath As String = Replace(Replace(FilepPATH, vbCr, ""), vbLf, "")
            'Create A Ftp Script File
            sw = File.CreateText(AppPath & ScriptFile)
            ' The order matters: login lines, binary mode, change directory, upload, quit. The ftp
            ' client executes the script top to bottom.
            sw.WriteLine(Me.FTP_BEGIN)
            sw.WriteLine(Me.FTP_BINARY_MODE_ON)
            sw.WriteLine(Me.FTP_CD & Me.FTP_PUT_PATH & SafeSubdirectory)
            ' The quotes keep a local path that contains spaces as one argument to put.
            sw.WriteLine(Me.FTP_PUT & """" & SafeFilePath & """")
            sw.WriteLine(Me.FTP_END)
            sw.Flush()
            sw.Close()

            ' Create an instance of a process
            Dim myFTPClientProcess As New System.Diagnostics.Process
            ' The script is passed by bare name in -s:, so it resolves against this working
            ' directory.
            myFTPClientProcess.StartInfo.WorkingDirectory = AppPath
            ' Should it create a window?
            myFTPClientProcess.StartInfo.CreateNoWindow = True
            ' Output redirection requires UseShellExecute to be False.
            myFTPClientProcess.StartInfo.UseShellExecute = False
            ' Give process the full path and file name of the program
            myFTPClientProcess.StartInfo.FileName = Me.FTP_COMMAND
            ' Pass on the arguments
            myFTPClientProcess.StartInfo.Arguments = String.Format("-s:{0} {1}", ScriptFile, Me.FTP_DOWNLOAD_SITE)

            ' Start the process
            myFTPClientProcess.StartInfo.RedirectStandardOutput = True
            myFTPClientProcess.Start()
            ' Success is reported once the client exits; neither its output nor its exit code is
            ' read.
            myFTPClientProcess.WaitForExit()
            ' The script holds the login lines, so it is deleted as soon as the client is done.
            File.Delete(AppPath & ScriptFile)
            Return True
        Catch ex As Exception
            ' Closes the writer if creating the script failed part way, then tries to delete the
            ' script; a failed delete is ignored.
            If sw IsNot Nothing Then sw.Close()
            Try
                File.Delete(AppPath & ScriptFile)
            Catch
            End Try
            Return False
        End Try

    End Function
#End Region
    'Send all Log Files available now 
    Public Sub SendUnInstalledLogsToSupport()
        ' Sends the logs without zip files, with no form input or consent prompt. It returns
        ' silently when offline or unregistered. The loop pumps messages until the worker
        ' finishes.
        Dim LocMachineKey As RegistryKey = Registry.LocalMachine
        Dim LocMachineRegyKey As RegistryKey = Registry.LocalMachine
        If Not IsInternetConnectionAvailable() Then Exit Sub

        If LocMachineRegyKey.OpenSubKey(GlobalKey & "EzRegistration", False) Is Nothing Then Exit Sub
        LocMachineKey = LocMachineKey.OpenSubKey(GlobalKey & "EzRegistration", False)
        Try

            Dim UserName As String = LocMachineKey.GetValue("Name")
            Dim Email As String = LocMachineKey.GetValue("Email")
            Dim ComponentVersion As String = GetComponenetVersions()
            Dim UserID As String = LocMachineKey.GetValue("UserID")
            Dim OSVersion As String = Environment.OSVersion.ToString()
            SendLoggedData.RunWorkerAsync(False)
            While SendLoggedData.IsBusy
                System.Windows.Forms.Application.DoEvents()
            End While
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EnableForm(ByVal val As Boolean)
        CheckForIllegalCrossThreadCalls = False
        txtFirstName.Enabled = val
        txtLastName.Enabled = val
        txtPhoneNumber.Enabled = val
        txtEmailAddress.Enabled = val
        txtProblemDescription.Enabled = val
        btnOK.Enabled = val
        btnCancel.Enabled = val
    End Sub
    ''' <summary>
    ''' Asks for consent and then shows the collecting panel, whatever the answer. Only a Yes copies
    ''' the form fields into a fresh manager and returns True, which lets CollectAndSendLogs start
    ''' the worker.
    ''' </summary>
    Private Function SendLogPackage() As Boolean
        Dim Resualt As DialogResult = MsgBox(String.Format("{0} needs to collect a small amount of system information, {1}such as the size of your drives, your version of Windows, etc. {1} No personal information will be collected. Do you wish to proceed?", ApplicationName, vbNewLine) _
           & Environment.NewLine & Environment.NewLine & "If you select No, your logs will not be sent to SOLROTIA.", MsgBoxStyle.YesNo, "")
        PanelCollectingData.BringToFront()
        Dim NewUserInfo As New UserInfo
        _LogSupportManager = New LogSupportManager
        If Resualt = Windows.Forms.DialogResult.Yes Then
            NewUserInfo.FirstName = txtFirstName.Text
            NewUserInfo.LastName = txtLastName.Text
            NewUserInfo.PhoneNumber = txtPhoneNumber.Text
            NewUserInfo.EmailAddress = txtEmailAddress.Text
            _LogSupportManager.UserInformation = NewUserInfo
            _LogSupportManager.ProblemDescription = Me.txtProblemDescription.Text

        Else
            Return False
        End If

        Return True

    End Function

#Region "Validation"
    ''' <summary>
    ''' Validates with the shared validator's patterns, not this class's constants. It marks the
    ''' first failing field with the error provider and stops before any logs are collected.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Not RegExValidator.IsValid(txtPhoneNumber.Text, RegExExpressions.E_PhoneNumber) Then
            MsgBox("Please enter a valid Phone Number.")
            frmLogSupport_ErrorProvider.SetError(Me.txtPhoneNumber, _
            "Phone number should follow this format: (xxx)xxx-xxxx")
            Exit Sub
        End If

        If Not RegExValidator.IsValid(txtEmailAddress.Text, RegExExpressions.E_Email) Then
            MsgBox("Please enter a valid Email Address.")
            frmLogSupport_ErrorProvider.SetError(Me.txtEmailAddress, _
            "Invalid Email Address")
            Exit Sub
        End If

        CollectAndSendLogs()
    End Sub

    ''' <summary>
    ''' Font scaling runs before SendEzBackupLogs, so the pre-filled panel shows at the adjusted
    ''' size.
    ''' </summary>
    Private Sub LogSupportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SystemFontsAdjust As New SystemDPI
        SystemFontsAdjust.FontAdjustSize(Me) 'Adjust Size
        SendEzBackupLogs()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each text handler disables OK first and re-enables it only when its own check holds. This
    ''' handler needs both names filled and the email matching VALID_EMAIL_ADDRESS; the phone is
    ''' still checked later in CollectAndSendLogs.
    ''' </summary>
    Private Sub txtEmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.TextChanged
        Me.btnOK.Enabled = False

        If System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, VALID_EMAIL_ADDRESS) Then
            InvalidEmail.Visible = False
        Else
            InvalidEmail.Visible = True
        End If

        If Not txtFirstName.Text = String.Empty AndAlso Not txtLastName.Text = String.Empty AndAlso _
            System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, VALID_EMAIL_ADDRESS) Then

            btnOK.Enabled = True

        End If
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        Me.btnOK.Enabled = False

        If txtFirstName.Text = "" Then
            InvalidFirstName.Visible = True
        Else
            InvalidFirstName.Visible = False
        End If

        If Not txtFirstName.Text = String.Empty AndAlso Not txtLastName.Text = String.Empty AndAlso _
            System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, VALID_EMAIL_ADDRESS) Then

            btnOK.Enabled = True
        End If
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        Me.btnOK.Enabled = False

        If txtLastName.Text = "" Then
            InvalidLastName.Visible = True
        Else
            InvalidLastName.Visible = False
        End If

        If Not txtFirstName.Text = String.Empty AndAlso Not txtLastName.Text = String.Empty AndAlso _
            System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, VALID_EMAIL_ADDRESS) Then

            btnOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The required-field marker shows exactly while OK is disabled.
    ''' </summary>
    Private Sub btnOK_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.EnabledChanged
        lblRequiredFieldIndicator.Visible = Not btnOK.Enabled
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, it also requires a phone number. Once all checks pass, it saves
    ''' the number to the registration key opened for writing, which can happen on every keystroke.
    ''' A failure to open or write the key is swallowed.
    ''' </summary>
    Private Sub txtPhoneNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhoneNumber.TextChanged
        Me.btnOK.Enabled = False

        If txtPhoneNumber.Text = "" Then
            InvalidPhoneNumber.Visible = True
        Else
            InvalidPhoneNumber.Visible = False
        End If

        If Not txtFirstName.Text = String.Empty AndAlso Not txtLastName.Text = String.Empty AndAlso _
            Not txtPhoneNumber.Text = String.Empty AndAlso System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, VALID_EMAIL_ADDRESS) Then

            btnOK.Enabled = True

            Dim LocMachineKey As RegistryKey = Registry.LocalMachine
            Dim LocMachineRegyKey As RegistryKey = Registry.LocalMachine

            If Not LocMachineRegyKey.OpenSubKey(GlobalKey & "EzRegistration", False) Is Nothing Then
                Try
                    LocMachineKey = LocMachineKey.OpenSubKey(GlobalKey & "EzRegistration", True)
                    LocMachineKey.SetValue("Phone Number", txtPhoneNumber.Text)
                    LocMachineKey.Close()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Send File "
    Dim WithEvents DepositeFileWorger As New BackgroundWorker
    Public Sub NewDepositFile(ByVal SourceFile As String, ByVal TargetPath As String)
        DepositeFileWorger.RunWorkerAsync(SourceFile & "@" & TargetPath)
        While DepositeFileWorger.IsBusy = False
            Application.DoEvents()
        End While
        While DepositeFileWorger.IsBusy
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' The upload runs on a worker thread, and upload errors are shown in a message box. A failure
    ''' while connecting happens outside the Try and ends the work with an exception.
    ''' </summary>
    Public Sub DepositeFileWorger_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DepositeFileWorger.DoWork
        Dim s As String = e.Argument.ToString
        Dim arr As String() = s.Split("@")
        Dim objFTP As New EnterpriseDT.Net.Ftp.FTPConnection
        objFTP = GetFtpConnection()
        Try
            objFTP.UploadFile(arr(0), arr(1))

        Catch ex As Exception
            MsgBox("Deposite File Worker...." & ex.Message)
        End Try
        objFTP.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Returns an already connected client in binary mode, using the shared server, credentials and
    ''' timeout. The caller must Close it, as DoWork does.
    ''' </summary>
    Private Function GetFtpConnection() As EnterpriseDT.Net.Ftp.FTPConnection
        Dim returnFTP As New EnterpriseDT.Net.Ftp.FTPConnection
        returnFTP.Password = Support.FTP_PASSWORD
        returnFTP.UserName = Support.FTP_UPDATE_USER
        returnFTP.TransferType = EnterpriseDT.Net.Ftp.FTPTransferType.BINARY

        returnFTP.Timeout = Support.WEB_SERVICE_TIMEOUT

        returnFTP.ServerAddress = Support.FTP_DOWNLOAD_SITE
        returnFTP.Connect()
        Return returnFTP
    End Function


End Class
