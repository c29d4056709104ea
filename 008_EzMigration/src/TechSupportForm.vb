' Shows a registration dialog and runs the registry and web-service steps around it.
' CheckFullRegistration checks HKLM\Software\SOLROTIA\EzMigration\EzRegistration. If that key is
' missing, it shows a fresh copy of this form modally. On OK, MarkAsRegistered writes the name,
' email and a Submit value of "No", and then SubmitMyRegistration contacts the web services;
' Cancel ends the application. When the key exists but Submit is not "Yes", the stored name and
' email are reloaded and submission is retried, so the Submit value carries an unsent registration
' across runs. The text-box handlers and IsFormValidated share one email pattern, and validation
' leaves the name and email in ResisteredUserName and RegisteredUserEmail for the registry writes.
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.GlobalModeul
Imports System.Management
Imports Microsoft.Win32
Imports SOLROTIA.Win32.SystemInfo
Imports EzMigration.WebServices.EzRegistration
Imports LogsWizard
Imports System.Net
Public Class TechSupportForm
    ''' <summary>
    ''' Empty until SubmitMyRegistration fills it from the web query or from GetRegistrationInfo;
    ''' only a nonempty value is saved as UserID, and only then is Submit set to "Yes".
    ''' </summary>
    Public RegistrationUserID As String
    ''' <summary>
    ''' Full path of the log file that Logexeption and LogWebExeption append to; it is fixed once in
    ''' the constructor.
    ''' </summary>
    Public Execeptions As String
    Sub New()
        ' AppPath is joined without a separator, so it must already end with one for the file to
        ' land in its Logs folder. That folder must also exist, or the log writers fail and only
        ' print to the debug output.
        Execeptions = AppPath + "Logs\Execeptions.log"
        '========================================================
        '
        ' This call is required by the Windows Form Designer.
        '
        '========================================================
        InitializeComponent()

        MainWindow.SetToolTip(lnkWhyRegister, "By registering with Northwind Software, you will receive email tech support " & vbCrLf & _
        "plus discounts on new product releases.")

    End Sub
    'Function to validate their registration data.
    Public Function CheckFullRegistration() As Boolean
        ' The dialog is a second instance of this form, so its OK or Cancel result decides what
        ' happens next.
        Dim chkreg As New TechSupportForm
        If IsRegistered() = False Then
            txtFirstName.Focus()
            SplashScreen.Hide()
            ' ShowDialog returns a DialogResult whose OK and Cancel values equal MsgBoxResult.Ok
            ' and Cancel (1 and 2), so the cases below still match. Closing the window with its
            ' close box also gives Cancel.
            Dim regresult As MsgBoxResult = chkreg.ShowDialog
            chkreg.Dispose()

            SplashScreen.Show()
            Select Case regresult
                Case MsgBoxResult.Ok
                    ' MarkAsRegistered must run first: it creates the EzRegistration key that
                    ' SubmitMyRegistration opens for writing, and it sets Submit to "No", so a
                    ' failed submission is retried on a later start.
                    MarkAsRegistered()
                    SubmitMyRegistration()
                ' End terminates the application immediately, so declining registration writes
                ' nothing to the registry.
                Case MsgBoxResult.Cancel
                    End
            End Select
        Else
            ' The machine is registered but not yet confirmed by the web services;
            ' RegistrationWasSumbited also reloads the name and email from the registry before
            ' this retry.
            If RegistrationWasSumbited() = False Then
                SubmitMyRegistration()
            End If
        End If

    End Function

    Private Function IsRegistered() As Boolean
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        ' Precondition: Software\SOLROTIA\EzMigration must exist under HKLM. OpenSubKey returns Nothing
        ' when it is absent.
        reg = reg.OpenSubKey("Software\SOLROTIA\EzMigration\")
        ' Only the presence of the EzRegistration subkey counts and its values are not checked, so
        ' a key created by RegisterInstallInfo alone also reads as registered.
        Dim regSub As Microsoft.Win32.RegistryKey = reg.OpenSubKey("EzRegistration")
        If regSub IsNot Nothing Then
            regSub.Close()
            reg.Close()
            Return True
        Else
            reg.Close()
            Return False
        End If
    End Function
    Private Function RegistrationWasSumbited() As Boolean
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        ' Called only after IsRegistered found this key. A missing Submit value does not equal
        ' "Yes", so it counts as not submitted.
        reg = reg.OpenSubKey("Software\SOLROTIA\EzMigration\EzRegistration")
        'If the registration values were not submitted to the web service
        'via a successful ping then do so.
        If reg.GetValue("Submit") = "Yes" Then
            reg.Close()
            Return True
        End If
        'get the values from the registration
        ResisteredUserName = reg.GetValue("Name")
        ' Name has no default, so ResisteredUserName becomes Nothing when that value is absent;
        ' Email falls back to the current RegisteredUserEmail.
        RegisteredUserEmail = reg.GetValue("Email", RegisteredUserEmail)
        reg.Close()
        Return False
    End Function

    ''' <summary>
    ''' Reports an uninstall to the web services when a connection is available. Exceptions from the
    ''' notification are written to the log file instead of reaching the caller.
    ''' </summary>
    Public Sub UpdateUnInstallDataBase()
        Dim WebSupport1 As New LogsWizard.WebSupport
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine

        Dim SoftWareVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        If Not GlobalModule.InternetConnectionIsAvailable() Then
            Exit Sub
        End If
        Try
            WebSupport1.Notificton(LogsWizard.WebServices.EzBackupUsers.NotificationType.Uninstal_Application, "")
            Dim UserID As String = SOLROTIA.DataType.GlobalFunctions.GetUserID(LicenseSystem.ProductType)
        Catch ex As Exception
            Logexeption(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the registration in stages: resolve an existing user ID when the license is activated,
    ''' send either a new-registration notice or a version notice, then mark Submit as "Yes". Each
    ''' early exit leaves Submit unchanged, so RegistrationWasSumbited returns False and the next
    ''' CheckFullRegistration retries.
    ''' </summary>
    Private Sub SubmitMyRegistration()
        Dim SeparadorNombre As String
        Dim UserName As String()
        Dim ebu As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        'open the registration information.
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        SeparadorNombre = ""
        'This method will submit the registration information to the web service.
        Dim SoftWareVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        RegistrationUserID = ""
        '
        '
        Try
            ' When ResisteredUserName is Nothing (no Name value in the registry), Split throws;
            ' the error is logged and submission continues.
            UserName = ResisteredUserName.Split(" ")
        Catch ex As Exception
            WriteToLog("SubmitMyRegistration ...." & ex.Message)
        End Try
        Try
            ' With an activated license the query can return a known user ID. Status False or an
            ' exception leaves RegistrationUserID empty, which selects the new-registration notice
            ' below.
            If LicenseSystem.IsActivated Then
                Dim WebSupport1 As New LogsWizard.WebSupport
                Dim result As New LogsWizard.WebServices.EzBackupUsers.WebQueryUserInfo
                WebSupport1.Query(LogsWizard.WebServices.EzBackupUsers.QueryType.All0140, result)
                If result.status = True Then
                    RegistrationUserID = result.UserID
                End If
            End If
        Catch ex As Exception
            WriteToLog("SubmitMyRegistration ...." & ex.Message)
        End Try


        ' Without a connection nothing is written, so Submit stays "No" and a later start tries
        ' again.
        If Not GlobalModule.InternetConnectionIsAvailable() Then
            Exit Sub
        End If
        Try
            ' Opened writable because Submit and UserID are set below. If the key is missing this
            ' is Nothing, the first use throws into the outer Catch, and the Nothing check there
            ' skips Close.
            reg = reg.OpenSubKey("Software\SOLROTIA\EzMigration\EzRegistration", True)
            Dim Separadoremail As String()
            Separadoremail = RegisteredUserEmail.Split("@")
            '//////////////////Notificacion///////////////////////////////////////////

            Select Case RegistrationUserID
                ' No ID yet: announce a new registration, then read the ID back. Example: the
                ' query gives status False, so the ID is "", this branch runs, and if
                ' GetRegistrationInfo returns "42" that value is saved below.
                Case String.Empty
                    Try
                        Dim WebSupport1 As New LogsWizard.WebSupport
                        WebSupport1.Notificton(LogsWizard.WebServices.EzBackupUsers.NotificationType.Registration_information, "")
                        RegistrationUserID = SOLROTIA.DataType.GlobalFunctions.GetRegistrationInfo(LicenseSystem.ProductType, "UserID")
                    Catch exn As WebException
                        ' A WebException returns early with Submit untouched; other exception
                        ' types fall through to the outer Catch.
                        LogWebExeption(exn)
                        reg.Close()
                        Exit Sub
                    End Try
                ' A known ID only sends a version notice for that user.
                Case Else
                    Try
                        Dim WebSupport1 As New LogsWizard.WebSupport
                        WebSupport1.Notificton(LogsWizard.WebServices.EzBackupUsers.NotificationType.Control_version, RegistrationUserID)
                    Catch exn As WebException
                        LogWebExeption(exn)
                        reg.Close()
                        Exit Sub
                    End Try

            End Select
            '/////////////////Notificacion///////////////////////////////////////////
            If RegistrationUserID <> "" Then
                ' Submit becomes "Yes" only when an ID is known, so an empty ID from
                ' GetRegistrationInfo leaves the registration pending for a later run.
                reg.SetValue("Submit", "Yes")
                reg.SetValue("UserID", RegistrationUserID)
            End If
            reg.Close()
        Catch ex As Exception
            ' The failure is recorded both in the general log and in the exceptions file.
            WriteToLog("SubmitMyRegistration ...." & ex.Message)
            Logexeption(ex)
            If reg IsNot Nothing Then reg.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Appends a timestamped block with the message, exception type and stack trace; AppendText
    ''' creates the file if it is missing. A write failure goes only to the debug output, so logging
    ''' never throws to the caller.
    ''' </summary>
    Public Sub Logexeption(ByVal mx As Exception)
        Dim Cadena As String
        Cadena = mx.Message & vbCrLf & vbCrLf & mx.GetType().ToString() & vbCrLf & vbCrLf & "Stack Trace:" & vbCrLf & mx.StackTrace

        Try
            Dim sw As IO.StreamWriter = IO.File.AppendText(Execeptions)

            sw.WriteLine(vbCrLf & vbCrLf & Now & vbCrLf)
            sw.Write(Cadena)
            sw.Close()
        Catch ex As Exception
            Debug.WriteLine("--> Error writing to application log: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same format and target file as Logexeption, taking a WebException.
    ''' </summary>
    Public Sub LogWebExeption(ByVal mx As WebException)
        Dim Cadena As String
        Cadena = mx.Message & vbCrLf & vbCrLf & mx.GetType().ToString() & vbCrLf & vbCrLf & "Stack Trace:" & vbCrLf & mx.StackTrace

        Try
            Dim sw As IO.StreamWriter = IO.File.AppendText(Execeptions)

            sw.WriteLine(vbCrLf & vbCrLf & Now & vbCrLf)
            sw.Write(Cadena)
            sw.Close()
        Catch ex As Exception
            Debug.WriteLine("--> Error writing to application log: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the name, the email and the running assembly's version to the EzBackupUsers service's
    ''' SendEmailNotification.
    ''' </summary>
    Private Sub SendRegistrationemail(ByVal Name As String, ByVal Email As String)
        Dim ebu As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        Dim SoftWareVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        ebu.SendEmailNotification(Name, Email, SoftWareVersion)
    End Sub


    ''' <summary>
    ''' This needs write access under HKLM and an existing Software\SOLROTIA\EzMigration key.
    ''' </summary>
    Private Sub MarkAsRegistered()
        'Create the registry key under this machine.
        'This will tell us that this version(s) is/are registered on this machine.
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        'open the registration subkey.
        Dim regEzRegistration As Microsoft.Win32.RegistryKey
        regEzRegistration = Microsoft.Win32.Registry.LocalMachine
        Dim SoftWareVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        reg = reg.OpenSubKey("Software\SOLROTIA\EzMigration\", True)
        ' CreateSubKey opens the key if it already exists, so registering again overwrites the
        ' values below instead of failing. The key is then reopened writable by its full path.
        reg.CreateSubKey("EzRegistration")
        regEzRegistration = regEzRegistration.OpenSubKey("Software\SOLROTIA\EzMigration\EzRegistration", True)
        'set the registration information of this computer on this key.
        regEzRegistration.SetValue("User", Environment.UserName)
        regEzRegistration.SetValue("Machine Name", Environment.MachineName)
        regEzRegistration.SetValue("Windows Version", Environment.OSVersion.ToString)
        ' Now is a DateTime, which SetValue stores as its string form.
        regEzRegistration.SetValue("Registration Time", Now)
        regEzRegistration.SetValue("Name", ResisteredUserName)
        regEzRegistration.SetValue("Email", RegisteredUserEmail)
        regEzRegistration.SetValue("Version", SoftWareVersion)
        ' Stays "No" until SubmitMyRegistration obtains a user ID and sets it to "Yes".
        regEzRegistration.SetValue("Submit", "No")
        regEzRegistration.Close()
        reg.Close()

    End Sub
    ''' <summary>
    ''' Writes the same machine details as MarkAsRegistered but no Name, Email or Submit, so any
    ''' existing values of those are kept. The key it creates makes IsRegistered return True;
    ''' without a "Yes" in Submit, the next CheckFullRegistration then submits whatever name and
    ''' email are stored.
    ''' </summary>
    Public Sub RegisterInstallInfo()
        'Create the registry key under this machine.
        'This will tell us that this version(s) is/are registered on this machine.
        Dim reg As Microsoft.Win32.RegistryKey
        reg = Microsoft.Win32.Registry.LocalMachine
        'open the registration subkey.
        Dim regEzRegistration As Microsoft.Win32.RegistryKey
        regEzRegistration = Microsoft.Win32.Registry.LocalMachine
        Dim SoftWareVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        reg = reg.OpenSubKey("Software\SOLROTIA\EzMigration\", True)
        reg.CreateSubKey("EzRegistration")
        regEzRegistration = regEzRegistration.OpenSubKey("Software\SOLROTIA\EzMigration\EzRegistration", True)
        'set the registration information of this computer on this key.
        regEzRegistration.SetValue("User", Environment.UserName)
        regEzRegistration.SetValue("Machine Name", Environment.MachineName)
        regEzRegistration.SetValue("Windows Version", Environment.OSVersion.ToString)
        regEzRegistration.SetValue("Registration Time", Now)
        regEzRegistration.SetValue("Version", SoftWareVersion)
        regEzRegistration.Close()
        reg.Close()

    End Sub

    Private Function IsFormValidated() As Boolean
        If txtFirstName.Text <> String.Empty AndAlso txtLastName.Text <> String.Empty _
            AndAlso System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$") Then
            ' These are the values MarkAsRegistered writes as Name and Email.
            ResisteredUserName = txtFirstName.Text + " " + txtLastName.Text
            RegisteredUserEmail = txtEmailAddress.Text
            Return True
        Else
            ' On failure both become a single space, not an empty string.
            ResisteredUserName = " "
            RegisteredUserEmail = " "
            Return False
        End If
    End Function

    ''' <summary>
    ''' btnOK's click handler closes the dialog with OK only when this returns True. On valid
    ''' input the result is True.
    ''' </summary>
    Public Function IsRegistrationDataValid() As Boolean

        Dim WS As New EzMigration.WebServices.EzRegistration.EzRegistration

        'SET first the form validation process
        If IsFormValidated() = False Then
            ' The dialog stays open, and RegistrestionSubmition records the failure.
            DisplayNotice(Me, "Please make sure all fields are completed and the email address is valid.")
            RegistrestionSubmition = "Invalid Data"
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult closes the modal dialog, and ShowDialog in CheckFullRegistration
        ' returns OK. Invalid input leaves DialogResult unset and the dialog open.
        If IsRegistrationDataValid() Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub txtEmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.TextChanged
        ' btnOK is recomputed only in this handler, so clearing a name after entering a valid
        ' email leaves it enabled; IsRegistrationDataValid re-checks every field on click.
        btnOK.Enabled = False
        If System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$") Then
            InvalidEmail.Visible = False
        Else
            InvalidEmail.Visible = True
        End If
        If txtFirstName.Text <> String.Empty AndAlso txtLastName.Text <> String.Empty _
            AndAlso System.Text.RegularExpressions.Regex.IsMatch(txtEmailAddress.Text, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$") Then

            btnOK.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Only toggles the warning label; btnOK is not updated here.
    ''' </summary>
    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If txtFirstName.Text = "" Then
            InvalidFirstName.Visible = True
        Else
            InvalidFirstName.Visible = False
        End If
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If txtLastName.Text = "" Then
            InvalidLastName.Visible = True
        Else
            InvalidLastName.Visible = False
        End If
    End Sub
    Private Sub TechSupportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Email As String = ""
        ' Customer ID entry is enabled only under the Assign_by_CustomerID scheme with an
        ' activated license.
        Me.PanelCustomerID.Enabled = False
        If LicenseSystem.Scheme = Licensing.Licensing.LicensingScheme.Assign_by_CustomerID Then
            If LicenseSystem.IsActivated Then
                Me.PanelCustomerID.Enabled = True
            End If
        End If
        Try
            If Email <> "" Then
                txtEmailAddress.Text = Email
            End If
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try
    End Sub

    Private Sub RegNowOrderID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegNowOrderID.Click
        ' Shown modelessly, so each click opens another regnowid window.
        Dim orderid As New regnowid
        orderid.Show()
    End Sub
End Class
