Imports System.Reflection
Imports Xunit

Public Class LicenseInfoTests

    ' The form LicenseInfo's My.Application opens: the Utility Wizard (009's General) with the tools of
    ' the utility menu, Oem License Control and Coupon Editor among them.
    <Fact>
    Public Sub MainForm_IsTheUtilityWizardWithItsTools()
        Dim app As Object = Activator.CreateInstance(GetType(LicenseInfo.UtilityWizard).Assembly.GetType("LicenseInfo.My.MyApplication"))
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Using main As Form = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), Form)
            Assert.IsAssignableFrom(Of EzUtilities.General)(main)
            Dim list As ListBox = CType(main.Controls.Find("LBUtilityFunctions", True).Single(), ListBox)
            Assert.Equal("Utility Wizard", list.Parent.Text)
            Assert.Equal(24, list.Items.Count)
            Assert.Contains("Oem License Control", list.Items.Cast(Of String)())
            Assert.Contains("Coupon Editor", list.Items.Cast(Of String)())
            Assert.Equal("Snap Merger", list.SelectedItem)
        End Using
    End Sub

End Class
