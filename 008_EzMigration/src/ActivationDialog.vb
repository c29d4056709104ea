''' <summary>
''' Lets the user choose how to run the program under its license: demo, full demo, entering a
''' license or buying one. The shared ShowActivationDialog stores the license system in a shared
''' field, shows the form modally and returns the shared _ActivationStatus that a button handler
''' sets before closing. The demo, activate and purchase choices each record a value under one
''' writable LocalMachine registry key. The warning-panel routines block by pumping messages until
''' Button1 sets BtnContinue, so they must run on the UI thread.
''' </summary>
Public Class ActivationDialog
    ''' <summary>
    ''' Shared so the status outlives the closed instance and can be returned by ShowDialog. It also
    ''' keeps its value between calls, so a dialog closed without a choice returns whatever the last
    ''' run set.
    ''' </summary>
    Public Shared _ActivationStatus As Licensing.Licensing.ActivationStatus
    Shared _LicenseSystem As Licensing.Licensing.LicenseSystem
    ''' <summary>
    ''' Set to True only by Button1_Click. Each Display* routine spins until it becomes True.
    ''' Nothing resets it, so once Continue is pressed on an instance, later waits on that instance
    ''' return at once.
    ''' </summary>
    Dim BtnContinue As Boolean = False

    Public Shared Function ShowActivationDialog(ByVal parentWnd As IWin32Window, ByVal LicenseSystem As Licensing.Licensing.LicenseSystem) As Licensing.Licensing.ActivationStatus
        Dim dlg As New ActivationDialog
        _LicenseSystem = LicenseSystem
        ' Showing Panel1 at 240x275 gives the choice screen. The warning routines switch to
        ' PanelWarrningMessage at 450x375.
        dlg.Panel1.BringToFront()
        dlg.Size = New Size(240, 275)
        ' This calls the ShowDialog overload below, so the result is an ActivationStatus, not a
        ' DialogResult.
        Dim result = dlg.ShowDialog(parentWnd)
        dlg.Close()
        Return result
    End Function
    ''' <summary>Asks again for this run's licence, over the main window.</summary>
    Public Shared Function ShowActivationDialog() As Licensing.Licensing.ActivationStatus
        Return ShowActivationDialog(MainWindow, LicenseSystem)
    End Function
    ''' <summary>
    ''' Discards the form's DialogResult and returns the status left by whichever handler closed the
    ''' form.
    ''' </summary>
    Protected Function ShowDialog(ByVal parentWnd As IWin32Window) As Licensing.Licensing.ActivationStatus
        MyBase.ShowDialog(parentWnd)
        Return _ActivationStatus
    End Function
    Private Sub btnDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemo.Click
        _ActivationStatus = Licensing.Licensing.ActivationStatus.Demo
        Dim DirectoryDemo = MainWindow.GetEzMigrationInstalledPath & "Tutorial"
        ' Any failure while counting the demo run or starting the browser is swallowed, so the
        ' dialog still closes with Demo status.
        Try
            ResisterRunningDemo()
            Me.SendToBack()
            System.Diagnostics.Process.Start("IExplore", DirectoryDemo)
        Catch ex As Exception

        End Try

        Me.Close()
    End Sub
    Private Sub btnEnterLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterLicense.Click
        ResisterAttempToActivate()
        ' Uses online activation when a connection is reported and falls back to manual activation
        ' otherwise.
        If GlobalModule.InternetConnectionIsAvailable = True Then
            _ActivationStatus = _LicenseSystem.ShowActivationDialog(SplashScreen)
        Else
            _ActivationStatus = _LicenseSystem.ShowManualActivationDialog(SplashScreen)
        End If
        ' Only a successful activation closes the dialog. Any other result leaves it open for
        ' another choice.
        If _ActivationStatus = Licensing.Licensing.ActivationStatus.Activated Then
            Me.Close()
        End If
    End Sub
    Private Sub btnPurchaseLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseLicense.Click
        ResisterAttempToPurchase()
        Dim PurchaseLicense As New Licensing.frmPurchaseLicense
        PurchaseLicense.LicenseWizardContinue_("PurchaseLicense")
        ' The outcome comes from asking the license system after the purchase wizard call, not
        ' from a return value.
        If _LicenseSystem.IsActivated Then
            _ActivationStatus = Licensing.Licensing.ActivationStatus.Activated
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' End stops the whole process at once, so no status is returned to the caller.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub
    Public Sub ResisterRunningDemo()
        ' Registry Of Running Times Of Demo
        Dim Timer As Integer
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim objSubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        objRegistryKey = objRegistryKey.OpenSubKey("Software\SOLROTIA\EzMigration\", True)
        ' A missing value converts to 0, so the first demo run stores 1. A stored 4 becomes 5.
        Timer = objRegistryKey.GetValue("Demos")
        Timer = Timer + 1
        objRegistryKey.SetValue("Demos", Timer)
        objRegistryKey.Close()
    End Sub
    Private Sub ResisterAttempToPurchase()
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim objSubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        objRegistryKey = objRegistryKey.OpenSubKey("Software\SOLROTIA\EzMigration\", True)
        objRegistryKey.SetValue("Purchase License Attempt", "Yes")
        objRegistryKey.Close()
    End Sub
    Private Sub ResisterAttempToActivate()
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim objSubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        objRegistryKey = objRegistryKey.OpenSubKey("Software\SOLROTIA\EzMigration\", True)
        objRegistryKey.SetValue("Activation Attempt", "Yes")
        objRegistryKey.Close()
    End Sub

    Private Sub BtnFullDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFullDemo.Click
        _ActivationStatus = Licensing.Licensing.ActivationStatus.FullDemo
        ' This call blocks until Continue is pressed. Full demo is enabled and the dialog closed
        ' only after the user has seen the warning.
        DisplayFullDemoMessage()
        _LicenseSystem.AllowFullDemo = True
        Me.Close()
    End Sub
    Private Sub DisplayFullDemoMessage()
        Me.Size = New Size(450, 375)
        PanelWarrningMessage.BringToFront()
        TBTempSulotion.Text = String.Format("To allow you a fair evaluation of the EzMigration, Northwind allows you to duplicate data between any (2) drives.{0}The data on the target drive will be rendered un-usable once the drive loses power or becomes disconnected.{0}{0}Thank you for choosing the EzMigration.", vbNewLine)
        ' DoEvents keeps the form processing input during the loop so the Continue click can set
        ' the flag.
        While BtnContinue = False
            Application.DoEvents()
        End While
    End Sub
    Public Sub DisplayFullDemoMessage_AfterCopy()
        Me.Size = New Size(450, 375)
        PanelWarrningMessage.BringToFront()
        TBTempSulotion.Text = String.Format("The Target device will be usable as long as the device does not lose power or is removed from the system.")
        ' Show is non-modal here, so the loop below is what makes this method block until
        ' Continue.
        Me.Show()
        While BtnContinue = False
            Application.DoEvents()
        End While
        Me.Close()
    End Sub
    Public Sub DisplayBootMessage_AfterCopy()
        Me.Size = New Size(450, 375)
        PanelWarrningMessage.BringToFront()
        ' The overwrite warning is hidden because this message concerns booting, not data loss.
        LblOverWriteDataWarrning.Visible = False
        TBTempSulotion.Text = String.Format("On the first boot of your Target drive, disconnect all other drives and boot from your Target. Once the first boot is complete, you may reconnect all other drives.")
        Me.Show()
        While BtnContinue = False
            Application.DoEvents()
        End While
        Me.Close()
    End Sub

    ''' <summary>
    ''' Continue button on the warning panel. It ends the wait in all three Display* routines.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BtnContinue = True
    End Sub
End Class
