Imports Infragistics.Win.Misc
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderWizard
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
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderWizard))
        Me.PanelRotationReminder = New System.Windows.Forms.Panel
        Me.UBCancelRotation = New Infragistics.Win.Misc.UltraButton
        Me.LBRotationReminder = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UBRotationReminderOK = New Infragistics.Win.Misc.UltraButton
        Me.NdReminderInMintutes = New System.Windows.Forms.NumericUpDown
        Me.RBRotateNow = New System.Windows.Forms.RadioButton
        Me.RBRotationReminder = New System.Windows.Forms.RadioButton
        Me.PanelRotationReminder.SuspendLayout()
        CType(Me.NdReminderInMintutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRotationReminder
        '
        Me.PanelRotationReminder.BackColor = System.Drawing.Color.Transparent
        Me.PanelRotationReminder.Controls.Add(Me.UBCancelRotation)
        Me.PanelRotationReminder.Controls.Add(Me.LBRotationReminder)
        Me.PanelRotationReminder.Controls.Add(Me.Label8)
        Me.PanelRotationReminder.Controls.Add(Me.UBRotationReminderOK)
        Me.PanelRotationReminder.Controls.Add(Me.NdReminderInMintutes)
        Me.PanelRotationReminder.Controls.Add(Me.RBRotateNow)
        Me.PanelRotationReminder.Controls.Add(Me.RBRotationReminder)
        Me.PanelRotationReminder.Location = New System.Drawing.Point(0, 0)
        Me.PanelRotationReminder.Name = "PanelRotationReminder"
        Me.PanelRotationReminder.Size = New System.Drawing.Size(346, 194)
        Me.PanelRotationReminder.TabIndex = 79
        '
        'UBCancelRotation
        '
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBCancelRotation.Appearance = Appearance11
        Me.UBCancelRotation.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBCancelRotation.Location = New System.Drawing.Point(55, 153)
        Me.UBCancelRotation.Name = "UBCancelRotation"
        Me.UBCancelRotation.Size = New System.Drawing.Size(75, 20)
        Me.UBCancelRotation.TabIndex = 6
        Me.UBCancelRotation.Text = "Cancel"
        '
        'LBRotationReminder
        '
        Me.LBRotationReminder.AutoSize = True
        Me.LBRotationReminder.BackColor = System.Drawing.Color.Transparent
        Me.LBRotationReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBRotationReminder.ForeColor = System.Drawing.Color.Navy
        Me.LBRotationReminder.Location = New System.Drawing.Point(34, 20)
        Me.LBRotationReminder.Name = "LBRotationReminder"
        Me.LBRotationReminder.Size = New System.Drawing.Size(206, 13)
        Me.LBRotationReminder.TabIndex = 2
        Me.LBRotationReminder.Text = "Its time to rotate your backup drive"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(238, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = " Minuet(s)"
        '
        'UBRotationReminderOK
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UBRotationReminderOK.Appearance = Appearance1
        Me.UBRotationReminderOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.UBRotationReminderOK.Location = New System.Drawing.Point(201, 153)
        Me.UBRotationReminderOK.Name = "UBRotationReminderOK"
        Me.UBRotationReminderOK.Size = New System.Drawing.Size(75, 20)
        Me.UBRotationReminderOK.TabIndex = 5
        Me.UBRotationReminderOK.Text = "OK"
        '
        'NdReminderInMintutes
        '
        Me.NdReminderInMintutes.Enabled = False
        Me.NdReminderInMintutes.Location = New System.Drawing.Point(186, 83)
        Me.NdReminderInMintutes.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NdReminderInMintutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NdReminderInMintutes.Name = "NdReminderInMintutes"
        Me.NdReminderInMintutes.Size = New System.Drawing.Size(48, 20)
        Me.NdReminderInMintutes.TabIndex = 3
        Me.NdReminderInMintutes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBRotateNow
        '
        Me.RBRotateNow.AutoSize = True
        Me.RBRotateNow.BackColor = System.Drawing.Color.Transparent
        Me.RBRotateNow.Checked = True
        Me.RBRotateNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRotateNow.ForeColor = System.Drawing.Color.Green
        Me.RBRotateNow.Location = New System.Drawing.Point(37, 55)
        Me.RBRotateNow.Name = "RBRotateNow"
        Me.RBRotateNow.Size = New System.Drawing.Size(106, 20)
        Me.RBRotateNow.TabIndex = 0
        Me.RBRotateNow.TabStop = True
        Me.RBRotateNow.Text = "Rotate Now"
        Me.RBRotateNow.UseVisualStyleBackColor = False
        '
        'RBRotationReminder
        '
        Me.RBRotationReminder.AutoSize = True
        Me.RBRotationReminder.BackColor = System.Drawing.Color.Transparent
        Me.RBRotationReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRotationReminder.ForeColor = System.Drawing.Color.Green
        Me.RBRotationReminder.Location = New System.Drawing.Point(37, 81)
        Me.RBRotationReminder.Name = "RBRotationReminder"
        Me.RBRotationReminder.Size = New System.Drawing.Size(143, 20)
        Me.RBRotationReminder.TabIndex = 1
        Me.RBRotationReminder.Text = "Remind Me Later"
        Me.RBRotationReminder.UseVisualStyleBackColor = False
        '
        'ReminderWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(343, 194)
        Me.Controls.Add(Me.PanelRotationReminder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReminderWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reminder Wizard"
        Me.PanelRotationReminder.ResumeLayout(False)
        Me.PanelRotationReminder.PerformLayout()
        CType(Me.NdReminderInMintutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelRotationReminder As System.Windows.Forms.Panel
    Friend WithEvents LBRotationReminder As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents UBRotationReminderOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NdReminderInMintutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents RBRotateNow As System.Windows.Forms.RadioButton
    Friend WithEvents RBRotationReminder As System.Windows.Forms.RadioButton
    Friend WithEvents UBCancelRotation As Infragistics.Win.Misc.UltraButton
End Class
