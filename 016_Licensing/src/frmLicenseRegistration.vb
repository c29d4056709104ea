' Shows a license registration form that loads the user's existing registration from a licensing
' server, lets them view or edit it, and sends the changes back. On load, the form picks a lookup
' path from GlobalInfo.LicenseSystem.Scheme: the SOLO client services for SoftwareKey, or a web
' query for SoftwarePassport. It then opens read-only (view mode) if a registration was found, or
' editable (edit mode) otherwise. The Edit/Update button toggles between the two modes; on Update
' it submits through the same scheme switch and closes the form with a DialogResult. Validating
' handlers check each field while editing. They rely on the Edit button's caption to know the
' current mode.
Imports System.Windows.Forms
Imports SKCLNET.SKC
Imports SKCLNET
Imports SOLROTIA.DataType
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Text

Public Class frmLicenseRegistration
#Region "Members"

    ''' <summary>
    ''' Result reported by this form's lookup and update routines; FAILURE takes the implicit value
    ''' 1.
    ''' </summary>
    Public Enum ReturnCodes As Integer
        SUCCESS = 0
        FAILURE
    End Enum

    ''' <summary>
    ''' Numeric result codes compared against the ResultCode property of the SOLO client service
    ''' objects.
    ''' </summary>
    Private Enum SOLO_ReturnCodes As Integer
        Success = 0
        InvalidParameter = 100
        NotRegistered = 300
        AlreadyRegistered = 300
    End Enum


    ''' <summary>
    ''' License ID and password given to the constructor. They are passed unchanged to every server
    ''' lookup and update.
    ''' </summary>
    Private _licenseCode As Integer
    Private _password As String
    ''' <summary>
    ''' Set only by GetExistingSoloRegistrationInfo. It chooses view or edit mode on load, and
    ''' whether UpdateSoloRegistrationData re-registers or updates.
    ''' </summary>
    Private _alreadyRegistered As Boolean
    ''' <summary>
    ''' License file taken from the SoftwareKey licensing system when the form is constructed.
    ''' UpdateLicenseFile writes the registration fields into it.
    ''' </summary>
    Private LicenseFile As LFile = Licensing.LicenseSystem.SoftwareKey.GetLicenseFile
    ''' <summary>
    ''' Cached SOLO registration lookup. It is created on the first call and replaced when the
    ''' server rejects the password as an invalid parameter.
    ''' </summary>
    Dim wsSoloRegInfo As MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck = Nothing
    Private mouse_offset As System.Drawing.Point

#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Both arguments are optional, so a form built with no arguments queries the server with
    ''' license 0 and an empty password.
    ''' </summary>
    Public Sub New(Optional ByVal licenseCode As Integer = 0, Optional ByVal password As String = "")
        InitializeComponent()

        _licenseCode = licenseCode
        _password = password
    End Sub
    Public ReadOnly Property LicenseCode() As Integer
        Get
            Return _licenseCode
        End Get
    End Property
    Public ReadOnly Property Password() As String
        Get
            Return _password
        End Get
    End Property
    Public ReadOnly Property AlreadyRegistered() As Boolean
        Get
            Return _alreadyRegistered
        End Get
    End Property
