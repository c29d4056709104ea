' Maintains a three-level catalogue of OEM accounts, each holding license-type entries that each
' hold build entries with features, menus, popups, coupons and product details, and stores the
' whole list in one binary file through BinaryFormatter. Loading reads that file or builds a
' default catalogue, fills missing coupon lists, saves, and fills the account-name combo. Choosing
' a name cascades into the license-type combo, then the build combo, and the build choice fills
' the text fields and the three grids. The current build is addressed by the Oem field plus the
' selected indices of CBLicenseType and CBOemBuild, so every editing handler depends on those
' selections being valid. Edits to fields and grid rows reach the list through UdpateAccount, and
' most changes end in SaveOemAccount rewriting the entire file.
Imports System.IO
Imports Infragistics.Win.UltraWinDataSource
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports SOLROTIA.DataType.DataTypes
Imports System.Runtime.Serialization.Formatters.Binary

Public Class OemManger
    ''' <summary>
    ''' The in-memory catalogue that every handler reads and edits. ReadOemList replaces it with the
    ''' file's contents, and SaveOemAccount writes it out whole.
    ''' </summary>
    Public OemAccounts As New List(Of OemAccount)
    ''' <summary>
    ''' Position in OemAccounts of the account being edited, taken from CBOemName.SelectedIndex. The
    ''' grid loaders, the double-click add, DeleteLicenseMenu_Click and UdpateAccount use it as
    ''' their first index.
    ''' </summary>
    Public Oem As Integer
#Region "Accounts  Form Initiatation"
    ''' <summary>
    ''' The table selector starts on Features so the grid is bound to UDSFeatures before LoadOemList
    ''' sets the name selection that fills it.
    ''' </summary>
    Private Sub OemManger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CBSelectedTable.SelectedItem = "Features"
        LoadOemList()
        Me.PanelOemAccountsManager.BringToFront()

    End Sub
#End Region
#Region "Manage OEM Accounts List"
    ''' <summary>
    ''' Fills OemAccounts, gives every build a coupon list if it has none, saves, then rebuilds the
    ''' name combo. With ReadList False the list already in memory is used and the file is not read.
    ''' </summary>
    Private Sub LoadOemList(Optional ByVal ReadList As Boolean = True)
        Dim Index As Integer
        Dim AccountDetails As New Collection
        Dim LevelOneAccount As OemAccount
        Dim LevelTwoSubAccount As License_Type
        Dim LevelThreeSubaccount As OemSubAccount
        Dim TotalBuilds, Oem, LicType As Integer
        Dim NewAccounts As New NewAccount
        If ReadList = True Then
            ReadOemList()
        End If

        ' An empty list, whether the file is missing, unreadable or holds no accounts, is replaced
        ' by a default catalogue of two accounts with two license types each. The first account
        ' gets 8 builds per license type (16 in all) and the second gets 3 (6 in all).
        If OemAccounts.Count = 0 Then
            'Create New OEM account list
            For Oem = 1 To 2
                LevelOneAccount = Nothing
                LevelOneAccount.License_Type = New List(Of License_Type)
                For LicType = 1 To 2
                    LevelTwoSubAccount = Nothing
                    ' LicType runs 1 to 2, so the license-type entries come out in the order
                    ' Standard, then Software_Passport.
                    LevelTwoSubAccount.LicenseSchem = GetLicenseSchme(LicType - 1)
                    LevelTwoSubAccount.BuildType = New List(Of OemSubAccount)
                    LevelOneAccount.License_Type.Add(LevelTwoSubAccount)
                    ' GetOemName is called on every license-type pass. It sets both the build
                    ' count that bounds the inner loop and the account name, using the 0-based
                    ' account index.
                    GetOemName(Oem - 1, TotalBuilds, LevelOneAccount.Name)

                    ' Each build gets its name, the full feature, menu and popup lists from
                    ' NewAccount, an empty coupon list, and the values found in the defaults text
                    ' file.
                    For Index = 0 To TotalBuilds - 1
                        LevelThreeSubaccount = Nothing
                        LevelThreeSubaccount.Build = GetAccountBuildName(Oem - 1, Index)
                        'Required information
                        LevelThreeSubaccount.Features = New List(Of Feature)
                        NewAccounts.AddListOfAllFeatures(LevelThreeSubaccount)
                        LevelThreeSubaccount.Menus = New List(Of Menu)
                        NewAccounts.AddListOfSupportedMenus(LevelThreeSubaccount)
                        LevelThreeSubaccount.Popups = New List(Of Popup)
                        NewAccounts.AddListOfAllowedPopups(LevelThreeSubaccount)
                        LevelThreeSubaccount.Coupon = New List(Of CouponDetails)
                        GetBuildDefaultInformation(LevelThreeSubaccount)
                        ' Reads the license-type entry back from the account's list before adding.
                        ' Its BuildType is the List created above, so the build lands in the list
                        ' the account holds.
                        LevelTwoSubAccount = LevelOneAccount.License_Type(LicType - 1)
                        LevelTwoSubAccount.BuildType.Add(LevelThreeSubaccount)
                    Next
                Next
                OemAccounts.Add(LevelOneAccount)
            Next
        End If
        ' Index counts accounts in step with the For Each so the edited build can be reassigned at
        ' OemAccounts(Index). TotalBuilds is reused here as the license-type counter and LicType
        ' as the build counter.
        Index = 0
        'Add Recommended Coupon
        For Each LevelOneAccount In OemAccounts
            For TotalBuilds = 1 To LevelOneAccount.License_Type.Count
                For LicType = 1 To LevelOneAccount.License_Type(TotalBuilds - 1).BuildType.Count
                    ' A build keeps its coupons when its Coupon list exists and has at least one
                    ' entry. A missing or empty list gets a fresh list of the eight generic
                    ' coupons.
                    If LevelOneAccount.License_Type(TotalBuilds - 1).BuildType.Item(LicType - 1).Coupon Is Nothing = False Then
                        If LevelOneAccount.License_Type(TotalBuilds - 1).BuildType.Item(LicType - 1).Coupon.Count <> 0 Then
                            Continue For
                        End If
                    End If
                    LevelThreeSubaccount = Nothing

                    LevelThreeSubaccount = LevelOneAccount.License_Type(TotalBuilds - 1).BuildType.Item(LicType - 1)
                    LevelThreeSubaccount.Coupon = New List(Of CouponDetails)
                    LoadGenericCupons(LevelThreeSubaccount)
                    ' Reassigns the edited build into its slot, so the list holds it whether
                    ' OemSubAccount is a value type or a reference type.
                    OemAccounts.Item(Index).License_Type(TotalBuilds - 1).BuildType.Item(LicType - 1) = LevelThreeSubaccount
                Next
            Next
            Index += 1
        Next
        ' Saves after every load, so defaults or newly added coupons reach the file at once. The
        ' default ReLoad of False keeps SaveOemAccount from calling back into this method.
        SaveOemAccount()
        AccountDetails.Clear()
        Me.CBOemName.Items.Clear()
        Me.CBLicenseType.Items.Clear()
        ' The Collection is keyed by account name, so each name is listed once even if several
        ' accounts share it.
        For Each LevelOneAccount In Me.OemAccounts
            If AccountDetails.Contains(LevelOneAccount.Name) = False Then
                AccountDetails.Add(LevelOneAccount.Name, LevelOneAccount.Name, Nothing, Nothing)
                Me.CBOemName.Items.Add(LevelOneAccount.Name)
            End If
        Next
        ' These two entries are replaced when a name gets selected below, because
        ' CBOemName_SelectedIndexChanged clears the combo and refills it from the account's own
        ' license types.
        Me.CBLicenseType.Items.Add(LisenceScheme.Standard.ToString)
        Me.CBLicenseType.Items.Add(LisenceScheme.Software_Passport.ToString.Replace("_", " "))
        ' Clearing the combo left its SelectedIndex at -1, so setting 0 raises
        ' SelectedIndexChanged and starts the name → license type → build cascade.
        If Me.CBOemName.Items.Count = 0 Then
            Me.CBOemName.SelectedIndex = -1
        Else
            Me.CBOemName.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Appends one coupon per category index 0 to 7, each with an empty code and body, zero
    ''' ValidFor and a default IssueDate. The caller must have set BuildInfo.Coupon to a list first.
    ''' </summary>
    Private Sub LoadGenericCupons(ByRef BuildInfo As OemSubAccount)
        Dim Coupon As New CouponDetails
        ' One Coupon variable is filled and added on each pass, with only the category changing
        ' between passes.
        For Index As Integer = 1 To 8 Step 1
            Coupon.Category = GetCategoryName(Index - 1)
            Coupon.Code = ""
            Coupon.ValidFor = 0
            Coupon.IssueDate = Nothing
            Coupon.Boddy = ""
            BuildInfo.Coupon.Add(Coupon)
        Next

    End Sub
    ''' <summary>
    ''' Maps indices 0 to 7 to coupon category names with underscores turned into spaces, so index 0
    ''' gives "Single Use". Any other index gives an empty string.
    ''' </summary>
    Private Function GetCategoryName(ByVal Index As Integer) As String
        Select Case Index
            Case 0 : Return CouponCatagory.Single_Use.ToString.Replace("_", " ")
            Case 1 : Return CouponCatagory.Valid_Once_Every_Quarter.ToString.Replace("_", " ")
            Case 2 : Return CouponCatagory.Valid_Once_Every_6_Months.ToString.Replace("_", " ")
            Case 3 : Return CouponCatagory.Valid_Once_Every_Year.ToString.Replace("_", " ")
            Case 4 : Return CouponCatagory.Valid_Once_Every_2_Years.ToString.Replace("_", " ")
            Case 5 : Return CouponCatagory.Valid_Once_Every_3_Years.ToString.Replace("_", " ")
            Case 6 : Return CouponCatagory.Valid_Once_Every_3_Years.ToString.Replace("_", " ")
            Case 7 : Return CouponCatagory.Valid_Once_Every_5_Years.ToString.Replace("_", " ")
            Case Else : Return ""
        End Select
    End Function
    ''' <summary>
    ''' Index 0 sets 8 builds and index 1 sets 3 builds, each with its account name. Any other index
    ''' leaves both ByRef arguments unchanged.
    ''' </summary>
    Private Sub GetOemName(ByVal Oem As Integer, ByRef TotalBuilds As Integer, ByRef OemName As String)
        Select Case Oem
            Case 0 : TotalBuilds = 8 : OemName = Oems.SOLROTIA.ToString
            Case 1 : TotalBuilds = 3 : OemName = Oems.DorteRen.ToString
        End Select
    End Sub
    ''' <summary>
    ''' The build name depends on the account index (0 or 1) and the build position within that
    ''' account. An unknown pair gives an empty string.
    ''' </summary>
    Private Function GetAccountBuildName(ByVal Oem As Integer, ByVal Build As Integer) As String
        Dim BuildName As String = ""
        Select Case Oem
            Case 0
                Select Case Build
                    Case 0 : BuildName = SOLROTIABuilds.Advanced.ToString
                    Case 1 : BuildName = SOLROTIABuilds.Backup.ToString
                    Case 2 : BuildName = SOLROTIABuilds.Complete.ToString
                    Case 3 : BuildName = SOLROTIABuilds.Vmware_Backup.ToString
                    Case 4 : BuildName = SOLROTIABuilds.Vmware_Enterprise.ToString
                    Case 5 : BuildName = SOLROTIABuilds.Vmware_Complete.ToString
                    Case 6 : BuildName = SOLROTIABuilds.CalveNor_Professional.ToString
                    Case 7 : BuildName = SOLROTIABuilds.CalveNor_Education.ToString
                End Select
            Case 1
                Select Case Build
                    Case 0 : BuildName = QuareroBuilds.Professional.ToString
                    Case 1 : BuildName = QuareroBuilds.Education.ToString
                    Case 2 : BuildName = QuareroBuilds.Vmware_Professional.ToString
                End Select
        End Select
        ' Underscores become spaces, so stored build names match the text shown in CBOemBuild and
        ' the space-replaced headers searched by GetBuildDefaultInformation.
        Return BuildName.Replace("_", " ")

    End Function
    ''' <summary>
    ''' 0 gives Standard and 1 gives Software_Passport. Other values reach End Function and return
    ''' the enum's default value.
    ''' </summary>
    Private Function GetLicenseSchme(ByVal License As Integer) As LisenceScheme
        Select Case License
            Case 0 : Return LisenceScheme.Standard
            Case 1 : Return LisenceScheme.Software_Passport
        End Select
    End Function
    ''' <summary>
    ''' Replaces OemAccounts with the deserialized file contents. A missing file leaves the list as
    ''' it was, and a failed read shows the exception message and also leaves the list unchanged.
    ''' </summary>
    Private Sub ReadOemList()
        Dim ObjFormat As New BinaryFormatter
        Dim AccountDetails As New Collection
        Dim OemInfo As New OemAccount
        If File.Exists(AllowedFeatursList) Then
            Try
                Me.OemAccounts = CType(ObjFormat.Deserialize(New MemoryStream(File.ReadAllBytes(AllowedFeatursList))), List(Of OemAccount))
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Refills the license-type combo with the LicenseSchem values of the account whose name
    ''' matches the selection. The items are enum values, so their text keeps the underscore, such
    ''' as Software_Passport.
    ''' </summary>
    Private Sub CBOemName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOemName.SelectedIndexChanged
        Dim Index As Integer
        Me.CBLicenseType.Items.Clear()
        ' Oem is treated as a position in OemAccounts. That lines up only while CBOemName lists
        ' the account names in list order with no repeated name.
        Me.Oem = Me.CBOemName.SelectedIndex
        For Each Account As OemAccount In OemAccounts
            If Account.Name = Me.CBOemName.Text Then
                For Index = 1 To Account.License_Type.Count
                    Me.CBLicenseType.Items.Add(Account.License_Type(Index - 1).LicenseSchem)
                Next
            End If
        Next
        ' Selecting the first license type raises CBLicenseType_SelectedIndexChanged, which fills
        ' the build combo in turn.
        If Me.CBLicenseType.Items.Count > 0 Then
            Me.CBLicenseType.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Finds the account by name and the build by name under the selected license type, then copies
    ''' that build's stored values into the editing controls and reloads the three grids.
    ''' </summary>
    Private Sub CBOemBuild_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOemBuild.SelectedIndexChanged
        Dim LicType As Integer = CBLicenseType.SelectedIndex
        For Each Account As OemAccount In OemAccounts
            If Account.Name = Me.CBOemName.Text Then
                Me.TBHelpFile.Text = Account.HelpFile
                Me.TBHelpTopics.Text = Account.HelpTopics
                ' LicType must be a valid index here. It is set by
                ' CBLicenseType_SelectedIndexChanged before that handler fills this combo.
                For Index As Integer = 1 To Account.License_Type(LicType).BuildType.Count
                    If Me.CBOemBuild.Text = Account.License_Type(LicType).BuildType(Index - 1).Build Then
                        Me.TBPassword.Text = Account.License_Type(LicType).BuildType(Index - 1).Password
                        Me.TBBuildDescription.Text = Account.License_Type(LicType).BuildType(Index - 1).BuildDescription
                        Me.TBProductDescription.Text = Account.License_Type(LicType).BuildType(Index - 1).PackageDiscription
                        Me.TBLicenseFile.Text = Account.License_Type(LicType).BuildType(Index - 1).LicenseFile
                        Me.TBProductID.Text = Account.License_Type(LicType).BuildType(Index - 1).ProductID
                        Me.NudRetailPrice.Value = Account.License_Type(LicType).BuildType(Index - 1).RetailPrice
                        Me.TBDiscountURL.Text = Account.License_Type(LicType).BuildType(Index - 1).DiscountUrl
                        Me.TBLicensePurchasingUrl.Text = Account.License_Type(LicType).BuildType(Index - 1).LicensePurchaeUrl
                        Me.TBMaintancePurchasingUrl.Text = Account.License_Type(LicType).BuildType(Index - 1).MaintanecePurchaeUrl
                        ' The box is cleared first so a build without AddToSelector does not keep
                        ' the previous build's check.
                        Me.CBAllowSelect.CheckState = CheckState.Unchecked
                        If Account.License_Type(LicType).BuildType(Index - 1).AddToSelector = True Then Me.CBAllowSelect.CheckState = CheckState.Checked
                        ' The grid loaders use the Oem field and the combo indices, not the
                        ' Account found in this loop.
                        LoadFeaturesList()
                        LoadMenusList()
                        LoadPopupsList()
                        ' Stops at the first build whose name matches.
                        Exit Sub
                    End If
                Next
            End If
        Next


    End Sub
