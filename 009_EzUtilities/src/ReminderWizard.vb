''' <summary>
''' Shows one of several reminder panels in a form that slides up from the bottom-right corner of
''' the primary screen. ShowReminder picks the panel from the ReminderType string. For "UnInstall
''' Coupon" it asks the coupon service for a discount, builds the message, slides in and waits in
''' ShowDialog, then returns the chosen DialogResult. Every other type is shown non-modally and
''' returns OK at once. FadeUp and FadeDown step the form toward the shared _TargetY field, and the
''' button handlers end the dialog by setting DialogResult.
''' </summary>
Public Class ReminderWizard

    ''' <summary>
    ''' Vertical screen coordinate that FadeUp climbs to and FadeDown descends to. ShowReminder sets
    ''' it 24 pixels above the bottom, PositionWindow 50 pixels above, and FadeDown resets it to the
    ''' screen height.
    ''' </summary>
    Public _TargetY As Integer
    ''' <summary>
    ''' Imports the Win32 SetForegroundWindow function under the name ActivateWindow; it takes a
    ''' window handle.
    ''' </summary>
    Declare Function ActivateWindow Lib "user32" Alias "SetForegroundWindow" (hWnd As IntPtr) As Boolean

    Public Function ShowReminder(ByVal ReminderType As String, ByVal LicenseSystem As Licensing.Licensing.LicenseSystem) As Windows.Forms.DialogResult

        Dim Point As New Point
        Dim DiscountValue As Integer = 0
        Dim DiscountMessage As String
        Dim DiscountCode As String = ""
        Dim WarningTitle As String = ""

        Dim rate As New WebServices.CouponsManager.CouponsManager

        ' Starts with the right edge flush with the screen and the top at the screen bottom. For a
        ' 400x300 form on a 1920x1080 screen this gives (1520, 1080) and a target Y of 1080-300-24
        ' = 756.
        Point.X = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Width
        Point.Y = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        TBRedeemCoupon.ForeColor = Color.Green
        ' Enabled by default; the "Buy Now" and "UnInstall Coupon" cases turn it off, so those
        ' panels have no title-bar close button.
        Me.ControlBox = True

        _TargetY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Height - 24

        ' Keeps the reminder type on the button so UnInstallNoThanks_Click can treat the uninstall
        ' coupon case differently.
        UnInstallNoThanks.Tag = ReminderType

        Me.Location = Point
        Select Case ReminderType
            Case "Rotation"
                Me.Text = "Rotation Reminder"
                PanelRotationReminder.BringToFront()
            Case "Recovery_CD"
                Me.Text = "Recovery CD Wizard"
                PanelRecoveryCd.BringToFront()
            Case "Maintenance"
                Me.Text = "Maintenance Wizard"
                PanelMaintenance.BringToFront()
            Case "Buy Maintenance Now"
                Me.Text = "Maintenance Wizard"
                PanelMaintenance.BringToFront()
            Case "Buy Now"

                Me.Text = "Buy Now"
                Me.ControlBox = False

                ' {0} is a line break, doubled to leave a blank line after the heading, and {1}
                ' receives DiscountValue.
                DiscountMessage = String.Format("CONGRATULATIONS!!{0}{0}" & _
                                                "You have been selected to receive a ${1} Discount. " & _
                                                "Click the redeem button to claim your discount.", _
                                                vbNewLine, DiscountValue, DiscountCode)
                TBRedeemCoupon.Text = DiscountMessage
                PanelUninstallCoupon.BringToFront()
            Case "Discount_Coupon"
                PanelUninstallCoupon.BringToFront()
            Case "UnInstall Coupon"
                Me.ControlBox = False
                Me.Text = "Buy Now"

                ' The request carries the category, the license scheme and a build name chosen
                ' from the product type.
                Dim CouponRequest As New WebServices.CouponsManager.RequestCoupon
                CouponRequest.Catagory = "UnInstall"
                CouponRequest.LicenseType = LicenseSystem.Scheme

                ' Any other product type leaves EzBackupBuild unset and the picture unchanged.
                Select Case LicenseSystem.ProductType
                    Case SOLROTIA.DataType.Enums.ProductsType.EzMigration
                        CouponRequest.EzBackupBuild = "EzMigration"
                        PBApplication.Image = My.Resources.EzMigration_Box
                    Case SOLROTIA.DataType.Enums.ProductsType.EzBackup
                        CouponRequest.EzBackupBuild = "EzBackup 5.0"
                        PBApplication.Image = My.Resources.EzB_Coupon_200x200
                End Select

                ' The value, code and URL are read back from this same request object, so this
                ' call is what fills them. A False result returns Cancel before the form is shown.
                Dim RequestCouponStatus As Boolean = rate.QueryCoupon(CouponRequest)
                If RequestCouponStatus = False Then
                    Return DialogResult.Cancel
                End If

                DiscountValue = CouponRequest.CouponValue
                DiscountCode = CouponRequest.DiscountCode
                ' The "{1111}" placeholder in the service URL becomes the discount code. The
                ' result is stored on LicenseSystem and copied to BtnRedeem.Tag for BuyNow.
                LicenseSystem.DiscountURL = CouponRequest.DiscountUrl.Replace("{1111}", CouponRequest.DiscountCode)

                ' If formatting throws, the catch shows a fixed value of 10 and a priority code
                ' chosen by scheme. Other schemes keep the code returned by the service.
                Try
                    DiscountMessage = String.Format("CONGRATULATIONS!!{0}{0}" & _
                                              "You have been selected to receive a ${1} Discount. " & _
                                              "Click the redeem button to claim your discount.", _
                                              vbNewLine, DiscountValue, DiscountCode)
                Catch ex As Exception

                    Select Case LicenseSystem.Scheme

                        Case Licensing.Licensing.LicensingScheme.EzBackup_Classic
                            DiscountCode = "EZ150"

                        Case Licensing.Licensing.LicensingScheme.EzBackup_DoMaintenance
                            DiscountCode = "EZB-DOMH-UNIN"
                    End Select

                    DiscountMessage = String.Format("CONGRATULATIONS!!{0}{0}" & _
                                                "You have been selected to receive a ${1} Discount. " & _
                                                "Copy the priority code - {2}" & _
                                                " and click the redeem button to continue.", _
                                                vbNewLine, 10, DiscountCode)


                End Try
                BtnRedeem.Tag = LicenseSystem.DiscountURL

                TBRedeemCoupon.Text = DiscountMessage
                PanelUninstallCoupon.BringToFront()
                ' FadeUp moves the form into place first. ShowDialog then blocks until a handler
                ' sets DialogResult, and that value is returned.
                FadeUp()
                Me.ShowDialog()
                Return DialogResult
        End Select

        ' Every unmatched type also lands here, including unknown strings. The method does not
        ' wait for the user.
        Me.Show()

        FadeUp()

        Return Windows.Forms.DialogResult.OK
    End Function

    Private Sub UltraButtonRecoveryCD_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraButtonRecoveryCD_OK.Click

    End Sub

    ''' <summary>
    ''' The days box is enabled only while the remind-me-later choice is checked.
    ''' </summary>
    Private Sub RBRemindeMe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBRemindeMe.CheckedChanged
        NumericUpDownDaysToRemindeMe.Enabled = False
        If RBRemindeMe.Checked = True Then
            NumericUpDownDaysToRemindeMe.Enabled = True
        End If

    End Sub
    Public Sub ShouldWePromptUserToCreateRecoveryCD()

    End Sub

