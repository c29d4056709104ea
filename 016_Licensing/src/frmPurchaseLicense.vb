' A modal wizard form where the user picks a licensing path, which is then handed to the shared
' license system. On load it sets the title from the product type and fills the option list with
' keyed entries. Purchase and enter are always added. Manual activation is added only when no
' internet connection is reported, and upgrade only when the license system says the install
' qualifies. The Continue handler and the string-taking method run the same branch on a key,
' closing or hiding this form before the next dialog opens. The static display method reports
' whether the dialog ended with OK.
Partial Public Class frmPurchaseLicense
    Inherits System.Windows.Forms.Form

    'Property
    Private mouse_offset As Point
    Private current_choice As PictureBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'Window Static Function
    Public Shared Function DisplayPurchaseLicenseForm(Optional ByVal parent As IWin32Window = Nothing) As Boolean
        ' A fresh instance is built for each call, so the option list is rebuilt every time.
        Dim frm As New frmPurchaseLicense
        Dim result As DialogResult
        ' With no parent the dialog has no explicit owner; otherwise it is owned by the given
        ' window.
        If parent Is Nothing Then
            result = frm.ShowDialog()
        Else
            result = frm.ShowDialog(parent)
        End If

        ' The cancel handler sets Cancel, so that path returns False.
        Return result = Windows.Forms.DialogResult.OK
    End Function

    'Events Handlers
    Private Sub frmPurchaseLicense_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim DpiSystem As New SOLROTIA.DataType.SystemDPI
        ' Fonts are scaled for the system DPI before the list is filled.
        DpiSystem.FontAdjustSize(Me)
        'change title font
        Select Case GlobalInfo.LicenseSystem.ProductType
            Case SOLROTIA.DataType.Enums.ProductsType.EzBackup
                Me.Text = "EzBackup Activation License Wizard"
            Case SOLROTIA.DataType.Enums.ProductsType.EzPartitioner
                Me.Text = "Partition Express Activation License Wizard"
            Case SOLROTIA.DataType.Enums.ProductsType.EzDuplicator
                Me.Text = "EzDuplicator Activation License Wizard"
            ' Any unlisted product type gets the same title as the first case.
            Case Else
                Me.Text = "EzBackup Activation License Wizard"
        End Select

        Me.osLicenseWizard.Items.Clear()

        ' The first argument is the key matched by the Select Case in both continue methods; the
        ' second is the text shown.
        Me.osLicenseWizard.Items.Add("PurchaseLicense", "Purchase License OnLine")
        Me.osLicenseWizard.Items.Add("EnterLicense", "Enter License")

        If Not GlobalInfo.IsInternetConnectionAvailable Then
            ' This key contains a space and must match the "Manual Activation" case exactly.
            Me.osLicenseWizard.Items.Add("Manual Activation", "Manual Activation (No Interent Connection)")
        End If

        If GlobalInfo.LicenseSystem.IsQualifiedForUpgarde Then
            Me.osLicenseWizard.Items.Add("UpgradeLicense", "Upgrade EzBackup 4.0 to 5.0")
        End If

    End Sub
    Public Sub LicenseWizardContinue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LicenseWizardContinue.Click

        Dim status As Licensing.ActivationStatus

        ' Value holds the key of the chosen item; a key matching no case does nothing and leaves
        ' the form open.
        Select Case osLicenseWizard.Value
            Case "PurchaseLicense"
                If GlobalInfo.IsInternetConnectionAvailable Then
                    status = GlobalInfo.LicenseSystem.ShowPurchaseDialog(Me)
                Else
                    MsgBox("This feature requires an internet connection", MsgBoxStyle.OkOnly, "Purchase License...")
                End If


            Case "EnterLicense"
                If GlobalInfo.IsInternetConnectionAvailable Then
                    ' Closing and then pumping messages lets this window go away before the
                    ' activation dialog appears.
                    Me.Close()
                    Application.DoEvents()

                    status = GlobalInfo.LicenseSystem.ShowActivationDialog(Me)
                Else
                    ' Without internet, entering a license falls back to manual activation, and
                    ' this form is not closed first.
                    status = GlobalInfo.LicenseSystem.ShowManualActivationDialog(Me)

                End If

            Case "Manual Activation"
                Me.Close()
                Application.DoEvents()
                status = GlobalInfo.LicenseSystem.ShowManualActivationDialog(Me)

            Case "UpgradeLicense"
                If GlobalInfo.IsInternetConnectionAvailable = True Then
                    ' Upgrade hides instead of closing; without internet this branch does nothing.
                    Me.Hide()
                    Application.DoEvents()

                    GlobalInfo.LicenseSystem.ShowUpgardRequestDialog()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs the same branches as the Continue handler, but takes the key from the caller instead of
    ''' the option list.
    ''' </summary>
    Public Sub LicenseWizardContinue_(ByVal request As String)

        Dim status As Licensing.ActivationStatus

        Select Case request
            Case "PurchaseLicense"
                If GlobalInfo.IsInternetConnectionAvailable Then
                    status = GlobalInfo.LicenseSystem.ShowPurchaseDialog(Me)
                Else
                    MsgBox("This feature requires an internet connection", MsgBoxStyle.OkOnly, "Purchase License...")
                End If

            Case "EnterLicense"
                If GlobalInfo.IsInternetConnectionAvailable Then
                    Me.Close()
                    Application.DoEvents()

                    status = GlobalInfo.LicenseSystem.ShowActivationDialog(Me)
                Else
                    status = GlobalInfo.LicenseSystem.ShowManualActivationDialog(Me)

                End If

            Case "Manual Activation"
                Me.Close()
                Application.DoEvents()
                status = GlobalInfo.LicenseSystem.ShowManualActivationDialog(Me)

            Case "UpgradeLicense"
                If GlobalInfo.IsInternetConnectionAvailable = True Then
                    Me.Hide()
                    Application.DoEvents()

                    GlobalInfo.LicenseSystem.ShowUpgardRequestDialog()
                End If
        End Select
    End Sub
    Private Sub LicenseWizardCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LicenseWizardCancel.Click

        Me.Hide()
        ' Setting Cancel here makes the display method return False.
        DialogResult = DialogResult.Cancel
        Close()
        Application.DoEvents()
    End Sub

End Class
