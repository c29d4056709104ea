<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnInstall_Survey
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    ''' <remarks></remarks>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UnInstall_Survey))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.panel3 = New System.Windows.Forms.Panel
        Me.textBAneser3 = New System.Windows.Forms.TextBox
        Me.labelQuestion3 = New System.Windows.Forms.Label
        Me.panel2 = New System.Windows.Forms.Panel
        Me.NumericUpDownPrice = New System.Windows.Forms.NumericUpDown
        Me.LabelPrice_1 = New System.Windows.Forms.Label
        Me.CBOpertion = New System.Windows.Forms.CheckBox
        Me.CBLackOfPerfomance = New System.Windows.Forms.CheckBox
        Me.CBPrice = New System.Windows.Forms.CheckBox
        Me.labelQuestion2 = New System.Windows.Forms.Label
        Me.tBoxSuveyHeader = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel2.SuspendLayout()
        CType(Me.NumericUpDownPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(331, 502)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Submit"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'panel3
        '
        Me.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel3.Controls.Add(Me.textBAneser3)
        Me.panel3.Controls.Add(Me.labelQuestion3)
        Me.panel3.Location = New System.Drawing.Point(43, 318)
        Me.panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(741, 145)
        Me.panel3.TabIndex = 208
        '
        'textBAneser3
        '
        Me.textBAneser3.Location = New System.Drawing.Point(39, 48)
        Me.textBAneser3.Margin = New System.Windows.Forms.Padding(4)
        Me.textBAneser3.Multiline = True
        Me.textBAneser3.Name = "textBAneser3"
        Me.textBAneser3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBAneser3.Size = New System.Drawing.Size(673, 84)
        Me.textBAneser3.TabIndex = 21
        '
        'labelQuestion3
        '
        Me.labelQuestion3.AutoSize = True
        Me.labelQuestion3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelQuestion3.Location = New System.Drawing.Point(5, 0)
        Me.labelQuestion3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelQuestion3.Name = "labelQuestion3"
        Me.labelQuestion3.Size = New System.Drawing.Size(681, 34)
        Me.labelQuestion3.TabIndex = 9
        Me.labelQuestion3.Text = "2.  If you chose Lack of Features or Operation, could you indicate specifically w" & _
            "hich features" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    or operations you disliked and how we might improve them?"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.White
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel2.Controls.Add(Me.NumericUpDownPrice)
        Me.panel2.Controls.Add(Me.LabelPrice_1)
        Me.panel2.Controls.Add(Me.CBOpertion)
        Me.panel2.Controls.Add(Me.CBLackOfPerfomance)
        Me.panel2.Controls.Add(Me.CBPrice)
        Me.panel2.Controls.Add(Me.labelQuestion2)
        Me.panel2.Location = New System.Drawing.Point(43, 217)
        Me.panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(741, 92)
        Me.panel2.TabIndex = 207
        '
        'NumericUpDownPrice
        '
        Me.NumericUpDownPrice.AutoSize = True
        Me.NumericUpDownPrice.DecimalPlaces = 2
        Me.NumericUpDownPrice.Location = New System.Drawing.Point(341, 64)
        Me.NumericUpDownPrice.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDownPrice.Maximum = New Decimal(New Integer() {3995, 0, 0, 131072})
        Me.NumericUpDownPrice.Name = "NumericUpDownPrice"
        Me.NumericUpDownPrice.Size = New System.Drawing.Size(80, 22)
        Me.NumericUpDownPrice.TabIndex = 24
        Me.NumericUpDownPrice.Value = New Decimal(New Integer() {3995, 0, 0, 131072})
        Me.NumericUpDownPrice.Visible = False
        '
        'LabelPrice_1
        '
        Me.LabelPrice_1.AutoSize = True
        Me.LabelPrice_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrice_1.ForeColor = System.Drawing.Color.Red
        Me.LabelPrice_1.Location = New System.Drawing.Point(116, 68)
        Me.LabelPrice_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPrice_1.Name = "LabelPrice_1"
        Me.LabelPrice_1.Size = New System.Drawing.Size(214, 17)
        Me.LabelPrice_1.TabIndex = 23
        Me.LabelPrice_1.Text = "How much would you pay - $"
        Me.LabelPrice_1.UseMnemonic = False
        Me.LabelPrice_1.Visible = False
        '
        'CBOpertion
        '
        Me.CBOpertion.AutoSize = True
        Me.CBOpertion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBOpertion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CBOpertion.Location = New System.Drawing.Point(267, 36)
        Me.CBOpertion.Margin = New System.Windows.Forms.Padding(4)
        Me.CBOpertion.Name = "CBOpertion"
        Me.CBOpertion.Size = New System.Drawing.Size(102, 21)
        Me.CBOpertion.TabIndex = 22
        Me.CBOpertion.Text = "Operation"
        Me.CBOpertion.UseVisualStyleBackColor = True
        '
        'CBLackOfPerfomance
        '
        Me.CBLackOfPerfomance.AutoSize = True
        Me.CBLackOfPerfomance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBLackOfPerfomance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CBLackOfPerfomance.Location = New System.Drawing.Point(461, 36)
        Me.CBLackOfPerfomance.Margin = New System.Windows.Forms.Padding(4)
        Me.CBLackOfPerfomance.Name = "CBLackOfPerfomance"
        Me.CBLackOfPerfomance.Size = New System.Drawing.Size(152, 21)
        Me.CBLackOfPerfomance.TabIndex = 21
        Me.CBLackOfPerfomance.Text = "Lack of Features"
        Me.CBLackOfPerfomance.UseVisualStyleBackColor = True
        '
        'CBPrice
        '
        Me.CBPrice.AutoSize = True
        Me.CBPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CBPrice.Location = New System.Drawing.Point(113, 36)
        Me.CBPrice.Margin = New System.Windows.Forms.Padding(4)
        Me.CBPrice.Name = "CBPrice"
        Me.CBPrice.Size = New System.Drawing.Size(67, 21)
        Me.CBPrice.TabIndex = 20
        Me.CBPrice.Text = "Price"
        Me.CBPrice.UseVisualStyleBackColor = True
        '
        'labelQuestion2
        '
        Me.labelQuestion2.AutoSize = True
        Me.labelQuestion2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelQuestion2.Location = New System.Drawing.Point(5, 0)
        Me.labelQuestion2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelQuestion2.Name = "labelQuestion2"
        Me.labelQuestion2.Size = New System.Drawing.Size(685, 17)
        Me.labelQuestion2.TabIndex = 9
        Me.labelQuestion2.Text = "1.  Which one (or more) features most influenced your decision not to purchase Ez" & _
            "Migration?"
        '
        'tBoxSuveyHeader
        '
        Me.tBoxSuveyHeader.BackColor = System.Drawing.Color.White
        Me.tBoxSuveyHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBoxSuveyHeader.Location = New System.Drawing.Point(43, 17)
        Me.tBoxSuveyHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.tBoxSuveyHeader.Multiline = True
        Me.tBoxSuveyHeader.Name = "tBoxSuveyHeader"
        Me.tBoxSuveyHeader.ReadOnly = True
        Me.tBoxSuveyHeader.Size = New System.Drawing.Size(740, 191)
        Me.tBoxSuveyHeader.TabIndex = 205
        Me.tBoxSuveyHeader.Text = resources.GetString("tBoxSuveyHeader.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(51, 167)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(152, 41)
        Me.PictureBox1.TabIndex = 209
        Me.PictureBox1.TabStop = False
        '
        'UnInstall_Survey
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(821, 539)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.tBoxSuveyHeader)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UnInstall_Survey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UnInstall EzMigration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.panel3.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        CType(Me.NumericUpDownPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Private WithEvents panel3 As System.Windows.Forms.Panel
    Private WithEvents textBAneser3 As System.Windows.Forms.TextBox
    Private WithEvents labelQuestion3 As System.Windows.Forms.Label
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents labelQuestion2 As System.Windows.Forms.Label
    Private WithEvents tBoxSuveyHeader As System.Windows.Forms.TextBox
    Friend WithEvents CBPrice As System.Windows.Forms.CheckBox
    Friend WithEvents CBOpertion As System.Windows.Forms.CheckBox
    Friend WithEvents CBLackOfPerfomance As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDownPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelPrice_1 As System.Windows.Forms.Label

End Class
