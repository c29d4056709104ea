<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoticeDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UltraButtonAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraButtonAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraButtonAppearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraLabelAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.lblMessage = New Infragistics.Win.Misc.UltraLabel
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.AcceptsFocus = False
        UltraButtonAppearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        UltraButtonAppearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        UltraButtonAppearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        UltraButtonAppearance1.BorderColor = System.Drawing.Color.Black
        UltraButtonAppearance1.ForeColor = System.Drawing.Color.White
        UltraButtonAppearance1.ForeColorDisabled = System.Drawing.Color.White
        Me.btnOK.Appearance = UltraButtonAppearance1
        Me.btnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.HotTrackOfficeXP2007
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraButtonAppearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnOK.HotTrackAppearance = UltraButtonAppearance2
        Me.btnOK.Location = New System.Drawing.Point(140, 132)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        UltraButtonAppearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnOK.PressedAppearance = UltraButtonAppearance3
        Me.btnOK.Size = New System.Drawing.Size(91, 43)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseAppStyling = False
        Me.btnOK.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblMessage
        '
        UltraLabelAppearance1.BackColor = System.Drawing.Color.Transparent
        UltraLabelAppearance1.FontData.Name = "Verdana"
        UltraLabelAppearance1.FontData.SizeInPoints = 9.0!
        UltraLabelAppearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        UltraLabelAppearance1.TextHAlignAsString = "Center"
        UltraLabelAppearance1.TextVAlignAsString = "Middle"
        Me.lblMessage.Appearance = UltraLabelAppearance1
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(13, 22)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(340, 102)
        Me.lblMessage.TabIndex = 8
        '
        'NoticeDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.PanelBox
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(365, 185)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NoticeDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblMessage As Infragistics.Win.Misc.UltraLabel
End Class
