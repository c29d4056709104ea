<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DLEdit))
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.BCancel = New System.Windows.Forms.Button
        Me.BBrowse = New System.Windows.Forms.Button
        Me.BOk = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CBAvalibleDriveLetters = New System.Windows.Forms.ComboBox
        Me.RBDoNotAssignDriveLetter = New System.Windows.Forms.RadioButton
        Me.RBMountIntoFolder = New System.Windows.Forms.RadioButton
        Me.RBAssignDriveLetter = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.BCancel)
        Me.Panel9.Controls.Add(Me.BBrowse)
        Me.Panel9.Controls.Add(Me.BOk)
        Me.Panel9.Controls.Add(Me.TextBox2)
        Me.Panel9.Controls.Add(Me.CBAvalibleDriveLetters)
        Me.Panel9.Controls.Add(Me.RBDoNotAssignDriveLetter)
        Me.Panel9.Controls.Add(Me.RBMountIntoFolder)
        Me.Panel9.Controls.Add(Me.RBAssignDriveLetter)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Location = New System.Drawing.Point(0, 23)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(350, 137)
        Me.Panel9.TabIndex = 15
        '
        'BCancel
        '
        Me.BCancel.Location = New System.Drawing.Point(274, 112)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(75, 23)
        Me.BCancel.TabIndex = 17
        Me.BCancel.Text = "Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'BBrowse
        '
        Me.BBrowse.Enabled = False
        Me.BBrowse.Location = New System.Drawing.Point(256, 56)
        Me.BBrowse.Name = "BBrowse"
        Me.BBrowse.Size = New System.Drawing.Size(89, 23)
        Me.BBrowse.TabIndex = 20
        Me.BBrowse.Text = "Browse"
        Me.BBrowse.UseVisualStyleBackColor = True
        '
        'BOk
        '
        Me.BOk.Location = New System.Drawing.Point(188, 112)
        Me.BOk.Name = "BOk"
        Me.BOk.Size = New System.Drawing.Size(75, 23)
        Me.BOk.TabIndex = 16
        Me.BOk.Text = "OK"
        Me.BOk.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(25, 56)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(224, 20)
        Me.TextBox2.TabIndex = 19
        '
        'CBAvalibleDriveLetters
        '
        Me.CBAvalibleDriveLetters.FormattingEnabled = True
        Me.CBAvalibleDriveLetters.Location = New System.Drawing.Point(256, 12)
        Me.CBAvalibleDriveLetters.Name = "CBAvalibleDriveLetters"
        Me.CBAvalibleDriveLetters.Size = New System.Drawing.Size(89, 21)
        Me.CBAvalibleDriveLetters.TabIndex = 18
        '
        'RBDoNotAssignDriveLetter
        '
        Me.RBDoNotAssignDriveLetter.AutoSize = True
        Me.RBDoNotAssignDriveLetter.Location = New System.Drawing.Point(6, 83)
        Me.RBDoNotAssignDriveLetter.Name = "RBDoNotAssignDriveLetter"
        Me.RBDoNotAssignDriveLetter.Size = New System.Drawing.Size(207, 17)
        Me.RBDoNotAssignDriveLetter.TabIndex = 17
        Me.RBDoNotAssignDriveLetter.Text = "Do not assgin driver letter or drive path"
        Me.RBDoNotAssignDriveLetter.UseVisualStyleBackColor = True
        '
        'RBMountIntoFolder
        '
        Me.RBMountIntoFolder.AutoSize = True
        Me.RBMountIntoFolder.Enabled = False
        Me.RBMountIntoFolder.Location = New System.Drawing.Point(6, 34)
        Me.RBMountIntoFolder.Name = "RBMountIntoFolder"
        Me.RBMountIntoFolder.Size = New System.Drawing.Size(231, 17)
        Me.RBMountIntoFolder.TabIndex = 16
        Me.RBMountIntoFolder.Text = "Mount into the follwoing empty NTFS folder "
        Me.RBMountIntoFolder.UseVisualStyleBackColor = True
        '
        'RBAssignDriveLetter
        '
        Me.RBAssignDriveLetter.AutoSize = True
        Me.RBAssignDriveLetter.Checked = True
        Me.RBAssignDriveLetter.Location = New System.Drawing.Point(6, 13)
        Me.RBAssignDriveLetter.Name = "RBAssignDriveLetter"
        Me.RBAssignDriveLetter.Size = New System.Drawing.Size(168, 17)
        Me.RBAssignDriveLetter.TabIndex = 15
        Me.RBAssignDriveLetter.TabStop = True
        Me.RBAssignDriveLetter.Text = "Assign the folwoing drive letter"
        Me.RBAssignDriveLetter.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(218, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "8"
        '
        'DLEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 158)
        Me.Controls.Add(Me.Panel9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DLEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Drive Letter and Path"
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents BBrowse As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CBAvalibleDriveLetters As System.Windows.Forms.ComboBox
    Friend WithEvents RBDoNotAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents RBMountIntoFolder As System.Windows.Forms.RadioButton
    Friend WithEvents RBAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BCancel As System.Windows.Forms.Button
    Friend WithEvents BOk As System.Windows.Forms.Button
End Class
