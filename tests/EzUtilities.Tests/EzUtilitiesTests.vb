Imports System.Reflection
Imports Xunit

' The Utility program's jobs as its start list and menus run them (009's General form).
Public Class EzUtilitiesTests

    Shared Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    Private Shared Function Friendly(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Runs act; every form it opens, modal or not, is recorded by type name and closed.
    Private Shared Function FormsOpenedBy(act As Action) As List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim opened As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not before.Contains(f) Then opened.Add(f.GetType().Name) : before.Add(f) : f.Close()
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not before.Contains(f) Then opened.Add(f.GetType().Name) : f.Close()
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
    <InlineData("MsgBox", "frmEzbMsgBox")>
    <InlineData("Snap Merger", "SnapFileAnalyzer")>
    <InlineData("Vista Boot Record Wizard", "")>
    <InlineData("Swap Supports", "")>
    Public Sub StartList_EntryOpensItsTool(entry As String, tool As String)
        Using menu As New EzUtilities.General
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

End Class
