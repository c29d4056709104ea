<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EzMessages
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EzMessages))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TBMessageBody = New System.Windows.Forms.RichTextBox()
        Me.MessageLink = New System.Windows.Forms.LinkLabel()
        Me.BtnClose = New Infragistics.Win.Misc.UltraButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TBMessageBody)
        Me.Panel1.Controls.Add(Me.MessageLink)
        Me.Panel1.Controls.Add(Me.BtnClose)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(345, 196)
        Me.Panel1.TabIndex = 0
        '
        'TBMessageBody
        '
        Me.TBMessageBody.Location = New System.Drawing.Point(2, 2)
        Me.TBMessageBody.Name = "TBMessageBody"
        Me.TBMessageBody.Size = New System.Drawing.Size(343, 127)
        Me.TBMessageBody.TabIndex = 71
        Me.TBMessageBody.Text = ""
        '
        'MessageLink
        '
        Me.MessageLink.AutoSize = True
        Me.MessageLink.Location = New System.Drawing.Point(13, 143)
        Me.MessageLink.Name = "MessageLink"
        Me.MessageLink.Size = New System.Drawing.Size(70, 13)
        Me.MessageLink.TabIndex = 69
        Me.MessageLink.TabStop = True
        Me.MessageLink.Text = "MessageLink"
        '
        'BtnClose
        '
        Appearance1.BackColor = System.Drawing.Color.Lime
        Me.BtnClose.Appearance = Appearance1
        Me.BtnClose.ButtonStyle = CType(19, Infragistics.Win.UIElementButtonStyle)
        Me.BtnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(243, 154)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 30)
        Me.BtnClose.TabIndex = 68
        Me.BtnClose.Text = "Close"
        '
        'EzMessages
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(345, 196)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EzMessages"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EzMessages"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MessageLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TBMessageBody As System.Windows.Forms.RichTextBox
End Class
