''' <summary>
''' Entry points that open the utility editors menu.
''' </summary>
Public Class Functions
    Private UtilityWizard As New General
    ''' <summary>
    ''' StartUtilityMenu shows its own modal menu first; this method's dialog opens only after that
    ''' one closes.
    ''' </summary>
    Public Shared Sub StartUtilityEditor()
        Dim UtilityWizard As New General
        Dim result As DialogResult


        Dim X64Bit As Boolean
        AddHandler Application.ThreadException, AddressOf General.ThreadExceptionHandler.Application_ThreadException
        X64Bit = AreWeRunningWindows64Bit()
        UtilityWizard.GBUtilityWizard.BringToFront()
        StartUtilityMenu()
        result = UtilityWizard.ShowDialog()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds a fresh menu form, lists the utility editors and shows it modally.
    ''' </summary>
    Public Shared Sub StartUtilityMenu()
        Dim UtilityWizard As New General
        Dim result As DialogResult
        Dim X64Bit As Boolean
        X64Bit = AreWeRunningWindows64Bit()
        UtilityWizard.GBUtilityWizard.BringToFront()
        ' Clearing first means the list holds only the entries added below.
        UtilityWizard.LBUtilityFunctions.Items.Clear()
        UtilityWizard.LBUtilityFunctions.Items.Add("General Functions")
        UtilityWizard.LBUtilityFunctions.Items.Add("Signature Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("EzWatch Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("Partition Tools Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("Jornaling/Exclude Files")
        UtilityWizard.LBUtilityFunctions.Items.Add("Vista Boot Record Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("Oem License Control")
        UtilityWizard.LBUtilityFunctions.Items.Add("Statistic Editor")
        UtilityWizard.LBUtilityFunctions.Items.Add("Coupon Editor")
        UtilityWizard.LBUtilityFunctions.Items.Add("Configuration Editor")
        UtilityWizard.LBUtilityFunctions.Items.Add("Background Backup")
        UtilityWizard.LBUtilityFunctions.Items.Add("MIVEZO Support")
        UtilityWizard.LBUtilityFunctions.Items.Add("Swap Supports")
        UtilityWizard.LBUtilityFunctions.Items.Add("MsgBox")
        UtilityWizard.LBUtilityFunctions.Items.Add("Messages Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("Updates Wizard")
        UtilityWizard.LBUtilityFunctions.Items.Add("Passthru")
        UtilityWizard.LBUtilityFunctions.Items.Add("VHD Support")
        UtilityWizard.LBUtilityFunctions.Items.Add("Explorer")
        UtilityWizard.LBUtilityFunctions.Items.Add("Request Feature")
        UtilityWizard.LBUtilityFunctions.Items.Add("Bar Mithva")
        UtilityWizard.LBUtilityFunctions.Items.Add("Snap Merger")
        UtilityWizard.LBUtilityFunctions.Items.Add("Scheduling Editor")
        UtilityWizard.LBUtilityFunctions.Items.Add("View User Drives List")
        ' Must match an item's text exactly; if that item is renamed, this line must change with
        ' it.
        UtilityWizard.LBUtilityFunctions.SelectedItem = "Snap Merger"

        UtilityWizard.GBUtilityWizard.BringToFront()
        result = UtilityWizard.ShowDialog()

        Exit Sub
    End Sub

End Class