#End Region
#Region "Manage Account Features"

    ''' <summary>
    ''' Hands the selected account and license-type indices to NewAccount, reloads the feature and
    ''' menu grids, and then selects the last position in the name combo.
    ''' </summary>
    Private Sub AddNewAccountToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewAccountToolStripMenuItem.Click
        Dim NewAccount As New NewAccount
        NewAccount.StartAddingNewAccount(Me.CBOemName.SelectedIndex, Me.CBLicenseType.SelectedIndex)
        LoadFeaturesList()
        LoadMenusList()
        Me.CBOemName.SelectedIndex = OemAccounts.Count - 1
    End Sub
#Region "Manage Menus "
    'Manage Menus
    Private Sub ugrFeatures_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrFeatures.ClickCell
        Dim location As Point = Me.ugrFeatures.PointToClient(Control.MousePosition)

    End Sub
#End Region
    'Manage Feature
    Private Sub ugrFeatures_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrFeatures.DoubleClick
        Dim NewAccount As New NewAccount
        Dim NewFeature As New Feature
        Dim NewMenu As New Menu
        Dim UdsRow As UltraDataRow

        ' A double-click adds an entry to the table chosen in CBSelectedTable, both as a grid row
        ' and in the current build's list. The Popups case adds nothing.
        Select Case Me.CBSelectedTable.SelectedItem
            Case "Features"
                NewAccount.StartAddingFeature(NewFeature)
                ' A blank name after the dialog means nothing was entered, so nothing is added.
                If NewFeature.Name <> "" Then
                    For Each RowItem As UltraGridRow In Me.ugrFeatures.Rows
                        ' Names are compared case-insensitively with the grid's Description cells.
                        ' A duplicate exits the method, which also skips the save below.
                        If RowItem.Cells("Description").Text.ToLower = NewFeature.Name.ToLower Then Exit Sub
                    Next
                    UdsRow = Nothing
                    UdsRow = Me.UDSFeatures.Rows.Add()
                    UdsRow("Status") = NewFeature.status
                    UdsRow("Description") = NewFeature.Name
                    Me.OemAccounts(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Features.Add(NewFeature)

                End If
            Case "Menus"
                NewAccount.StartAddingMenu(NewMenu)
                ' For menus the duplicate check runs before the blank-name check, so a blank name
                ' is rejected here only if some row also has a blank description.
                For Each RowItem As UltraGridRow In Me.ugrFeatures.Rows
                    If RowItem.Cells("Description").Text.ToLower = NewMenu.Name.ToLower Then Exit Sub
                Next
                If NewMenu.Name <> "" Then
                    UdsRow = Nothing
                    UdsRow = Me.UDSMenus.Rows.Add()
                    UdsRow("Status") = NewMenu.status
                    UdsRow("Description") = NewMenu.Name
                    Me.OemAccounts(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Menus.Add(NewMenu)
                End If

            Case "Popups"

        End Select
        ' Reached after every add and after the Popups case, so the file always matches the list
        ' after a double-click that did not exit early.
        SaveOemAccount()
    End Sub

    ''' <summary>
    ''' Runs whenever the grid lays out a new data source. Each run disposes the old context strip
    ''' and wires the Opening handler to a new one.
    ''' </summary>
    Private Sub ugrFeatures_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrFeatures.InitializeLayout
        If Me.ugrFeatures.ContextMenuStrip IsNot Nothing Then Me.ugrFeatures.ContextMenuStrip.Dispose()
        Me.ugrFeatures.ContextMenuStrip = New ContextMenuStrip

        Me.ugrFeatures.ContextMenuStrip.Items.Clear()


        ' A placeholder entry so the strip has an item when it first opens. The Opening handler
        ' clears it and adds the real entries.
        Me.ugrFeatures.ContextMenuStrip.Items.Add("Dammy")

        AddHandler Me.ugrFeatures.ContextMenuStrip.Opening, AddressOf ugrFeatures_Openning
        ' "#" holds the row number the loaders write, fixed at 50 pixels and shown as sorted
        ' ascending. Status cannot be sorted, and columns cannot be moved or swapped.
        e.Layout.Bands(0).Columns("Status").Width = 50
        e.Layout.Bands(0).Columns("#").Width = 50
        e.Layout.Bands(0).Columns("#").MaxWidth = 50
        e.Layout.Bands(0).Columns("#").SortIndicator = SortIndicator.Ascending
        e.Layout.Bands(0).Columns("Status").SortIndicator = SortIndicator.Disabled
        e.Layout.Bands(0).Override.AllowColMoving = AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSwapping = AllowColSwapping.NotAllowed

    End Sub
    ''' <summary>
    ''' Chooses the context-menu entries from the grid row under the mouse pointer and cancels the
    ''' menu when the pointer is not over a row.
    ''' </summary>
    Private Sub ugrFeatures_Openning(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim objType As Type
        objType = sender.GetType
        Dim cell As UltraGridCell
        Dim Row As UltraGridRow
        Dim element As Infragistics.Win.UIElement
        ' The mouse position is converted to grid client coordinates because ElementFromPoint
        ' works in the grid's own coordinates.
        Dim location As Point = Me.ugrFeatures.PointToClient(Control.MousePosition)
        Dim gridUiElement As Infragistics.Win.UltraWinGrid.UltraGridUIElement = Me.ugrFeatures.DisplayLayout.UIElement
        Dim loc As New Point(location.X, location.Y)

        element = gridUiElement.ElementFromPoint(loc)
        ' A missing element or a selectable item that is not a cell throws here and cancels the
        ' menu. The cell then stays Nothing, so the next step throws as well and exits.
        Try
            cell = CType(element.SelectableItem, UltraGridCell)
        Catch exp As Exception
            e.Cancel = True
        End Try

        Try
            Row = cell.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try

        If Row Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        Me.ugrFeatures.ContextMenuStrip.Items.Clear()

        ' A row index of -1 offers Add Feature and Restore List. Any other row offers Restore List
        ' and Remove Feature. Each item's Tag carries the row to its click handler.
        If Row.Index = -1 Then
            Me.ugrFeatures.ContextMenuStrip.Items.Add("Add Feature", Nothing, AddressOf Me.AddLicenseFeature_Click).Tag = Row
            Me.ugrFeatures.ContextMenuStrip.Items.Add("Restore List", My.Resources.restore, AddressOf Me.RestoreFeatuesList_Click).Tag = Row
        Else
            Me.ugrFeatures.ContextMenuStrip.Items.Add("Restore List", My.Resources.restore, AddressOf Me.RestoreFeatuesList_Click).Tag = Row
            Me.ugrFeatures.ContextMenuStrip.Items.Add("Remove Feature", My.Resources.Delete_16.ToBitmap, AddressOf Me.DeleteLicenseFeature_Click).Tag = Row
        End If

    End Sub
    ''' <summary>
    ''' Adds only a grid row, unchecked, with the text returned by NewFeature.AddFeature. The
    ''' build's list and the file get it when UdpateAccount rebuilds the lists from the grid rows.
    ''' </summary>
    Public Sub AddLicenseFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim UdsRow As UltraDataRow
        Dim SelectedItemToAdd As ToolStripMenuItem = sender
        Dim SelectedRow As UltraGridRow = SelectedItemToAdd.Tag
        Dim NewFeature As NewFeature
        Dim RowValue As String
        NewFeature = New NewFeature


        RowValue = NewFeature.AddFeature()
        UdsRow = Nothing
        UdsRow = Me.UDSFeatures.Rows.Add()
        UdsRow("Status") = False
        UdsRow("Description") = RowValue
        ' Takes the row count after the add, so "#" is the new row's 1-based position. With two
        ' rows already present, the new row gets 3.
        UdsRow("#") = Me.UDSFeatures.Rows.Count
    End Sub
    ''' <summary>
    ''' Removes the entry whose name matches the clicked row's Description, case-insensitively, from
    ''' both the bound data source and the current build's list, then saves.
    ''' </summary>
    Public Sub DeleteLicenseFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim FeatureDetails As New Feature
        Dim IndexCount As Integer = 0
        Dim Row As UltraDataRow
        Dim MenuDetail As New Menu
        Dim PopupDetails As New Popup
        Dim IndexOem As Integer = Me.CBOemName.SelectedIndex
        Dim IndexLicenseType As Integer = Me.CBLicenseType.SelectedIndex
        Dim SelectedItemToAdd As ToolStripMenuItem = sender
        Dim SelectedRow As UltraGridRow = SelectedItemToAdd.Tag
        Dim RowsSource As UltraDataSource = Me.UDSFeatures
        Select Case Me.CBSelectedTable.SelectedItem
            Case "Features"
                ' IndexCount counts the entries before the match. The loaders add one row per
                ' entry in list order, so it is also the position of that entry's row in the data
                ' source.
                For Each Feature As Feature In OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Features
                    If SelectedRow.Cells("Description").Text.ToLower = Feature.Name.ToLower Then
                        FeatureDetails = Feature
                        Exit For
                    Else
                        IndexCount += 1
                    End If
                Next
            Case "Menus"
                RowsSource = Me.UDSMenus
                For Each Menu As Menu In OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Menus
                    If SelectedRow.Cells("Description").Text.ToLower = Menu.Name.ToLower Then
                        MenuDetail = Menu
                        Exit For
                    Else
                        IndexCount += 1
                    End If
                Next
            Case "Popups"
                RowsSource = Me.UDSPopups
                For Each Popup As Popup In OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Popups
                    If SelectedRow.Cells("Description").Text.ToLower = Popup.Name.ToLower Then
                        PopupDetails = Popup
                        Exit For
                    Else
                        IndexCount += 1
                    End If
                Next

        End Select
        ' The data-source row is located by list position, not by the clicked grid row's own
        ' index.
        Row = RowsSource.Rows(IndexCount)

        RowsSource.Rows.Remove(Row)

        Select Case Me.CBSelectedTable.SelectedItem
            Case "Features"
                ' List.Remove drops the first entry equal to the one found above.
                OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Features.Remove(FeatureDetails)
            Case "Menus"
                OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Menus.Remove(MenuDetail)
            Case "Popups"
                OemAccounts.Item(IndexOem).License_Type(IndexLicenseType).BuildType(CBOemBuild.SelectedIndex).Popups.Remove(PopupDetails)

        End Select
        SaveOemAccount()

    End Sub
    ''' <summary>
    ''' Resets the current build's features, menus or popups to the full lists NewAccount supplies,
    ''' then refreshes that grid and saves.
    ''' </summary>
    Public Sub RestoreFeatuesList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Account As OemAccount
        Dim BuilfInfo As OemSubAccount
        Dim LicType, Oem As Integer
        Dim Features As NewAccount

        Features = New NewAccount
        LicType = Me.CBLicenseType.SelectedIndex
        Oem = Me.CBOemName.SelectedIndex
        Account = OemAccounts.Item(Me.CBOemName.SelectedIndex)
        ' BuilfInfo is read before the Clear below, and its list field refers to the same List
        ' object that gets emptied. The refill through BuilfInfo therefore acts on that list.
        BuilfInfo = OemAccounts.Item(Me.CBOemName.SelectedIndex).License_Type(LicType).BuildType(Me.CBOemBuild.SelectedIndex)
        Select Case Me.CBSelectedTable.SelectedItem
            Case "Features"
                ' A list that is Nothing is not cleared, and BuilfInfo is passed on to be filled
                ' as it is.
                If OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Features Is Nothing = False Then _
                    OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Features.Clear()
                Features.AddListOfAllFeatures(BuilfInfo)
                ' Puts back the account entry read at the start.
                OemAccounts.Item(Oem) = Account
                LoadFeaturesList()
            Case "Menus"
                If OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Menus Is Nothing = False Then _
                    OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Menus.Clear()
                Features.AddListOfSupportedMenus(BuilfInfo)
                OemAccounts.Item(Oem) = Account
                LoadMenusList()

            Case "Popups"
                If OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Popups Is Nothing = False Then _
                    OemAccounts.Item(Oem).License_Type(LicType).BuildType(CBOemBuild.SelectedIndex).Popups.Clear()
                Features.AddListOfAllowedPopups(BuilfInfo)
                OemAccounts.Item(Oem) = Account
                LoadPopupsList()

        End Select
        SaveOemAccount()
    End Sub
    Public Sub AddLicenseMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelectedItemToAdd As ToolStripMenuItem = sender
        Dim SelectedRow As UltraGridRow = SelectedItemToAdd.Tag
    End Sub
    ''' <summary>
    ''' Uses the clicked grid row's index as the position both in UDSMenus and in the build's Menus
    ''' list, so grid rows and list entries must be in the same order.
    ''' </summary>
    Public Sub DeleteLicenseMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelectedItemToAdd As ToolStripMenuItem = sender
        Dim SelectedRow As UltraGridRow = SelectedItemToAdd.Tag
        Dim FeatureDetails As Menu = Nothing
        Dim Row As UltraDataRow
        Row = Me.UDSMenus.Rows(SelectedRow.Index)
        FeatureDetails = Me.OemAccounts(Oem).License_Type(Me.CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Menus(SelectedRow.Index)
        Me.UDSMenus.Rows.Remove(Row)
        OemAccounts(Oem).License_Type(Me.CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Menus.Remove(FeatureDetails)
        SaveOemAccount()
    End Sub
    ''' <summary>
    ''' Rebuilds the feature grid from the current build, one row per feature with a 1-based "#". It
    ''' returns with an empty grid when there are no accounts, and it requires valid Oem,
    ''' license-type and build indices.
    ''' </summary>
    Private Sub LoadFeaturesList()
        Dim Feature As Feature
        Dim UdsRow As UltraDataRow
        Me.UDSFeatures.Rows.Clear()
        If OemAccounts.Count = 0 Then Exit Sub
        'Add All features
        If OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Features Is Nothing = False Then
            For Each Feature In OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Features
                UdsRow = Nothing
                UdsRow = Me.UDSFeatures.Rows.Add()
                ' Three features get "#" values 1, 2 and 3 in list order.
                UdsRow("#") = Me.UDSFeatures.Rows.Count
                UdsRow("Status") = Feature.status
                UdsRow("Description") = Feature.Name
            Next
        End If

    End Sub
    ''' <summary>
    ''' Same steps as LoadFeaturesList, applied to the build's Menus and the UDSMenus source.
    ''' </summary>
    Private Sub LoadMenusList()
        Dim Menus As Menu
        Dim UdsRow As UltraDataRow
        Me.UDSMenus.Rows.Clear()
        If OemAccounts.Count = 0 Then Exit Sub
        If OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Menus Is Nothing = False Then
            For Each Menus In OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Menus
                UdsRow = Nothing
                UdsRow = Me.UDSMenus.Rows.Add()
                UdsRow("#") = Me.UDSMenus.Rows.Count
                UdsRow("Status") = Menus.status
                UdsRow("Description") = Menus.Name
            Next
        End If

    End Sub
    ''' <summary>
    ''' Same steps as LoadFeaturesList, applied to the build's Popups and the UDSPopups source.
    ''' </summary>
    Private Sub LoadPopupsList()
        Dim Popups As Popup
        Dim UdsRow As UltraDataRow
        Me.UDSPopups.Rows.Clear()
        If OemAccounts.Count = 0 Then Exit Sub
        If OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Popups Is Nothing = False Then
            For Each Popups In OemAccounts.Item(Oem).License_Type(CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Popups
                UdsRow = Nothing
                UdsRow = Me.UDSPopups.Rows.Add()
                UdsRow("#") = Me.UDSPopups.Rows.Count
                UdsRow("Status") = Popups.status
                UdsRow("Description") = Popups.Name
            Next
        End If

    End Sub
#End Region
#Region "Main Menus"


#Region "Managing Main Utilities Buttans"


    ''' <summary>
    ''' After NewAccount runs, the list is reread from the file rather than kept in memory, so the
    ''' combo shows only what has been saved there.
    ''' </summary>
    Private Sub UBAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBAddAccount.Click
        Dim NewAccount As New NewAccount
        Dim AccountDetails As New Collection
        NewAccount.StartAddingNewAccount(Me.CBOemName.SelectedIndex, Me.CBLicenseType.SelectedIndex)
        Me.ReadOemList()
        AccountDetails.Clear()
        Me.CBOemName.Items.Clear()
        For Each LevelOneAccount As OemAccount In Me.OemAccounts
            If AccountDetails.Contains(LevelOneAccount.Name) = False Then
                AccountDetails.Add(LevelOneAccount.Name, LevelOneAccount.Name, Nothing, Nothing)
                Me.CBOemName.Items.Add(LevelOneAccount.Name)
            End If
        Next
        ' Selects the last listed name, which triggers the selection cascade for that account.
        Me.CBOemName.SelectedIndex = Me.CBOemName.Items.Count - 1
    End Sub

    Private Sub UBDuplicateAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDuplicateAccount.Click
        Dim NewAccount As OemAccount
        NewAccount = Nothing

    End Sub
    ''' <summary>
    ''' Asks for confirmation, removes the selected account, saves and reloads. Removing the last
    ''' account leaves an empty file list, so LoadOemList recreates the default catalogue.
    ''' </summary>
    Private Sub UBRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBRemoveAccount.Click
        Dim Result As MsgBoxResult
        Dim ListItem As OemAccount
        ListItem = Me.OemAccounts.Item(CBOemName.SelectedIndex)
        Result = MsgBox("Do you like to delelet current account?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.Yes Then
            Me.OemAccounts.Remove(ListItem)
            SaveOemAccount()
            LoadOemList()
            Exit Sub
        End If

    End Sub
    Private Sub UBSaveAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSaveAccounts.Click
        SaveOemAccount()
    End Sub

#End Region
#Region "Custom Sub"
    ''' <summary>
    ''' Serializes the whole OemAccounts list into memory and overwrites the file with it. A failure
    ''' shows the message, and the file write does not happen if serialization fails.
    ''' </summary>
    Private Sub SaveOemAccount(Optional ByVal ReLoad As Boolean = False)
        Dim ObjFormat As New BinaryFormatter
        Dim AccountDetails As New Collection
        Try
            ' The whole account list is written each time, once it has been serialized.
            Dim buffer As New MemoryStream()
            ObjFormat.Serialize(buffer, Me.OemAccounts)
            File.WriteAllBytes(AllowedFeatursList, buffer.ToArray())

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' ReLoad True rereads the file and rebuilds the combos through LoadOemList.
        If ReLoad = True Then
            Me.LoadOemList()
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh build entry from the form fields and the current rows of the three grids, and
    ''' stores it in place of the current build. The account's help file and topics are set from
    ''' their text boxes, and then the file is saved.
    ''' </summary>
    Private Sub UdpateAccount()
        Dim LevelOneAccount, LevelTwoSubAccount As OemAccount
        LevelTwoSubAccount = Nothing
        Dim LevelThreeSubaccount As New OemSubAccount
        LevelThreeSubaccount.Password = TBPassword.Text
        LevelThreeSubaccount.LicenseFile = TBLicenseFile.Text
        LevelThreeSubaccount.RetailPrice = NudRetailPrice.Value
        LevelThreeSubaccount.ProductID = TBProductID.Text
        LevelThreeSubaccount.Build = CBOemBuild.Text
        LevelThreeSubaccount.BuildDescription = TBBuildDescription.Text
        LevelThreeSubaccount.PackageDiscription = TBProductDescription.Text
        LevelThreeSubaccount.LicensePurchaeUrl = TBLicensePurchasingUrl.Text
        LevelThreeSubaccount.MaintanecePurchaeUrl = TBMaintancePurchasingUrl.Text
        LevelThreeSubaccount.DiscountUrl = TBDiscountURL.Text
        LevelThreeSubaccount.AddToSelector = Me.CBAllowSelect.CheckState
        LevelThreeSubaccount.Features = New List(Of Feature)
        LevelThreeSubaccount.Menus = New List(Of Menu)
        LevelThreeSubaccount.Popups = New List(Of Popup)
        LevelThreeSubaccount.Features.Clear()
        LevelThreeSubaccount.Menus.Clear()
        LevelThreeSubaccount.Popups.Clear()
        ' Grid rows are the source of the stored lists here, so rows added or removed in the grids
        ' reach the account only through this step.
        For Each rw As Object In Me.UDSFeatures.Rows
            Dim Feature As Feature
            Feature = Nothing
            Feature.status = rw("Status")
            Feature.Name = rw("Description")
            LevelThreeSubaccount.Features.Add(Feature)
        Next
        For Each rw As Object In Me.UDSMenus.Rows
            Dim Menu As Menu = Nothing
            Menu.status = rw("Status")
            Menu.Name = rw("Description")
            LevelThreeSubaccount.Menus.Add(Menu)
        Next
        For Each rw As Object In Me.UDSPopups.Rows
            Dim Popup As Popup = Nothing
            Popup.status = rw("Status")
            Popup.Name = rw("Description")
            LevelThreeSubaccount.Popups.Add(Popup)
        Next
        LevelThreeSubaccount.Coupon = New List(Of CouponDetails)
        ' The new list from the line above is discarded. The build keeps the coupon list already
        ' stored for it, which this form does not edit.
        LevelThreeSubaccount.Coupon = Me.OemAccounts(Me.Oem).License_Type(Me.CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex).Coupon
        ' The entry is stored at the position given by Oem and the two combo indices, so those
        ' must still point at the build that was loaded.
        Me.OemAccounts(Oem).License_Type(Me.CBLicenseType.SelectedIndex).BuildType(Me.CBOemBuild.SelectedIndex) = LevelThreeSubaccount
        LevelOneAccount = Nothing
        ' The account is read from the list, its help fields are changed, and it is assigned back
        ' to its slot.
        LevelOneAccount = Me.OemAccounts(Me.Oem)
        LevelOneAccount.HelpFile = Me.TBHelpFile.Text
        LevelOneAccount.HelpTopics = Me.TBHelpTopics.Text
        Me.OemAccounts(Me.Oem) = LevelOneAccount
        SaveOemAccount(False)

    End Sub

    ''' <summary>
    ''' Passes the selected account to NewAccount.ModifyAccount, then replaces the old entry with
    ''' the result and saves.
    ''' </summary>
    Private Sub UBModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBModify.Click
        Dim NewAccount As OemAccount
        Dim OldAccount As OemAccount
        OldAccount = Nothing
        OldAccount = Me.OemAccounts.Item(Me.CBOemName.SelectedIndex)
        NewAccount = Nothing
        NewAccount = Me.OemAccounts.Item(Me.CBOemName.SelectedIndex)
        Dim ModigyAccount As New NewAccount
        ModigyAccount.ModifyAccount(NewAccount)
        ' Remove and Add move the account to the end of OemAccounts. CBOemName keeps its old order
        ' until the combo is rebuilt.
        Me.OemAccounts.Remove(OldAccount)
        Me.OemAccounts.Add(NewAccount)
        SaveOemAccount()
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' Binds the grid to the source for the chosen table. Coupons opens the Coupons form instead
    ''' and switches back to Features.
    ''' </summary>
    Private Sub CBSelectedTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSelectedTable.SelectedIndexChanged
        ' The feature group is enabled here only while editing, which is shown by the "Update"
        ' caption.
        If Me.btnModify.Text = "Update" Then GBFeaturesList.Enabled = True
        Select Case Me.CBSelectedTable.SelectedItem
            Case "Features" : Me.ugrFeatures.DataSource = Me.UDSFeatures
            Case "Menus" : Me.ugrFeatures.DataSource = Me.UDSMenus
            Case "Popups" : Me.ugrFeatures.DataSource = Me.UDSPopups
            Case "Coupons"
                GBFeaturesList.Enabled = False
                Dim CouponForm As New Coupons
                CouponForm.Show()
                ' Resetting to Features raises this handler again, which rebinds UDSFeatures and
                ' re-enables the group if editing is under way.
                Me.CBSelectedTable.SelectedItem = "Features"
        End Select
    End Sub

    ''' <summary>
    ''' The button caption is the edit-mode state. "Modify" unlocks the account and feature groups,
    ''' and "Update" saves through UdpateAccount and locks them again.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Select Case Me.btnModify.Text
            Case "Modify"
                Me.GBOemAccount.Enabled = True
                Me.btnModify.Text = "Update"
                Me.BtnCancel.Enabled = True
                Me.GBFeaturesList.Enabled = True
            Case "Update"
                Me.UdpateAccount()
                Me.GBOemAccount.Enabled = False
                Me.btnModify.Text = "Modify"
                Me.BtnCancel.Enabled = False
                Me.GBFeaturesList.Enabled = False


        End Select
    End Sub

    ''' <summary>
    ''' Lets the user choose a DLL and stores only its file name, without the folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.Filter = "dll files (*.dll)|*.dll"
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TBLicenseFile.Text = IO.Path.GetFileName(Me.OpenFileDialog1.FileName)

        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.GBOemAccount.Enabled = False
        Me.btnModify.Text = "Modify"
        Me.BtnCancel.Enabled = False
        Me.GBFeaturesList.Enabled = False
    End Sub

    ''' <summary>
    ''' Lists the build names of the selected account under the chosen license type, then selects
    ''' the first build, which raises CBOemBuild_SelectedIndexChanged.
    ''' </summary>
    Private Sub CBLicenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBLicenseType.SelectedIndexChanged
        Dim LicType As Integer = Me.CBLicenseType.SelectedIndex
        Me.TBPassword.Enabled = True
        Me.TBProductID.Enabled = True
        Me.CBOemBuild.Items.Clear()

        For Each Account As OemAccount In OemAccounts
            If Account.Name = Me.CBOemName.Text Then
                ' The license-type index is used as a position in the account's License_Type list,
                ' so combo order must match list order, as CBOemName_SelectedIndexChanged fills
                ' it.
                For Index As Integer = 1 To Account.License_Type(LicType).BuildType.Count
                    Me.CBOemBuild.Items.Add(Account.License_Type(LicType).BuildType(Index - 1).Build)
                Next
            End If
        Next

        LicType = Me.CBLicenseType.SelectedIndex

        If Me.CBOemBuild.Items.Count > 0 Then Me.CBOemBuild.SelectedIndex = 0
        ' Matches the underscored text of the LicenseSchem items. For that scheme the password and
        ' product ID are cleared and locked, and any other scheme leaves them enabled.
        If Me.CBLicenseType.Text = "Software_Passport" Then
            Me.TBPassword.Text = ""
            Me.TBProductID.Text = ""
            Me.TBPassword.Enabled = False
            Me.TBProductID.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Fills a build's description, product ID, password, license file, URLs and info URL from the
    ''' defaults text file under OemSetupFolder. A missing file or any read or parse error leaves
    ''' the fields as they were.
    ''' </summary>
    Private Sub GetBuildDefaultInformation(ByRef BuildInfo As OemSubAccount)
        Dim Filedata As StreamReader
        Dim FullPath As String = My.Settings.OemSetupFolder & "Oem\OemDefualtSetting.txt"
        Dim ArrayData() As String
        Dim Line As String
        Try
            If File.Exists(FullPath) = True Then
                Filedata = File.OpenText(FullPath)
                ' Scans lines until one contains the build name with underscores read as spaces.
                ' The first such line wins, so a short build name also matches a longer name that
                ' contains it, and an empty name matches the first line.
                While Not Filedata.Peek = -1
                    Line = Filedata.ReadLine
                    If Line.ToString.Replace("_", " ").Contains(BuildInfo.Build) Then
                        ' The eight lines after the header are read in fixed order, and each value
                        ' is the second space-separated token. A line "Description Full_Edition"
                        ' would set the description to "Full Edition".
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.BuildDescription = (ArrayData(1).Replace("_", " "))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.ProductID = (ArrayData(1))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.Password = (ArrayData(1))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.LicenseFile = (ArrayData(1).Replace("_", " "))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.LicensePurchaeUrl = (ArrayData(1))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.DiscountUrl = (ArrayData(1))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.MaintanecePurchaeUrl = (ArrayData(1))
                        ArrayData = Filedata.ReadLine.Split(" "c)
                        BuildInfo.InfoUrl = (ArrayData(1))
                        Exit While
                    End If
                End While
                Filedata.Close()

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Creates a FeatureRequest and calls its Create method.
    ''' </summary>
    Private Sub GranteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GranteToolStripMenuItem.Click
        Dim NewFeature As New FeatureRequest
        NewFeature.Create()

    End Sub



    ''' <summary>
    ''' Stores the chosen PDF path with the OemSetupFolder text removed. For a file at
    ''' OemSetupFolder plus "Docs\help.pdf", the box gets "Docs\help.pdf".
    ''' </summary>
    Private Sub BtnHelpFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelpFile.Click
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.Filter = "pdf files (*.pdf)|*.pdf"
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim FullPath As String = Me.OpenFileDialog1.FileName
            Me.TBHelpFile.Text = FullPath.Replace(My.Settings.OemSetupFolder, "")
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as BtnHelpFile_Click, except that the trimmed path goes to the help-topics box.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.Filter = "pdf files (*.pdf)|*.pdf"
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim FullPath As String = Me.OpenFileDialog1.FileName
            Me.TBHelpTopics.Text = FullPath.Replace(My.Settings.OemSetupFolder, "")
        End If
    End Sub

End Class
