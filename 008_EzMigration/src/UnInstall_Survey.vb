' Shows an uninstall survey form, then sends it through a survey web service. UnInst_Survey stores
' the license object and shows the dialog. Either button calls SendSurvey, which collects registry
' values, license data and the form's checkbox and text answers into two matching string arrays.
' It then sends them with the assembly version and saves a short answer summary back on the
' license object.
Imports EzMigration.WebServices
Public Class UnInstall_Survey
    Public MySurvey As SurveyData
    Public LicenseSystem As Licensing.Licensing.LicenseSystem
    ''' <summary>
    ''' Subkey name that GetRedistrationInfo appends to the base registry path.
    ''' </summary>
    Private Const EZREGISTRATION_VALUE As String = "EzRegistration"

    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As Long) As Long
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long

    Public Structure MySurveyQuestion
        Dim Question As String
        Dim Answers() As String
    End Structure
    Public Structure SurveyData
        Dim Question() As MySurveyQuestion
    End Structure
    ''' <summary>
    ''' The dialog is shown modally only when a connection is reported, so with no connection
    ''' nothing is sent and the license flags stay untouched.
    ''' </summary>
    Public Sub UnInst_Survey(ByVal LicenseSystem_1 As Licensing.Licensing.LicenseSystem)

        LicenseSystem = LicenseSystem_1
        If GlobalModule.InternetConnectionIsAvailable Then
            Me.TopMost = True
            Me.ShowDialog()
        End If
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SendSurvey()
    End Sub
    ''' <summary>
    ''' SurveyQ_A(i) holds a label and QuestioAnswer(i) holds its answer; indices 0 to 11 are filled
    ''' in a fixed order that the service receives as is.
    ''' </summary>
    Private Sub SendSurvey()
        'Send UnInstall Report
        Dim SurveyQ_A(11) As String
        Dim QuestioAnswer(11) As String
        Dim Email As New WebServices.EzSurvey.EzSurvey()
        'Just so we now that this customer was a s suerver
        LicenseSystem.Survey = True
        SurveyQ_A(0) = "User Name - " & GetRedistrationInfo("User")
        QuestioAnswer(0) = ""
        SurveyQ_A(1) = "Machine Name - " & GetRedistrationInfo("Machine Name")
        QuestioAnswer(1) = ""
        SurveyQ_A(2) = "Registration Time - " & GetRedistrationInfo("Registration Time")
        QuestioAnswer(2) = ""
        SurveyQ_A(3) = "Intallation time -" & GetEzMigrationRegistryInfo("Install Time")
        QuestioAnswer(3) = "unInstall Time - " & Now()
        SurveyQ_A(4) = "User Registration Name - " & GetRedistrationInfo("Name")
        QuestioAnswer(4) = ""
        SurveyQ_A(5) = "User Registration Email - " & GetRedistrationInfo("Email")
        QuestioAnswer(5) = ""
        SurveyQ_A(6) = ("License Type - " & LicenseSystem.Prefix)
        ' Shows 0 when the Demos value is missing or unreadable.
        QuestioAnswer(6) = "Total Number of demos - " & GetNumberOfDemos()
        SurveyQ_A(7) = " Attempt to Purchase - " & GetEzMigrationRegistryInfo("Purchase License Attempt")
        QuestioAnswer(7) = " Attempt to Activate - " & GetEzMigrationRegistryInfo("Activation Attempt")
        SurveyQ_A(8) = ""
        QuestioAnswer(8) = ""
        SurveyQ_A(9) = Me.labelQuestion2.Text
        ' Answer keeps only the last checked reason plus the free text. With Price and Operation
        ' both checked, QuestioAnswer(9) becomes "Price ,Operation" but Answer becomes
        ' "Operation".
        Dim Answer As String = ""
        ' Index 10 is assigned only when Price is checked; otherwise both of its entries stay
        ' unset.
        If Me.CBPrice.Checked Then
            QuestioAnswer(9) = "Price ,"
            SurveyQ_A(10) = "What price would you Pay - $" & Me.NumericUpDownPrice.Value
            QuestioAnswer(10) = ""
            Answer = String.Format("I would pay - {0}", Me.NumericUpDownPrice.Value)
        End If
        If Me.CBLackOfPerfomance.Checked Then
            QuestioAnswer(9) &= "Lack Of Features ,"
            Answer = "Lack of features"
        End If
        If Me.CBOpertion.Checked Then
            QuestioAnswer(9) &= "Operation"
            Answer = "Operation"
        End If

        SurveyQ_A(11) = Me.labelQuestion3.Text
        QuestioAnswer(11) = Me.textBAneser3.Text
        Answer = Answer & vbCrLf & textBAneser3.Text
        ''GE the version
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim ver As String = "EzMigration - " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        ' Any failure from the web call is swallowed, so the answer is still stored and the form
        ' still closes.
        Try
            Email.EmailSurveyResults(ver, SurveyQ_A, QuestioAnswer)
        Catch ex As Exception

        End Try
        ''remember the answer
        LicenseSystem.SurveyInfo = Answer
        Windows.Forms.Cursor.Current = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel also submits, so the same data is sent whichever button closes the form.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        SendSurvey()
    End Sub

    ''' <summary>
    ''' Reads a named value from the registration subkey under LocalMachine. A missing value gives
    ''' Nothing, which joins into the survey strings as empty text.
    ''' </summary>
    Function GetRedistrationInfo(ByVal key As String) As String
        Dim Value As String = ""
        Dim Registry As Microsoft.Win32.RegistryKey
        Registry = Microsoft.Win32.Registry.LocalMachine
        Try
            ' The key is opened read-only. If it is missing or cannot be opened, the call throws
            ' and the function returns "".
            Registry = Registry.OpenSubKey("Software\SOLROTIA\EzMigration\" & EZREGISTRATION_VALUE, False)


            Value = Registry.GetValue(key)

            Registry.Close()
        Catch ex As Exception

        End Try
        Return Value
    End Function
    ''' <summary>
    ''' Same pattern as GetRedistrationInfo, but reads from the base key instead of the registration
    ''' subkey.
    ''' </summary>
    Function GetEzMigrationRegistryInfo(ByVal Key As String) As String
        Dim Value As String = ""
        Dim Registry As Microsoft.Win32.RegistryKey
        Registry = Microsoft.Win32.Registry.LocalMachine
        Try
            Registry = Registry.OpenSubKey("Software\SOLROTIA\EzMigration\", False)


            Value = Registry.GetValue(Key)

            Registry.Close()
        Catch ex As Exception

        End Try
        Return Value
    End Function
    ''' <summary>
    ''' A missing key, a missing value or a value that cannot convert to Integer all end in the
    ''' catch, so the result stays 0.
    ''' </summary>
    Function GetNumberOfDemos() As Integer
        Dim Value As Integer = 0
        Dim Registry As Microsoft.Win32.RegistryKey
        Registry = Microsoft.Win32.Registry.LocalMachine
        Try
            Registry = Registry.OpenSubKey("Software\SOLROTIA\EzMigration\", False)


            Value = Registry.GetValue("Demos")

            Registry.Close()
        Catch ex As Exception

        End Try
        Return Value
    End Function
    ''' <summary>
    ''' LicenseType 0 maps to "Solo" and any other value maps to "RegNow"; an exception yields "".
    ''' </summary>
    Function GetLicenseType() As String
        Try

            If GlobalModule.LicenseType = 0 Then
                Return "Solo"
            Else
                Return "RegNow"

            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Shows the price input and its label only while Price is checked, and SendSurvey reads the
    ''' price under that same condition.
    ''' </summary>
    Private Sub CBPrice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPrice.CheckedChanged
        If Me.CBPrice.Checked Then
            Me.NumericUpDownPrice.Visible = True
            Me.LabelPrice_1.Visible = True
        Else
            Me.NumericUpDownPrice.Visible = False
            Me.LabelPrice_1.Visible = False
        End If
    End Sub

    End Class