#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Loads and shows the form. It scales the fonts, defaults the State and Country lists, and
    ''' pulls any existing registration before choosing view or edit mode.
    ''' </summary>
    Private Sub frmLicenseRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SysDPI As SystemDPI = New SystemDPI
        SysDPI.FontAdjustSize(Me)

        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        cmbState.SelectedIndex = 0
        cmbCountry.SelectedItem = "UNITED STATES"
        ' The Cancel button does not cause validation, so clicking it never gets blocked by a
        ' field whose Validating handler cancels focus change; the Edit/Update button does.
        UBEdit.CausesValidation = True
        UBCancel.CausesValidation = False
        Select Case GlobalInfo.LicenseSystem.Scheme
            Case Licensing.LicensingScheme.SoftwareKey
                ' If the SOLO lookup fails, the form cancels itself and skips the mode setup
                ' below.
                If GetExistingSoloRegistrationInfo() = ReturnCodes.FAILURE Then
                    UBCancel_Click(sender, e)
                    Exit Sub
                End If
                ' A registered SoftwareKey user whose local license file has no user name gets the
                ' server's details copied into the file.
                If AlreadyRegistered Then
                    If LicenseFile.RegUser = "" Then
                        UpdateLicenseFile()
                    End If
                End If
            Case Licensing.LicensingScheme.SoftwarePassport
                If GetExistingRegNowRegistrationInfo() = ReturnCodes.FAILURE Then
                    UBCancel_Click(sender, e)
                    Exit Sub
                End If
        End Select
        If AlreadyRegistered Then
            SetViewMode()

        Else
            SetEditMode()
        End If

        Me.Show()
    End Sub

    ''' <summary>
    ''' Looks up the current registration on the SOLO server and, if one exists, fills every field
    ''' from it. If the server answers InvalidParameter (100), the lookup is retried with the
    ''' password upper-cased and then lower-cased. For example, "abc1" is tried as "abc1", then
    ''' "ABC1", then "abc1". Success marks the form as registered. Code 300 counts as not registered
    ''' but still returns SUCCESS, so the user can register. Any other code or an exception is
    ''' logged and returns FAILURE; a bad code also tells the user the license ID is no longer
    ''' valid.
    ''' </summary>
    Private Function GetExistingSoloRegistrationInfo() As ReturnCodes
        Try
            If wsSoloRegInfo Is Nothing Then
                wsSoloRegInfo = New MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck(LicenseCode, Password, 0)
            End If
            If wsSoloRegInfo.ResultCode = SOLO_ReturnCodes.InvalidParameter Then
                wsSoloRegInfo = New MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck(LicenseCode, Password.ToUpper, 0)
            End If
            If wsSoloRegInfo.ResultCode = SOLO_ReturnCodes.InvalidParameter Then
                wsSoloRegInfo = New MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck(LicenseCode, Password.ToLower, 0)
            End If
            If wsSoloRegInfo.ResultCode = SOLO_ReturnCodes.Success Then
                _alreadyRegistered = True

                txtFirstName.Text = wsSoloRegInfo.FirstName
                txtLastName.Text = wsSoloRegInfo.LastName
                txtCompany.Text = wsSoloRegInfo.Company
                txtAddress1.Text = wsSoloRegInfo.Address1
                txtAddress2.Text = wsSoloRegInfo.Address2
                txtCity.Text = wsSoloRegInfo.City
                cmbState.Text = wsSoloRegInfo.StateProvince
                txtZipCode.Text = wsSoloRegInfo.PostalCode
                cmbCountry.Text = wsSoloRegInfo.Country
                txtPhoneNumber.Text = wsSoloRegInfo.Phone
                txtEmailAddress.Text = wsSoloRegInfo.Email

                ' Clears any leftover error icons, since the fields now hold server data.
                frmLicenseRegistration_ErrorProvider.SetError(txtFirstName, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtLastName, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtCompany, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtAddress1, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtAddress2, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtCity, "")
                frmLicenseRegistration_ErrorProvider.SetError(cmbState, "")
                frmLicenseRegistration_ErrorProvider.SetError(cmbCountry, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtPhoneNumber, "")
                frmLicenseRegistration_ErrorProvider.SetError(txtEmailAddress, "")
                ' Returns -1 when the server's state text is not an exact list item. In that case
                ' the selection and text are cleared, so the user must pick a listed state.
                If cmbState.FindStringExact(wsSoloRegInfo.StateProvince) = -1 Then
                    cmbState.SelectedItem = Nothing
                    cmbState.Text = ""
                End If
                ' An unlisted country is kept as free text with no selected item. The United
                ' States checks below compare SelectedItem, so they do not run for it.
                If cmbCountry.FindStringExact(wsSoloRegInfo.Country) = -1 Then
                    cmbCountry.SelectedItem = Nothing
                    cmbCountry.Text = wsSoloRegInfo.Country
                End If
                Return ReturnCodes.SUCCESS
            ElseIf wsSoloRegInfo.ResultCode = SOLO_ReturnCodes.AlreadyRegistered Then
                _alreadyRegistered = False
                Return ReturnCodes.SUCCESS
            Else
                GlobalInfo.WriteToLog("Error getting license registration information (err=" & wsSoloRegInfo.ResultCode & ")")
                GlobalInfo.EzbMsgBox("The License ID you are using '" & LicenseCode & "' is no longer valid", MessageBoxButtons.OK, Nothing)
                Return ReturnCodes.FAILURE
            End If
        Catch ex As Exception
            GlobalInfo.WriteToLog("Error getting license registration information: " & ex.Message)
            Return ReturnCodes.FAILURE
        End Try
    End Function
    ''' <summary>
    ''' Asks the user web service whether this user is already registered and copies the returned
    ''' details into the fields when status is True. It never sets the registered flag, so this
    ''' scheme always opens in edit mode. Exceptions are shown to the user in a message box.
    ''' </summary>
    Private Function GetExistingRegNowRegistrationInfo() As ReturnCodes
        Dim webSupport As New LogsWizard.WebSupport
        Dim userInfoQuery As New LogsWizard.WebServices.EzBackupUsers.WebQueryUserInfo
        userInfoQuery.UserInfo = New LogsWizard.WebServices.EzBackupUsers.RegistrationInfo

        Try
            webSupport.Query(LogsWizard.WebServices.EzBackupUsers.QueryType.QueryAlreadyRegisteredUser, userInfoQuery)
            If userInfoQuery.status = True Then
                txtFirstName.Text = userInfoQuery.UserInfo.firstName
                txtLastName.Text = userInfoQuery.UserInfo.lastName
                txtCompany.Text = userInfoQuery.UserInfo.Company
                txtAddress1.Text = userInfoQuery.UserInfo.Address1
                txtAddress2.Text = userInfoQuery.UserInfo.Address2
                txtCity.Text = userInfoQuery.UserInfo.City
                cmbState.Text = userInfoQuery.UserInfo.State
                txtZipCode.Text = userInfoQuery.UserInfo.ZipCode
                cmbCountry.Text = userInfoQuery.UserInfo.Country
                txtPhoneNumber.Text = userInfoQuery.UserInfo.PhoneNumber
                txtEmailAddress.Text = userInfoQuery.UserInfo.email
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Copies the form into the local license file. City, state and zip share one address line,
    ''' joined by single spaces; for example "Austin", "TX", "78701" becomes "Austin TX 78701". An
    ''' empty state gives a double space. Country and e-mail are not stored here.
    ''' </summary>
    Private Sub UpdateLicenseFile()
        LicenseFile.RegUser = txtFirstName.Text.Trim & " " & txtLastName.Text.Trim
        LicenseFile.RegCompany = txtCompany.Text.Trim
        LicenseFile.RegAddress1 = txtAddress1.Text.Trim
        LicenseFile.RegAddress2 = txtAddress2.Text.Trim
        LicenseFile.RegAddress3 = txtCity.Text.Trim & " " & cmbState.Text.Trim & " " & txtZipCode.Text.Trim
        LicenseFile.RegPhone1 = txtPhoneNumber.Text.Trim
    End Sub

    ''' <summary>
    ''' Locks every input for read-only display. It sets the button captions that the Validating
    ''' handlers and the click handlers test to tell the modes apart.
    ''' </summary>
    Private Sub SetViewMode()
        txtFirstName.ReadOnly = True
        txtLastName.ReadOnly = True
        txtCompany.ReadOnly = True
        txtAddress1.ReadOnly = True
        txtAddress2.ReadOnly = True
        txtCity.ReadOnly = True
        txtZipCode.ReadOnly = True
        txtPhoneNumber.ReadOnly = True
        txtEmailAddress.ReadOnly = True

        cmbState.Enabled = False
        cmbCountry.Enabled = False

        UBCancel.Text = "Continue"
        UBEdit.Text = "Edit"

        lblUserRegistrationTitle.Text = "Click Edit to update your license registration information."
    End Sub
    ''' <summary>
    ''' Unlocks every input and sets the captions for editing. "Update" on the Edit button turns
    ''' field validation back on.
    ''' </summary>
    Private Sub SetEditMode()
        txtFirstName.ReadOnly = False
        txtLastName.ReadOnly = False
        txtCompany.ReadOnly = False
        txtAddress1.ReadOnly = False
        txtAddress2.ReadOnly = False
        txtCity.ReadOnly = False
        txtZipCode.ReadOnly = False
        txtPhoneNumber.ReadOnly = False
        txtEmailAddress.ReadOnly = False

        cmbState.Enabled = True
        cmbCountry.Enabled = True

        UBCancel.Text = "Cancel"
        UBEdit.Text = "Update"

        lblUserRegistrationTitle.Text = "Update the following information to register your license."
    End Sub

    ''' <summary>
    ''' Submits the registration, sets DialogResult to OK or Cancel from the result, and closes the
    ''' form. The Static flag keeps its value between calls on this instance. A call made while an
    ''' earlier one is still running returns at once, and the flag is cleared after Close so a later
    ''' call can run again.
    ''' </summary>
    Private Sub btnUpdateRegistration()
        Static allreadyClosing As Boolean = False
        If allreadyClosing Then
            Exit Sub
        End If
        allreadyClosing = True

        AllRequiredFieldsAreEmpty()
        Dim ret As ReturnCodes = UpdateRegistration()

        If ret = ReturnCodes.SUCCESS Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

        Me.Close()
        If (allreadyClosing) Then
            allreadyClosing = False
        End If
    End Sub

    ''' <summary>
    ''' Focus returns False when a control cannot take focus, so this is True only if the
    ''' first-name, last-name and e-mail boxes can each receive focus in turn.
    ''' </summary>
    Private Function AllRequiredFieldsAreValid() As Boolean
        If txtFirstName.Focus() = True AndAlso txtLastName.Focus = True AndAlso txtEmailAddress.Focus = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True as soon as any one of first name, last name or e-mail is blank, and False only
    ''' when all three hold text.
    ''' </summary>
    Private Function AllRequiredFieldsAreEmpty() As Boolean

        If txtFirstName.Text = "" Then
            Return True
        End If
        If txtLastName.Text = "" Then
            Return True
        End If
        If txtEmailAddress.Text = "" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Shared required-field check for Address 1 and City. Unlike the other Validating handlers, it
    ''' has no view-mode early exit, so it runs in both modes. Cancelling keeps focus in the box and
    ''' selects its text for retyping.
    ''' </summary>
    Private Sub txtGeneral_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddress1.Validating, txtCity.Validating
        Dim errorMessage As String = ""
        Dim currentTextBox As TextBox = CType(sender, TextBox)

        If Not ValidText(currentTextBox.Text, errorMessage) Then
            e.Cancel = True
            currentTextBox.Select(0, currentTextBox.Text.Length)
            frmLicenseRegistration_ErrorProvider.SetError(currentTextBox, errorMessage)
        End If
    End Sub
    ''' <summary>
    ''' Any non-empty string passes, including whitespace only, because the text is not trimmed.
    ''' </summary>
    Private Function ValidText(ByVal text As String, ByRef errorMessage As String) As Boolean
        If text.Length = 0 Then
            errorMessage = "This is a required field"
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Each handler below returns early while the Edit button reads "Edit", which means view mode;
    ''' fields are only enforced while editing.
    ''' </summary>
    Private Sub txtFirstName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFirstName.Validating
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If
        If txtFirstName.Text = "" Then
            e.Cancel = True
            txtEmailAddress.Select(0, txtFirstName.Text.Length)
            frmLicenseRegistration_ErrorProvider.SetError(txtFirstName, "Please enter your first name")
        End If
    End Sub

    Private Sub txtLastName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLastName.Validating
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If
        If txtLastName.Text = "" Then
            e.Cancel = True
            txtEmailAddress.Select(0, txtLastName.Text.Length)
            frmLicenseRegistration_ErrorProvider.SetError(txtLastName, "Please enter your last name")
        End If
    End Sub

    ''' <summary>
    ''' A state is required only when the selected country item is exactly "UNITED STATES"; other
    ''' countries accept anything.
    ''' </summary>
    Private Sub cmbState_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbState.Validating
        Dim errorMessage As String = ""
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If

        If cmbCountry.SelectedItem = "UNITED STATES" Then
            If Not ValidUSState(cmbState.Text.Trim, errorMessage) Then
                e.Cancel = True
                cmbState.Select(0, cmbState.Text.Length)
                frmLicenseRegistration_ErrorProvider.SetError(cmbState, errorMessage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For United States entries a blank zip passes, because the error is raised only when trimmed
    ''' text is present and fails ValidZipCode.
    ''' </summary>
    Private Sub txtZipCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtZipCode.Validating
        Dim errorMessage As String = ""
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If
        If cmbCountry.SelectedItem = "UNITED STATES" Then
            If Not ValidZipCode(txtZipCode.Text.Trim, errorMessage) Then
                If txtZipCode.Text.Trim <> "" Then
                    e.Cancel = True
                    txtZipCode.Select(0, txtZipCode.Text.Length)
                    frmLicenseRegistration_ErrorProvider.SetError(txtZipCode, errorMessage)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the zip check: a blank phone passes, and a non-blank United States phone
    ''' must match ValidUSPhoneNumber.
    ''' </summary>
    Private Sub txtPhoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPhoneNumber.Validating
        Dim errorMessage As String = ""
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If
        If cmbCountry.SelectedItem = "UNITED STATES" Then
            If Not ValidUSPhoneNumber(txtPhoneNumber.Text.Trim, errorMessage) Then
                If txtPhoneNumber.Text.Trim <> "" Then
                    e.Cancel = True
                    txtPhoneNumber.Select(0, txtPhoneNumber.Text.Length)
                    frmLicenseRegistration_ErrorProvider.SetError(txtPhoneNumber, errorMessage)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' E-mail is required whatever the country, so a blank or malformed address keeps focus here.
    ''' </summary>
    Private Sub txtEmailAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmailAddress.Validating
        Dim errorMessage As String = ""
        If UBEdit.Text = "Edit" Then
            Exit Sub
        End If
        If Not ValidEmailAddress(txtEmailAddress.Text.Trim, errorMessage) Then
            e.Cancel = True
            txtEmailAddress.Select(0, txtEmailAddress.Text.Length)
            frmLicenseRegistration_ErrorProvider.SetError(txtEmailAddress, errorMessage)
        End If
    End Sub

    ''' <summary>
    ''' Only checks that something was chosen or typed; the text is not compared with the list.
    ''' </summary>
    Private Function ValidUSState(ByVal state As String, ByRef errorMessage As String) As Boolean
        If state = "" Then
            errorMessage = "Please select a valid US state"
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Accepts exactly five digits, optionally followed by a hyphen and four digits. "12345" and
    ''' "12345-6789" pass; "1234", "123456" and "12345-678" fail.
    ''' </summary>
    Private Function ValidZipCode(ByVal zipCode As String, ByRef errorMessage As String) As Boolean
        If zipCode.Length = 0 Then
            errorMessage = "A valid zip code is required"
            Return False
        End If
        If Regex.IsMatch(zipCode, "^\d{5}(-\d{4})?$") Then
            errorMessage = ""
            Return True
        Else
            errorMessage = "Please enter a valid 5- or 9- digit zip code"
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts ten digits in three groups (3, 3, 4). The first group may be in parentheses, and
    ''' each gap may hold one hyphen, dot or whitespace character. "(222) 222-2222" passes, and so
    ''' does "222.222.2222"; "222-22-22222" fails.
    ''' </summary>
    Private Function ValidUSPhoneNumber(ByVal phoneNumber As String, ByRef errorMessage As String) As Boolean
        If phoneNumber.Length = 0 Then
            errorMessage = "A valid phone number is required"
            Return False
        End If
        'Regex For Multiple phone number format (222) 222-2222 or 222 222 2222 or 2222224444
        If Regex.IsMatch(phoneNumber, "^(\(\d{3}\)|\d{3})[-.\s]?\d{3}[-.\s]?\d{4}$") Then
            errorMessage = ""
            Return True
        Else
            errorMessage = "Please enter a valid phone number"
            Return False
        End If
    End Function

    Private Function ValidEmailAddress(ByVal emailAddress As String, ByRef errorMessage As String) As Boolean
        If emailAddress.Length = 0 Then
            errorMessage = "A valid e-mail address is required"
            Return False
        End If
        If Regex.IsMatch(emailAddress, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$") Then
            errorMessage = ""
            Return True
        Else
            errorMessage = "E-mail address must be a valid e-mail address in the correct format. For example 'user@domain.com'"
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs after a control passes validation and clears its error icon. The list includes first
    ''' and last name, whose own handlers never clear their errors.
    ''' </summary>
    Private Sub txtGeneral_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbState.Validated, txtEmailAddress.Validated, txtAddress1.Validated, txtLastName.Validated, txtFirstName.Validated, _
            txtZipCode.Validated, txtCity.Validated, txtPhoneNumber.Validated
        frmLicenseRegistration_ErrorProvider.SetError(sender, "")
    End Sub

    ''' <summary>
    ''' Sends the update through the path matching the active licensing scheme; there is no branch
    ''' for any other scheme.
    ''' </summary>
    Private Function UpdateRegistration() As ReturnCodes
        Select Case GlobalInfo.LicenseSystem.Scheme
            Case Licensing.LicensingScheme.SoftwareKey
                Return UpdateSoloRegistrationData()
            Case Licensing.LicensingScheme.SoftwarePassport
                Return UpdateSofwarePasswordRegistrationData()
        End Select
    End Function

    ''' <summary>
    ''' Registers the license on the SOLO server, or updates the registration if one was found on
    ''' load. It separately pushes the same details to the user-info web service; a failure there
    ''' only shows a message and does not stop the SOLO result check. `update` is typed Object, so
    ''' ResultCode is read through late binding. On a Success code, the change is logged, confirmed
    ''' to the user and written into the local license file. Other codes and exceptions are only
    ''' logged.
    ''' </summary>
    Private Function UpdateSoloRegistrationData() As ReturnCodes
        Dim wsDevRegRep As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        Try
            Dim update As Object
            If AlreadyRegistered Then
                update = New MineTra.SOLOServer.Components.ClientServices.UpdateLicenseRegistration(LicenseCode, Password, "", 0, txtCompany.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim, txtCity.Text.Trim, cmbState.Text.Trim, _
                                                                                   txtZipCode.Text.Trim, cmbCountry.Text.Trim, txtPhoneNumber.Text.Trim, "", txtEmailAddress.Text.Trim, "", "")
            Else
                update = New MineTra.SOLOServer.Components.ClientServices.RegisterLicense(LicenseCode, Password, "", 0, txtCompany.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim, txtCity.Text.Trim, cmbState.Text.Trim, _
                                                                                   txtZipCode.Text.Trim, cmbCountry.Text.Trim, txtPhoneNumber.Text.Trim, "", txtEmailAddress.Text.Trim, "", "")

            End If

            'Update User Info Database
            Dim user_GUID As String = GlobalInfo.GetRegistrationUserID
            Dim userName As String = System.Environment.UserName
            Dim computerName As String = System.Environment.MachineName
            Dim webSupport As New LogsWizard.WebSupport
            Dim userInfo As New SOLROTIA.DataType.DataTypes.RegistrationInfo
            With userInfo
                .Company = txtCompany.Text.Trim
                .firstName = txtFirstName.Text.Trim
                .lastName = txtLastName.Text.Trim
                .Address1 = txtAddress1.Text.Trim
                .Address2 = txtAddress2.Text.Trim
                .City = txtCity.Text.Trim
                .State = cmbState.Text.Trim
                .ZipCode = txtZipCode.Text.Trim
                .Country = cmbCountry.Text.Trim
                .PhoneNumber = txtPhoneNumber.Text.Trim
                .email = txtEmailAddress.Text.Trim
                .Product = GlobalInfo.LicenseSystem.ProductType
            End With
            Try
                webSupport.UpdateUserInfo(userInfo)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            If update.ResultCode = SOLO_ReturnCodes.Success Then
                GlobalInfo.WriteToLog("Successfully updated license registration information at " & Now())
                GlobalInfo.EzbMsgBox("License registration information has been successfully updated", MessageBoxButtons.OK, Nothing)
                UpdateLicenseFile()
                Return ReturnCodes.SUCCESS
            Else
                GlobalInfo.WriteToLog("Error updating license registration information (err=" & update.ResultCode & ") at " & Now())
            End If
        Catch ex As Exception
            GlobalInfo.WriteToLog("Error updating license registration information: " & ex.Message)
        End Try
    End Function

    Private Function UpdateSofwarePasswordRegistrationData() As ReturnCodes
        'Update User Info Database
        Dim notification As New LogsWizard.WebServices.EzBackupUsers.WebNotification
        ' UserInfo is assigned before any field is filled, because every assignment below writes
        ' through it.
        notification.UserInfo = New LogsWizard.WebServices.EzBackupUsers.RegistrationInfo
        notification.Type = LogsWizard.WebServices.EzBackupUsers.NotificationType.UpdateRegNowUser

        ' Builds a notification carrying the entered details plus the product, scheme, build, OEM
        ' name and user ID, then sends it to the user web service. A send failure is only logged.
        Dim wsDevRegRep As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Get the user info from registration data
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        notification.UserInfo.firstName = txtFirstName.Text.Trim
        notification.UserInfo.lastName = txtLastName.Text.Trim
        notification.UserInfo.Address1 = txtAddress1.Text.Trim
        notification.UserInfo.Address2 = txtAddress2.Text.Trim
        notification.UserInfo.Company = txtCompany.Text.Trim
        notification.UserInfo.City = txtCity.Text.Trim
        notification.UserInfo.State = cmbState.Text.Trim
        notification.UserInfo.ZipCode = txtZipCode.Text.Trim
        notification.UserInfo.Country = cmbCountry.Text.Trim
        notification.UserInfo.PhoneNumber = txtPhoneNumber.Text.Trim
        notification.UserInfo.email = txtEmailAddress.Text.Trim
        notification.UserInfo.Product = GlobalInfo.LicenseSystem.ProductType
        notification.UserInfo.LicenseSchem = GlobalInfo.LicenseSystem.Scheme
        notification.UserInfo.Edition = GlobalInfo.LicenseSystem.Build
        notification.UserInfo.Oem = GlobalInfo.LicenseSystem.OemName
        notification.UserID = GlobalFunctions.GetUserID(GlobalInfo.LicenseSystem.ProductType)
        ' Downloads a short response from a web address and stores its ASCII text as the user's
        ' IP. This is done before the send, so the notification waits on that download.
        Dim webClient As New WebClient()
        notification.UserInfo.IP = Encoding.ASCII.GetString(webClient.DownloadData("http://whatismyip.com/automation/n09230945.asp"))
        webClient.Dispose()
        Try
            wsDevRegRep.Notification(notification)
        Catch ex As Exception
            GlobalInfo.WriteToLog("Notificton -> " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' True only when a file exists at the path held in RecovertCDISOPath.
    ''' </summary>
    Private Function IsThatCDIntallation() As Boolean
        If System.IO.File.Exists(RecovertCDISOPath) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The button's caption gives its role. "Continue" (view mode) pushes the shown details to the
    ''' user database, then closes with OK. "Cancel" (edit mode) only sets DialogResult to Cancel,
    ''' which closes the form when it is shown modally.
    ''' </summary>
    Private Sub UBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancel.Click
        Select Case UBCancel.Text
            Case "Continue"
                UpdateUserDataBaseInfo()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Hide()
                Me.Close()
                System.Windows.Forms.Application.DoEvents()
            Case "Cancel"
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
    ''' <summary>
    ''' Sends the form's current contents, with this machine's user and computer names, to the
    ''' user-info web service as an insert-or-update keyed by the registration user ID. The license
    ''' type passed is always SoftwareKey.
    ''' </summary>
    Private Sub UpdateUserDataBaseInfo()
        Dim user_GUID As String = GlobalInfo.GetRegistrationUserID
        Dim userName As String = System.Environment.UserName
        Dim computerName As String = System.Environment.MachineName
        Dim wsDevRegRep As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
        wsDevRegRep.UpdateInsertUserInfo(user_GUID, LogsWizard.WebServices.EzBackupUsers.LicenseType.SoftwareKey, LicenseCode, Password, userName, computerName, txtCompany.Text.Trim, txtFirstName.Text.Trim,
                                        txtLastName.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim, txtCity.Text.Trim, cmbState.Text.Trim,
                                        txtZipCode.Text.Trim, cmbCountry.Text.Trim, txtPhoneNumber.Text.Trim, txtEmailAddress.Text.Trim)
    End Sub

    ''' <summary>
    ''' Toggles between modes. On "Update", the caption is switched back to "Edit" before
    ''' submitting, so any Validating handler that fires while the form closes takes its view-mode
    ''' early exit.
    ''' </summary>
    Private Sub UBEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBEdit.Click
        Select Case UBEdit.Text
            Case "Edit"
                UBEdit.Text = "Update"
                SetEditMode()
            Case "Update"
                UBEdit.Text = "Edit"
                SetViewMode()
                btnUpdateRegistration()
        End Select
    End Sub

#End Region

End Class
