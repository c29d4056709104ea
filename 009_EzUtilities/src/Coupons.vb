' A Windows Forms screen for browsing and editing coupons stored in a nested tree: OEM account,
' then license type, then build, then coupon. On load, the tree is deserialized from
' AllowedFeatursList and shown in four combo boxes. Each selection handler fills the next combo
' and selects its first item, so one selection runs down the chain to the category handler, which
' shows the coupon's fields. Modify/Update toggles the edit panel, writes the panel values into
' the selected coupon and reserializes the whole tree. Delete and Verify work from the separate
' list b and the CouponsManager web service.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.DataTypes
Public Class Coupons
    ''' <summary>
    ''' Every handler looks items up by combo SelectedIndex, so each combo's item order must match
    ''' the order of the matching list in this tree.
    ''' </summary>
    Public OemAccounts As New List(Of OemAccount)
    Public b As New List(Of SOLROTIA.DataType.DataTypes.Coupons)
    ''' <summary>
    ''' Set from CBBOem's selection and used by that handler to pick the OEM whose license types are
    ''' listed.
    ''' </summary>
    Public Oem As Integer
    Public License As Integer

    ''' <summary>
    ''' Save writes here when a coupon is deleted, while OEM edits go to AllowedFeatursList.
    ''' </summary>
    Public CouponPath As String = EzBackupCouponsList
    ''' <summary>
    ''' The file is rewritten only once the list has been serialized. A failed save is shown to the
    ''' user, not reported to the caller.
    ''' </summary>
    Private Sub SaveOemAccount(Optional ByVal ReLoad As Boolean = False)
        Dim formatter As New BinaryFormatter
        Dim Sb As New Collection

        Try
            Dim buffer As New MemoryStream()
            formatter.Serialize(buffer, OemAccounts)
            ' WriteAllBytes replaces the whole file, and ReadOemList reads the same path, so a
            ' save and a later load round-trip the full OemAccounts tree.
            File.WriteAllBytes(AllowedFeatursList, buffer.ToArray())
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Any existing file is deleted first, then created and serialized. Any exception becomes PR_FL
    ''' rather than propagating to the caller.
    ''' </summary>
    Public Function Save(ByVal Path As String, ByVal Coupons As List(Of SOLROTIA.DataType.DataTypes.Coupons)) As ReturnCodes
        Dim formatter As New BinaryFormatter
        Dim fs As FileStream
        Try
            If File.Exists(Path) Then
                File.Delete(Path)
            End If
            fs = New FileStream(Path, FileMode.Create, IO.FileAccess.Write)
            formatter.Serialize(fs, Coupons)
            fs.Close()
            Return ReturnCodes.SC_SUCCESS
        Catch ex As Exception
            Return ReturnCodes.PR_FL
        End Try
    End Function

    ''' <summary>
    ''' Keeps the current license index in LS, then clears the license combo. For every OEM it adds
    ''' the LicenseSchem of License_Type entries 0 and 1 to the build combo, so each OEM needs at
    ''' least two license types or the index throws.
    ''' </summary>
    Public Function ReLoad(ByVal Coupons As List(Of SOLROTIA.DataType.DataTypes.Coupons)) As ReturnCodes
        Dim LS As Integer = CBLicenseType.SelectedIndex
        CBLicenseType.Items.Clear()

        For Each oa In OemAccounts
            For I = 1 To 2
                CBBuild.Items.Add(oa.License_Type(I - 1).LicenseSchem.ToString)
                CBBuild.SelectedIndex = 0
            Next
        Next


    End Function

    ''' <summary>
    ''' ReadOemList must run before the OEM combo is filled, because it is what loads OemAccounts.
    ''' The first SelectedIndex = 0 raises CBBOem_SelectedIndexChanged and starts the cascade. Later
    ''' assignments of 0 change nothing and raise no event.
    ''' </summary>
    Private Sub Coupons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Coupons As New EzUtilities.WebServices.CouponsManager.CouponsManager
        Dim CbIndex As Integer = 0
        CBBuild.Items.Clear()

        ReadOemList()

        CBBOem.Items.Clear()
        For Each oa In OemAccounts
            CBBOem.Items.Add(oa.Name)
            CBBOem.SelectedIndex = 0
        Next

        ' The cascade may already have filled the build combo, so the first build is selected only
        ' if one exists.
        If CBBuild.Items.Count > 0 Then
            CBBuild.SelectedIndex = 0
        End If

        PanelCouponData.BringToFront()

    End Sub
    ''' <summary>
    ''' Maps a category index to its enum name with underscores turned into spaces, so 1 gives
    ''' "Upgrade Slmp To Klsc". Indexes 5 and 6 both give "Supp Software", and anything outside 0 to
    ''' 7 gives "".
    ''' </summary>
    Private Function GetCategoryName(ByVal Index As Integer) As String
        Select Case Index
            Case 0
                Return CouponCatagory.ProductKey.ToString.Replace("_", " ")
            Case 1
                Return CouponCatagory.Upgrade_Slmp_To_Klsc.ToString.Replace("_", " ")
            Case 2
                Return CouponCatagory.Upgrade_Klsc_To_Klsc.ToString.Replace("_", " ")
            Case 3
                Return CouponCatagory.Domestic.ToString.Replace("_", " ")
            Case 4
                Return CouponCatagory.USMex_Border.ToString.Replace("_", " ")
            Case 5
                Return CouponCatagory.Supp_Software.ToString.Replace("_", " ")
            Case 6
                Return CouponCatagory.Supp_Software.ToString.Replace("_", " ")
            Case 7
                Return CouponCatagory.Bundle.ToString.Replace("_", " ")
        End Select
        Return ""

    End Function
    Private Sub ReadOemList()
        Dim formatter As New BinaryFormatter
        ' With no file, OemAccounts stays as it was (empty at first). A failed deserialization
        ' shows the message and also leaves the list unchanged.
        If File.Exists(AllowedFeatursList) Then
            Try
                OemAccounts = formatter.Deserialize(New MemoryStream(File.ReadAllBytes(AllowedFeatursList)))
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub CBCtagory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCtagory.SelectedIndexChanged
        Dim nBuildIndex As Integer
        Dim nCatagoryIndex As Integer
        Dim nCouponIndex As Integer

        ' The four combo indexes are the path into OemAccounts: OEM, then license type, then
        ' build, then category.
        Dim nOemIndex As Integer = CBBOem.SelectedIndex
        nBuildIndex = CBBuild.SelectedIndex
        nCatagoryIndex = CBCtagory.SelectedIndex
        nCouponIndex = CBLicenseType.SelectedIndex

        ' The fields are cleared first, so a lookup that fails leaves them blank rather than
        ' showing the previous coupon.
        NudCouponValue.Value = 0
        TBDiscountCode.Text = ""
        TBCouponBoddy.Text = ""
        TBExperationDate.Text = ""
        TBCopunURL.Text = ""

        Try
            If CBCtagory.SelectedIndex <> -1 Then
                NudCouponValue.Value = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).Value
                TBDiscountCode.Text = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).Code
                TBCouponBoddy.Text = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).Boddy
                TBCouponNotes.Text = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).Notes

                TBProductID.Text = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).ProductID
                NudRetailPrice.Value = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).RetailPrice
                ' The placeholder "{1111}" in DiscountUrl is replaced by the product ID just
                ' shown, so "x?id={1111}" with ID 42 becomes "x?id=42".
                TBCopunURL.Text = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).DiscountUrl.Replace("{1111}", TBProductID.Text)

                TBExperationDate.Text = ""
                ' The raw day count is kept in Tag, and the text box shows the computed date.
                TBExperationDate.Tag = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).ValidFor

                ' A ValidFor of 0 means no expiry. Otherwise expiry is IssueDate plus ValidFor
                ' days, so 30 days after the issue date, shown as the culture's month-day pattern
                ' followed by ", yyyy".
                If OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).ValidFor = 0 Then
                    TBExperationDate.Text = "Never"
                Else
                    Dim dt As Date = OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).IssueDate.AddDays(OemAccounts(nOemIndex).License_Type(nCouponIndex).BuildType(nBuildIndex).Coupon(nCatagoryIndex).ValidFor)
                    TBExperationDate.Text = Format(dt.ToString("M") & dt.ToString(", yyyy "), "")
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonAddCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Works on b, not OemAccounts. It is indexed by build first, then license scheme, then
    ''' category. After removal, b is saved to CouponPath and the combos are rebuilt through ReLoad.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Dim rc As DialogResult
        Dim CBIndex As Integer
        Dim CBLDIndex As Integer
        Dim CBCD As Integer
        Dim SelectedCoupon As New CouponDetails

        rc = MsgBox("Delete Current Coupon?", MsgBoxStyle.YesNo)
        If rc = Windows.Forms.DialogResult.Yes Then
            CBIndex = CBBuild.SelectedIndex
            CBLDIndex = CBLicenseType.SelectedIndex
            CBCD = CBCtagory.SelectedIndex

            SelectedCoupon = b(CBIndex).LicenseSchem(CBLDIndex).Coupon(CBCD)
            ' Remove deletes the first element equal to the selected coupon, not necessarily the
            ' one at position CBCD.
            b(CBIndex).LicenseSchem(CBLDIndex).Coupon.Remove(SelectedCoupon)
            Save(CouponPath, b)
            ReLoad(b)
        End If
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        ' The button text is set by PanelCouponData_EnabledChanged and must read exactly "Modify"
        ' or "Update" to match a case. Enabling the panel turns the text into "Update", and
        ' disabling it turns it back.
        Select Case BtnModify.Text
            Case "Modify"
                PanelCouponData.Enabled = True
            Case "Update"
                ProcessModifiedCoupon()
                PanelCouponData.Enabled = False
        End Select

    End Sub
    ''' <summary>
    ''' The confirmation comes before anything is read. If the user answers No, nothing changes, yet
    ''' BtnModify_Click still disables the panel.
    ''' </summary>
    Private Sub ProcessModifiedCoupon()
        Dim nBuildIndex As Integer
        Dim nCatagoryIndex As Integer
        Dim SelectedCoupon As New CouponDetails
        Dim rc As DialogResult
        Dim Index As Integer
        Dim SelectedLicenseType As Integer
        Dim nOemIndex As Integer

        rc = MsgBox("Modify Current Category?", MsgBoxStyle.YesNo)
        nOemIndex = CBBOem.SelectedIndex
        nBuildIndex = CBBuild.SelectedIndex
        nCatagoryIndex = CBCtagory.SelectedIndex
        SelectedLicenseType = CBLicenseType.SelectedIndex

        SelectedCoupon = Nothing
        If rc = Windows.Forms.DialogResult.Yes Then
            SelectedCoupon = OemAccounts(nOemIndex).License_Type(SelectedLicenseType).BuildType(nBuildIndex).Coupon(nCatagoryIndex)
            With SelectedCoupon

                .Boddy = TBCouponBoddy.Text
                .Code = TBDiscountCode.Text
                ' The issue date comes from the date picker and the lifetime from NudMaxDays,
                ' which is the same pair NudMaxDays_ValueChanged uses for its preview.
                .IssueDate = CouponIssueDate.Value
                .ValidFor = NudMaxDays.Value
                .Value = NudCouponValue.Value
                .Notes = TBCouponNotes.Text
            End With
            OemAccounts(nOemIndex).License_Type(SelectedLicenseType).BuildType(nBuildIndex).Coupon(nCatagoryIndex) = SelectedCoupon

            ' The whole OemAccounts tree is reserialized, not just the edited coupon.
            SaveOemAccount(False)

            CBBuild.SelectedIndex = nBuildIndex
            CBLicenseType.SelectedIndex = SelectedLicenseType
            CBCtagory.SelectedIndex = nCatagoryIndex
            PanelCouponData.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the build combo from the selected OEM and license type. The first add selects index
    ''' 0, which fires CBBuild_SelectedIndexChanged and lists that build's categories. An empty
    ''' BuildType list leaves the combo empty and stops the cascade.
    ''' </summary>
    Private Sub CBLicenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBLicenseType.SelectedIndexChanged
        Dim nBuildIndex As Integer
        Dim nOemIndex As Integer
        Dim LicenseType As Integer

        nOemIndex = CBBOem.SelectedIndex
        nBuildIndex = CBBuild.SelectedIndex
        LicenseType = CBLicenseType.SelectedIndex

        CBBuild.Items.Clear()
        For I = 1 To OemAccounts(nOemIndex).License_Type(LicenseType).BuildType.Count
            CBBuild.Items.Add(OemAccounts(nOemIndex).License_Type(LicenseType).BuildType(I - 1).Build)
            CBBuild.SelectedIndex = 0
        Next
        LicenseType = CBLicenseType.SelectedIndex
    End Sub
    Private Sub CBBuild_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBBuild.SelectedIndexChanged
        Dim nBuildIndex As Integer
        Dim nOemIndex As Integer
        Dim LicenseType As Integer
        nOemIndex = CBBOem.SelectedIndex
        nBuildIndex = CBBuild.SelectedIndex
        LicenseType = CBLicenseType.SelectedIndex

        CBCtagory.Items.Clear()
        Try
            ' A lookup failure is swallowed and leaves whatever categories were added before it.
            For Each Coupon In OemAccounts(nOemIndex).License_Type(LicenseType).BuildType(nBuildIndex).Coupon
                CBCtagory.Items.Add(Coupon.Category)
            Next
        Catch ex As Exception
        End Try
        Dim CatagoriesCounts As Integer = CBCtagory.Items.Count
        ' With no categories, the coupon fields are blanked here because the category handler will
        ' not fire. Otherwise selecting index 0 makes it show the first coupon.
        If CatagoriesCounts = 0 Then
            NudCouponValue.Value = 0
            TBDiscountCode.Text = ""
            TBCouponBoddy.Text = ""
            TBExperationDate.Text = ""
            CBCtagory.Text = ""
        Else
            CBCtagory.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerify.Click
        Dim UrlAction As String
        Dim gr As New ReminderWizard
        Dim ClntCouponWebService As New WebServices.CouponsManager.CouponsManager
        Dim CpnReq As WebServices.CouponsManager.RequestCoupon
        Dim Resault As Boolean

        ' The request carries the build and category as combo text but the license type as its
        ' index.
        CpnReq = New WebServices.CouponsManager.RequestCoupon
        CpnReq.EzBackupBuild = CBBuild.Text
        CpnReq.LicenseType = CBLicenseType.SelectedIndex
        CpnReq.Catagory = CBCtagory.Text

        Resault = ClntCouponWebService.QueryCoupon(CpnReq)

        ' The URL is built from the request's DiscountUrl, ProductID and DiscountCode after the
        ' query, with the apply-code action text placed between the product ID and the code.
        UrlAction = String.Format("{0}{1}{2}{3}", CpnReq.DiscountUrl, CpnReq.ProductID, "&action=applyprcode&actiondata1=", CpnReq.DiscountCode)

    End Sub

    Private Sub NudMaxDays_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NudMaxDays.ValueChanged
        ' A live preview of the expiry while editing: 0 days shows "Never", otherwise the picker's
        ' date plus that many days in default date-to-string form.
        If NudMaxDays.Value = 0 Then
            TBExperationDate.Text = "Never"
        Else
            TBExperationDate.Text = CouponIssueDate.Value.AddDays(NudMaxDays.Value)
        End If
    End Sub
    Private Sub PanelCouponData_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelCouponData.EnabledChanged
        ' While the panel is editable, Delete, Create and Verify are disabled, so only Update can
        ' end the edit.
        BtnDelete.Enabled = Not PanelCouponData.Enabled
        BtnCreate.Enabled = Not PanelCouponData.Enabled
        BtnVerify.Enabled = Not PanelCouponData.Enabled
        If PanelCouponData.Enabled Then
            BtnModify.Text = "Update"
        Else
            BtnModify.Text = "Modify"
        End If
    End Sub
    Private Sub CBBOem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBBOem.SelectedIndexChanged
        Dim OemIndex As Integer
        ' A selection of -1, as when the combo is cleared, keeps the previous OEM index for
        ' filling the license types.
        If CBBOem.SelectedIndex <> -1 Then
            Oem = CBBOem.SelectedIndex
        End If
        CBLicenseType.Items.Clear()
        For I = 1 To OemAccounts(Oem).License_Type.Count
            CBLicenseType.Items.Add(OemAccounts(Oem).License_Type(I - 1).LicenseSchem)
            ' The first add selects license index 0, which fires
            ' CBLicenseType_SelectedIndexChanged and continues the cascade.
            CBLicenseType.SelectedIndex = 0
        Next
        ' Unlike the guarded assignment above, this copies the selection as it stands, including
        ' -1.
        Oem = CBBOem.SelectedIndex
    End Sub

End Class
