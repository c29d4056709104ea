<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerachEditor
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
        Dim UBCancel_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LblSerachItem = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblCounter = New System.Windows.Forms.Label
        Me.UBCancel = New Infragistics.Win.Misc.UltraButton
        Me.AnimationControl_Serach = New Infragistics.Win.Misc.CommonControls.AnimationControl
        Me.SerachProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LblSerachItem)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LblCounter)
        Me.Panel1.Controls.Add(Me.UBCancel)
        Me.Panel1.Controls.Add(Me.AnimationControl_Serach)
        Me.Panel1.Controls.Add(Me.SerachProgressBar)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(407, 199)
        Me.Panel1.TabIndex = 0
        '
        'LblSerachItem
        '
        Me.LblSerachItem.AutoSize = True
        Me.LblSerachItem.ForeColor = System.Drawing.Color.Green
        Me.LblSerachItem.Location = New System.Drawing.Point(22, 23)
        Me.LblSerachItem.Name = "LblSerachItem"
        Me.LblSerachItem.Size = New System.Drawing.Size(97, 17)
        Me.LblSerachItem.TabIndex = 164
        Me.LblSerachItem.Text = "Searching for "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(22, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 163
        Me.Label1.Text = "Occurences:"
        '
        'LblCounter
        '
        Me.LblCounter.AutoSize = True
        Me.LblCounter.Location = New System.Drawing.Point(112, 155)
        Me.LblCounter.Name = "LblCounter"
        Me.LblCounter.Size = New System.Drawing.Size(16, 17)
        Me.LblCounter.TabIndex = 162
        Me.LblCounter.Text = "0"
        '
        'UBCancel
        '
        UBCancel_Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UBCancel.Appearance = UBCancel_Appearance
        Me.UBCancel.Location = New System.Drawing.Point(289, 162)
        Me.UBCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.UBCancel.Name = "UBCancel"
        Me.UBCancel.Size = New System.Drawing.Size(105, 28)
        Me.UBCancel.TabIndex = 161
        Me.UBCancel.Text = "Cancel"
        '
        'AnimationControl_Serach
        '
        Me.AnimationControl_Serach.AnimationSource = CType(150, Infragistics.Win.Misc.CommonControls.AnimationType)
        Me.AnimationControl_Serach.AutoCenter = True
        Me.AnimationControl_Serach.AutoPlay = True
        Me.AnimationControl_Serach.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.AnimationControl_Serach.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AnimationControl_Serach.FileName = "C:\Projects\Applications\HexEditor\HexEditor\bin\Release\Avi Files\scanning.avi"
        Me.AnimationControl_Serach.Location = New System.Drawing.Point(25, 44)
        Me.AnimationControl_Serach.Name = "AnimationControl_Serach"
        Me.AnimationControl_Serach.Size = New System.Drawing.Size(370, 79)
        Me.AnimationControl_Serach.TabIndex = 160
        '
        'SerachProgressBar
        '
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Verdana"
        Me.SerachProgressBar.Appearance = Appearance12
        Me.SerachProgressBar.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance13.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Me.SerachProgressBar.FillAppearance = Appearance13
        Me.SerachProgressBar.Location = New System.Drawing.Point(25, 129)
        Me.SerachProgressBar.Name = "SerachProgressBar"
        Me.SerachProgressBar.Size = New System.Drawing.Size(370, 23)
        Me.SerachProgressBar.Step = 1
        Me.SerachProgressBar.Style = CType(0, Infragistics.Win.UltraWinProgressBar.ProgressBarStyle)
        Me.SerachProgressBar.TabIndex = 159
        Me.SerachProgressBar.Text = "[Formatted]"
        Me.SerachProgressBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'SerachEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 200)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MinimizeBox = False
        Me.Name = "SerachEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serach Editor"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SerachProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents AnimationControl_Serach As Infragistics.Win.Misc.CommonControls.AnimationControl
    Friend WithEvents UBCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LblCounter As System.Windows.Forms.Label
    Friend WithEvents LblSerachItem As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
