' Modal form that collects either a new build sub-account, a feature or a menu entry, showing one
' panel at a time. Each Start method brings its panel to the front and then shows the form
' modally. The feature and menu methods write into the caller's argument only when the dialog
' closes with OK. For a new build, StartAddingNewAccount stores two indexes; Button2 then reloads
' the account list from a binary file, builds a sub-account from the text boxes and three text
' lists, appends it under those indexes and rewrites the file.
Imports SOLROTIA.DataType.DataTypes
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


Public Class NewAccount
    Public OemAccounts As New List(Of OemAccount)
    ''' <summary>
    ''' The OEM and license-type positions set by StartAddingNewAccount; Button2 uses them to find
    ''' where the new build is appended.
    ''' </summary>
    Dim OemIndex As Integer
    Dim LicenseTypeIndex As Integer

    Public Sub StartAddingNewAccount(ByVal Oem As Integer, ByVal LicenseType As Integer)
        OemIndex = Oem
        LicenseTypeIndex = LicenseType

        PanelAddNewAccount.BringToFront()

        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' On cancel, Feature is left exactly as the caller passed it.
    ''' </summary>
    Public Sub StartAddingFeature(ByRef Feature As Feature)
        PanelAddNewFeature.BringToFront()
        If Me.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The values are read after the dialog returns, only when it was closed with OK.
        Feature.Name = TBNewFeature.Text
        Feature.status = False
        ' Status is True only when the combo text is exactly "Enable"; any other text leaves it
        ' False.
        If CBFeatureSetting.Text = "Enable" Then
            Feature.status = True
        End If

    End Sub
    Public Sub StartAddingMenu(ByRef Menu As Menu)
        PanelAddMenu.BringToFront()
        ' The name is cleared before showing the dialog, so a cancelled dialog hands back an empty
        ' name the caller can test.
        Menu.Name = ""
        If Me.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Menu.Name = TBNewMenu.Text
        Menu.status = False
        If CBMenuSetting.Text = "Enable" Then
            Menu.status = True
        End If

    End Sub
    Public Sub ModifyAccount(ByRef Account As OemAccount)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = "dll files (*.dll)|*.dll"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the bare file name is kept, not its folder; it is later stored as the build's
            ' LicenseFile.
            TBFileName.Text = Path.GetFileName(OpenFileDialog1.FileName)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim formatter As New BinaryFormatter

        ' Reloading before the append means the new build joins the list as saved on disk.
        If System.IO.File.Exists(AllowedFeatursList) Then

            Try
                Using stream As New FileStream(AllowedFeatursList, FileMode.Open, FileAccess.ReadWrite)
                    ' On success this replaces the whole list held by the form. If the file is
                    ' missing, the current list is kept.
                    OemAccounts = CType(formatter.Deserialize(stream), List(Of OemAccount))
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If

        Dim NewBuildSubAccount As OemSubAccount
        NewBuildSubAccount.Build = TBNewBuild.Text
        NewBuildSubAccount.Password = TBNewPassword.Text
        NewBuildSubAccount.LicenseFile = TBFileName.Text
        NewBuildSubAccount.BuildDescription = TBBuildDescription.Text
        NewBuildSubAccount.PackageDiscription = TBProductDescription.Text
        NewBuildSubAccount.Features = New List(Of Feature)
        NewBuildSubAccount.Menus = New List(Of Menu)
        NewBuildSubAccount.Popups = New List(Of Popup)
        NewBuildSubAccount.LicensePurchaeUrl = TBPurchsingUrl.Text
        NewBuildSubAccount.MaintanecePurchaeUrl = TBMainenacePurchsingUrl.Text
        AddListOfAllFeatures(NewBuildSubAccount)
        AddListOfSupportedMenus(NewBuildSubAccount)
        AddListOfAllowedPopups(NewBuildSubAccount)
        ' Both indexes must be in range for the loaded list, or this throws outside any Try. If
        ' the file was missing, the in-memory list is used instead.
        OemAccounts.Item(OemIndex).License_Type.Item(LicenseTypeIndex).BuildType.Add(NewBuildSubAccount)

        Try
            ' Serializing into memory first means the file is truncated by FileMode.Create only
            ' after serialization has succeeded, so a failure leaves the old file intact.
            Dim buffer As New MemoryStream()
            formatter.Serialize(buffer, OemAccounts)
            Using stream As New FileStream(AllowedFeatursList, FileMode.Create, FileAccess.Write)
                buffer.WriteTo(stream)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' The form closes only when the save succeeded; on an error it stays open after the
        ' message.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps a license index to a scheme: 0 gives ActivationScheme and 1 gives ProductCodeScheme.
    ''' </summary>
    Private Function GetLicenseSchme(ByVal License As Integer) As LisenceScheme
        Select Case License
            Case 0
                Return LisenceScheme.ActivationScheme
            Case 1
                Return LisenceScheme.ProductCodeScheme
        End Select
    End Function
   
    Sub AddListOfAllFeatures(ByRef NewAccount As OemSubAccount)
        Dim featureEntry As New Feature
        If NewAccount.Features Is Nothing Then
            NewAccount.Features = New List(Of Feature)
        End If
        ' The path is built by plain concatenation, so OemSetupFolder must end with a path
        ' separator.
        If IO.File.Exists(My.Settings.OemSetupFolder & "Oem\FeaturesList.txt") Then
            Dim sr As StreamReader = File.OpenText(My.Settings.OemSetupFolder & "Oem\FeaturesList.txt")
            ' Peek returns -1 at end of stream. Every line is added here, blank ones included,
            ' unlike the menu and popup lists.
            Do While sr.Peek() <> -1
                featureEntry.Name = sr.ReadLine()
                featureEntry.status = True
                NewAccount.Features.Add(featureEntry)
            Loop
            sr.Close()
        End If

    End Sub
    Sub AddListOfSupportedMenus(ByRef NewAccount As OemSubAccount)
        Dim menus As New Menu
        If NewAccount.Menus Is Nothing Then
            NewAccount.Menus = New List(Of Menu)
        End If
        If IO.File.Exists(My.Settings.OemSetupFolder & "Oem\MenuList.txt") Then
            Dim sr As StreamReader = File.OpenText(My.Settings.OemSetupFolder & "Oem\MenuList.txt")
            Do While sr.Peek() <> -1
                menus.Name = sr.ReadLine()
                ' Blank lines are skipped, so a trailing newline adds no empty menu.
                If menus.Name <> "" Then
                    menus.status = True
                    NewAccount.Menus.Add(menus)
                End If
            Loop
            sr.Close()
        End If
    End Sub
    Sub AddListOfAllowedPopups(ByRef NewAccount As OemSubAccount)
        Dim popupEntry As New Popup
        If NewAccount.Popups Is Nothing Then
            NewAccount.Popups = New List(Of Popup)
        End If
        If IO.File.Exists(My.Settings.OemSetupFolder & "Oem\PopupsList.txt") Then
            Dim sr As StreamReader = File.OpenText(My.Settings.OemSetupFolder & "Oem\PopupsList.txt")
            Do While sr.Peek() <> -1
                popupEntry.Name = sr.ReadLine()
                If popupEntry.Name <> "" Then
                    popupEntry.status = True
                    NewAccount.Popups.Add(popupEntry)
                End If
            Loop
            sr.Close()
        End If
    End Sub

    Private Sub NewAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 is the default choice for both combos, before any panel is shown.
        CBMenuSetting.SelectedIndex = 0
        CBFeatureSetting.SelectedIndex = 0
    End Sub

    Private Sub BSaveFeature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSaveFeature.Click
        ' Setting DialogResult on a modal form closes it and makes ShowDialog return OK, which
        ' lets StartAddingFeature read the fields.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BSaveNewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSaveNewMenu.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
