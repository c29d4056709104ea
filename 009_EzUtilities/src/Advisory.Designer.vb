<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Advisory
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
        Me.LBAdvisory = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LBAdvisory
        '
        Me.LBAdvisory.AutoSize = True
        Me.LBAdvisory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBAdvisory.ForeColor = System.Drawing.Color.Black
        Me.LBAdvisory.Location = New System.Drawing.Point(26, 24)
        Me.LBAdvisory.Name = "LBAdvisory"
        Me.LBAdvisory.Size = New System.Drawing.Size(234, 15)
        Me.LBAdvisory.TabIndex = 1
        Me.LBAdvisory.Text = "Mounting in Progress....Please wait"
        '
        'Advisory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(286, 69)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBAdvisory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Advisory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EzBackup Advisory"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBAdvisory As System.Windows.Forms.Label
End Class
