''' <summary>
''' LicenseInfo's main form is the Utility Wizard: 009's General form, its tools listed as
''' Functions.StartUtilityMenu lists them.
''' </summary>
Public Class UtilityWizard
    Inherits EzUtilities.General

    Public Sub New()
        MyBase.New()
        EzUtilities.Functions.FillUtilityMenu(Me)
    End Sub
End Class
