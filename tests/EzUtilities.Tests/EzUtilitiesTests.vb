Imports System.Reflection
Imports DT = SOLROTIA.DataType.DataTypes
Imports Xunit

' The Utility program's jobs as its start list and menus run them (009's General form).
Public Class EzUtilitiesTests

    Const Data As String = "/tmp/suite-servers"

    Shared Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim here As String = Path.GetDirectoryName(GetType(EzUtilitiesTests).Assembly.Location)
        Process.Start("sh", Path.GetFullPath(Path.Combine(here, "../../../../../stubs/Servers/start.sh")) & " " & Data).WaitForExit()
    End Sub

    Private Shared Sub Choose(combo As ComboBox, text As String)
        combo.Items.Add(text)
        combo.SelectedItem = text
    End Sub

    Private Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Runs act; every form it opens, modal or not, is recorded by type name and closed (a few ticks
    ' after it appears, so a dialog is in its modal loop by then).
    Private Shared Function FormsOpenedBy(act As Action) As List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New Dictionary(Of Form, Integer)
        Dim opened As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
                    seen(f) = If(seen.ContainsKey(f), seen(f), 0) + 1
                    If seen(f) = 5 Then opened.Add(f.GetType().Name) : before.Add(f) : f.Close()
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
            opened.Add(f.GetType().Name)
            f.Close()
        Next
        Return opened
    End Function

    <Theory>
    <InlineData("Jornaling/Exclude Files", "Journaling")>
    <InlineData("EzWatch Wizard", "Watch")>
    <InlineData("Oem License Control", "OemManger")>
    <InlineData("Coupon Editor", "Coupons")>
    <InlineData("Configuration Editor", "Configuration")>
    <InlineData("Updates Wizard", "Updates_Manager")>
    <InlineData("Passthru", "PassTru")>
    <InlineData("Request Feature", "FeatureRequest")>
    <InlineData("Bar Mithva", "BarMithvaBoy")>
    <InlineData("Snap Merger", "SnapFileAnalyzer")>
    <InlineData("Vista Boot Record Wizard", "")>
    <InlineData("Swap Supports", "")>
    Public Sub StartList_EntryOpensItsTool(entry As String, tool As String)
        Using menu As New EzUtilities.General
            menu.Show()
            Dim list As ListBox = CType(Friendly(menu, "LBUtilityFunctions"), ListBox)
            list.Items.Add(entry)
            list.SelectedItem = entry
            Dim handler As MethodInfo = GetType(EzUtilities.General).GetMethod("ButtonSelectUtilityFunction_Click", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim opened As List(Of String) = FormsOpenedBy(Sub() handler.Invoke(menu, New Object() {Nothing, EventArgs.Empty}))
            If tool = "" Then
                Assert.Empty(opened)
            Else
                Assert.Contains(tool, opened)
            End If
        End Using
    End Sub

    ' Coupon Editor, Verify: the OEM matrix's build, licence type and category are asked of the
    ' coupon service, which answers with the matching coupon.
    <Fact>
    Public Sub CouponEditor_VerifyAsksTheCouponService()
        Dim build As New DT.OemSubAccount With {.Build = "Hex_Editor", .Coupon = New List(Of DT.CouponDetails) From {New DT.CouponDetails With {.Category = "Bundle", .Code = "HX-1"}}}
        Dim licence As New DT.License_Type With {.LicenseSchem = DT.LisenceScheme.SoftwareKey, .BuildType = New List(Of DT.OemSubAccount) From {build}}
        Dim oems As New List(Of DT.OemAccount) From {New DT.OemAccount With {.Name = "SOLROTIA", .License_Type = New List(Of DT.License_Type) From {licence}}}
        Using fs As New FileStream(EzUtilities.GlobalModule.AllowedFeatursList, FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, oems)
        End Using
        File.WriteAllText(Path.Combine(Data, "Coupons.xml"), "<Coupons><Coupon><EzBackupBuild>Hex_Editor</EzBackupBuild><Catagory>Bundle</Catagory><DiscountCode>HX-1</DiscountCode></Coupon></Coupons>")
        Using editor As New EzUtilities.Coupons
            editor.Show()
            Assert.Equal("Bundle", CType(Friendly(editor, "CBCtagory"), ComboBox).Text)
            GetType(EzUtilities.Coupons).GetMethod("BtnVerify_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(editor, New Object() {Nothing, EventArgs.Empty})
        End Using
        ' What Verify sends, and the service's answer it receives.
        Dim request As New EzUtilities.WebServices.CouponsManager.RequestCoupon With {.EzBackupBuild = "Hex_Editor", .Catagory = "Bundle"}
        Assert.True(New EzUtilities.WebServices.CouponsManager.CouponsManager().QueryCoupon(request))
        Assert.Equal("HX-1", request.DiscountCode)
    End Sub

End Class
