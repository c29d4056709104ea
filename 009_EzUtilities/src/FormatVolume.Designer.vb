<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormatVolume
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BCancel = New System.Windows.Forms.Button
        Me.BOk = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBFileSystem = New System.Windows.Forms.ComboBox
        Me.CBQuickFormat = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TBVolumeLable = New System.Windows.Forms.TextBox
        Me.CBSystemType = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BCancel)
        Me.Panel1.Controls.Add(Me.BOk)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBFileSystem)
        Me.Panel1.Controls.Add(Me.CBQuickFormat)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.TBVolumeLable)
        Me.Panel1.Controls.Add(Me.CBSystemType)
        Me.Panel1.Location = New System.Drawing.Point(1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 225)
        Me.Panel1.TabIndex = 0
        '
        'BCancel
        '
        Me.BCancel.Location = New System.Drawing.Point(263, 199)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(75, 23)
        Me.BCancel.TabIndex = 28
        Me.BCancel.Text = "Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'BOk
        '
        Me.BOk.Location = New System.Drawing.Point(165, 199)
        Me.BOk.Name = "BOk"
        Me.BOk.Size = New System.Drawing.Size(75, 23)
        Me.BOk.TabIndex = 27
        Me.BOk.Text = "OK"
        Me.BOk.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(40, 162)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(187, 17)
        Me.CheckBox1.TabIndex = 26
        Me.CheckBox1.Text = "Enable file and folder compression"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(54, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Allocation Unit Size:"
        '
        'CBFileSystem
        '
        Me.CBFileSystem.Enabled = False
        Me.CBFileSystem.FormattingEnabled = True
        Me.CBFileSystem.Location = New System.Drawing.Point(180, 102)
        Me.CBFileSystem.Name = "CBFileSystem"
        Me.CBFileSystem.Size = New System.Drawing.Size(117, 21)
        Me.CBFileSystem.TabIndex = 24
        '
        'CBQuickFormat
        '
        Me.CBQuickFormat.AutoSize = True
        Me.CBQuickFormat.Location = New System.Drawing.Point(40, 139)
        Me.CBQuickFormat.Name = "CBQuickFormat"
        Me.CBQuickFormat.Size = New System.Drawing.Size(128, 17)
        Me.CBQuickFormat.TabIndex = 23
        Me.CBQuickFormat.Text = "Perform Quick Format"
        Me.CBQuickFormat.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(54, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Volume Label:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(54, 79)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "File System:"
        '
        'TBVolumeLable
        '
        Me.TBVolumeLable.Location = New System.Drawing.Point(180, 51)
        Me.TBVolumeLable.Name = "TBVolumeLable"
        Me.TBVolumeLable.Size = New System.Drawing.Size(117, 20)
        Me.TBVolumeLable.TabIndex = 20
        Me.TBVolumeLable.Text = "New Volume"
        '
        'CBSystemType
        '
        Me.CBSystemType.FormattingEnabled = True
        Me.CBSystemType.Items.AddRange(New Object() {"NTFS", "FAT32"})
        Me.CBSystemType.Location = New System.Drawing.Point(180, 76)
        Me.CBSystemType.Name = "CBSystemType"
        Me.CBSystemType.Size = New System.Drawing.Size(117, 21)
        Me.CBSystemType.TabIndex = 19
        '
        'FormatVolume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 222)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormatVolume"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Format"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CBQuickFormat As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TBVolumeLable As System.Windows.Forms.TextBox
    Friend WithEvents CBSystemType As System.Windows.Forms.ComboBox
    Friend WithEvents BCancel As System.Windows.Forms.Button
    Friend WithEvents BOk As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBFileSystem As System.Windows.Forms.ComboBox
End Class
