<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EzMessageQueueForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EzMessageQueueForm))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.picCloseButton = New System.Windows.Forms.PictureBox
        Me.lnkMoreInformation = New System.Windows.Forms.LinkLabel
        Me.lblMoreInformation = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblBody = New System.Windows.Forms.Label
        Me.UltraPictureBox1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.btnClose = New Infragistics.Win.Misc.UltraButton
        CType(Me.picCloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCloseButton
        '
        Me.picCloseButton.BackColor = System.Drawing.Color.Transparent
        Me.picCloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCloseButton.Image = CType(resources.GetObject("picCloseButton.Image"), System.Drawing.Image)
        Me.picCloseButton.Location = New System.Drawing.Point(307, 5)
        Me.picCloseButton.Name = "picCloseButton"
        Me.picCloseButton.Size = New System.Drawing.Size(20, 20)
        Me.picCloseButton.TabIndex = 7
        Me.picCloseButton.TabStop = False
        '
        'lnkMoreInformation
        '
        Me.lnkMoreInformation.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMoreInformation.AutoSize = True
        Me.lnkMoreInformation.BackColor = System.Drawing.Color.Transparent
        Me.lnkMoreInformation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMoreInformation.LinkColor = System.Drawing.Color.White
        Me.lnkMoreInformation.Location = New System.Drawing.Point(3, 174)
        Me.lnkMoreInformation.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lnkMoreInformation.MinimumSize = New System.Drawing.Size(250, 0)
        Me.lnkMoreInformation.Name = "lnkMoreInformation"
        Me.lnkMoreInformation.Size = New System.Drawing.Size(250, 13)
        Me.lnkMoreInformation.TabIndex = 37
        Me.lnkMoreInformation.TabStop = True
        Me.lnkMoreInformation.Text = "http://www.vendor.example"
        Me.lnkMoreInformation.VisitedLinkColor = System.Drawing.Color.White
        '
        'lblMoreInformation
        '
        Me.lblMoreInformation.BackColor = System.Drawing.Color.Transparent
        Me.lblMoreInformation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreInformation.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblMoreInformation.Location = New System.Drawing.Point(2, 157)
        Me.lblMoreInformation.Name = "lblMoreInformation"
        Me.lblMoreInformation.Size = New System.Drawing.Size(125, 17)
        Me.lblMoreInformation.TabIndex = 36
        Me.lblMoreInformation.Text = "More information:"
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader.Location = New System.Drawing.Point(71, 26)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(259, 42)
        Me.lblHeader.TabIndex = 35
        Me.lblHeader.Text = "Upgrade to EzBackup Full Today!"
        '
        'lblBody
        '
        Me.lblBody.BackColor = System.Drawing.Color.Transparent
        Me.lblBody.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBody.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblBody.Location = New System.Drawing.Point(2, 76)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.Size = New System.Drawing.Size(328, 79)
        Me.lblBody.TabIndex = 33
        Me.lblBody.Text = "For one day only, save 50% when you upgrade to the full version of EzBackup! Follo" & _
            "w the link below for more details."
        '
        'UltraPictureBox1
        '
        Me.UltraPictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox1.Image = CType(resources.GetObject("UltraPictureBox1.Image"), Object)
        Me.UltraPictureBox1.Location = New System.Drawing.Point(2, 4)
        Me.UltraPictureBox1.Name = "UltraPictureBox1"
        Me.UltraPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.UltraPictureBox1.TabIndex = 38
        '
        'btnClose
        '
        Me.btnClose.AcceptsFocus = False
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.Color.Black
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.ForeColorDisabled = System.Drawing.Color.White
        Me.btnClose.Appearance = Appearance1
        Me.btnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.HotTrackOfficeXP2007
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnClose.HotTrackAppearance = Appearance2
        Me.btnClose.Location = New System.Drawing.Point(259, 158)
        Me.btnClose.Name = "btnClose"
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnClose.PressedAppearance = Appearance3
        Me.btnClose.Size = New System.Drawing.Size(68, 35)
        Me.btnClose.TabIndex = 39
        Me.btnClose.Text = "Close"
        Me.btnClose.UseAppStyling = False
        Me.btnClose.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'EzMessageQueueForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.PanelBox
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(334, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.UltraPictureBox1)
        Me.Controls.Add(Me.lnkMoreInformation)
        Me.Controls.Add(Me.lblMoreInformation)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblBody)
        Me.Controls.Add(Me.picCloseButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.EzMigrationIcon
        Me.Name = "EzMessageQueueForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.picCloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCloseButton As System.Windows.Forms.PictureBox
    Friend WithEvents lnkMoreInformation As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMoreInformation As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents UltraPictureBox1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
End Class