#Region "Form Fade Up/Down"

    ''' <summary>
    ''' Moves up 10 pixels every 25 ms on the calling thread and stops at the first position at or
    ''' above _TargetY. From 1080 toward 756 this takes 33 steps and ends at 750, up to 9 pixels
    ''' past the target.
    ''' </summary>
    Private Sub FadeUp()
        Dim Point As New Point
        While Me.Location.Y > _TargetY
            Point.X = Me.Location.X
            Point.Y = Me.Location.Y - 10
            Me.Location = Point
            Me.BringToFront()
            Me.Refresh()
            Threading.Thread.Sleep(25)
        End While
    End Sub

    ''' <summary>
    ''' Clears TopMost, steps down 10 pixels every 25 ms until the top reaches the screen bottom,
    ''' then closes the form. Unlike FadeUp it does not call Refresh.
    ''' </summary>
    Private Sub FadeDown()
        Dim Point As New Point
        _TargetY = Screen.PrimaryScreen.Bounds.Height
        Me.TopMost = False
        While Me.Location.Y < _TargetY
            Point.X = Me.Location.X
            Point.Y = Me.Location.Y + 10
            Me.Location = Point
            Me.BringToFront()
            Threading.Thread.Sleep(25)
        End While
        Me.Close()
    End Sub

#End Region

#Region "Private Sub"
    ''' <summary>
    ''' Uses the same off-screen start as ShowReminder but leaves a 50-pixel gap at the target.
    ''' </summary>
    Private Sub PositionWindow()
        '' Position the form in the lower-right.
        Dim Point As New Point
        Point.X = Screen.PrimaryScreen.Bounds.Width - Me.Width
        Point.Y = Screen.PrimaryScreen.Bounds.Height
        _TargetY = Screen.PrimaryScreen.Bounds.Height - (Me.Height + 50)
        Me.Location = Point

    End Sub

#End Region

    ''' <summary>
    ''' FadeDown sets the same target itself, so this assignment has no extra effect.
    ''' </summary>
    Private Sub CloseForm()

        _TargetY = Screen.PrimaryScreen.Bounds.Height
        FadeDown()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked


    End Sub

    Public Sub UnInstallDiscountLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        BuyNow()
    End Sub

    ''' <summary>
    ''' The form slides down and closes before the URL opens. A launch failure is only logged.
    ''' DialogResult ends as Cancel, so a modal caller gets Cancel even after redeeming.
    ''' </summary>
    Public Sub BuyNow()
        FadeDown()

        Try
            ' The tag holds the discount URL only after the "UnInstall Coupon" path has run.
            LaunchURL(BtnRedeem.Tag)
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Public Sub LaunchURL(ByVal url As String)
        SOLROTIA.DataType.GlobalFunctions.LaunchURL(url)
    End Sub
    Private Sub ReminderWizardContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub


    ''' <summary>
    ''' In the uninstall case, declining switches to the survey panel instead of closing, and the
    ''' survey buttons decide the final result.
    ''' </summary>
    Private Sub UnInstallNoThanks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnInstallNoThanks.Click

        If UnInstallNoThanks.Tag = "UnInstall Coupon" Then
            PanelSurveyParticipation.BringToFront()
        Else
            FadeDown()
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub UnInstallBuyNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRedeem.Click

        BuyNow()

    End Sub

    ''' <summary>
    ''' Setting DialogResult ends ShowDialog, so ShowReminder returns Yes.
    ''' </summary>
    Private Sub Survey_Yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Survey_Yes.Click
        DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub Survey_No_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Survey_No.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub UBMaintenance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBMaintenance.Click
    End Sub

    ''' <summary>
    ''' Runs when RBRenewNow changes, but the enabled state follows RBMaintenanceRemindeMeLater.
    ''' </summary>
    Private Sub RBRenewNow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBRenewNow.CheckedChanged
        MaintennaceDaysToRemindeMe.Enabled = False
        If RBMaintenanceRemindeMeLater.Checked = True Then
            MaintennaceDaysToRemindeMe.Enabled = True
        End If

    End Sub

End Class
