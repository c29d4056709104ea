<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileDuplicator
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FileCopyProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.PicFileTransfer = New System.Windows.Forms.Panel
        Me.AnimationControl3 = New Infragistics.Win.Misc.CommonControls.AnimationControl
        Me.LblSourceVolume = New System.Windows.Forms.Label
        Me.LblTargetVol = New System.Windows.Forms.Label
        Me.LblFileName = New System.Windows.Forms.Label
        Me.LabelDuplication = New System.Windows.Forms.Label
        Me.ListBoxFailedFiles = New System.Windows.Forms.ListBox
        Me.ListBoxLockedFiles = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBFilesInProgress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.PicFileTransfer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.FileCopyProgressBar)
        Me.Panel1.Controls.Add(Me.PicFileTransfer)
        Me.Panel1.Controls.Add(Me.LblFileName)
        Me.Panel1.Controls.Add(Me.LabelDuplication)
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 233)
        Me.Panel1.TabIndex = 0
        '
        'FileCopyProgressBar
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Me.FileCopyProgressBar.Appearance = Appearance1
        Me.FileCopyProgressBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.FileCopyProgressBar.FillAppearance = Appearance5
        Me.FileCopyProgressBar.Location = New System.Drawing.Point(34, 182)
        Me.FileCopyProgressBar.Name = "FileCopyProgressBar"
        Me.FileCopyProgressBar.Size = New System.Drawing.Size(446, 23)
        Me.FileCopyProgressBar.Step = 1
        Me.FileCopyProgressBar.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Segmented
        Me.FileCopyProgressBar.TabIndex = 158
        Me.FileCopyProgressBar.Text = "[Formatted]"
        Me.FileCopyProgressBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PicFileTransfer
        '
        Me.PicFileTransfer.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PicFileTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFileTransfer.Controls.Add(Me.AnimationControl3)
        Me.PicFileTransfer.Controls.Add(Me.LblSourceVolume)
        Me.PicFileTransfer.Controls.Add(Me.LblTargetVol)
        Me.PicFileTransfer.Location = New System.Drawing.Point(34, 19)
        Me.PicFileTransfer.Name = "PicFileTransfer"
        Me.PicFileTransfer.Size = New System.Drawing.Size(446, 157)
        Me.PicFileTransfer.TabIndex = 157
        '
        'AnimationControl3
        '
        Me.AnimationControl3.AnimationSource = Infragistics.Win.Misc.CommonControls.AnimationType.CopyFile
        Me.AnimationControl3.AutoPlay = True
        Me.AnimationControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.AnimationControl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AnimationControl3.Location = New System.Drawing.Point(53, 15)
        Me.AnimationControl3.Name = "AnimationControl3"
        Me.AnimationControl3.Size = New System.Drawing.Size(330, 79)
        Me.AnimationControl3.TabIndex = 156
        '
        'LblSourceVolume
        '
        Me.LblSourceVolume.AutoSize = True
        Me.LblSourceVolume.BackColor = System.Drawing.Color.Transparent
        Me.LblSourceVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSourceVolume.ForeColor = System.Drawing.Color.Green
        Me.LblSourceVolume.Location = New System.Drawing.Point(68, 109)
        Me.LblSourceVolume.Name = "LblSourceVolume"
        Me.LblSourceVolume.Size = New System.Drawing.Size(34, 20)
        Me.LblSourceVolume.TabIndex = 153
        Me.LblSourceVolume.Text = "C:\"
        '
        'LblTargetVol
        '
        Me.LblTargetVol.AutoSize = True
        Me.LblTargetVol.BackColor = System.Drawing.Color.Transparent
        Me.LblTargetVol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTargetVol.ForeColor = System.Drawing.Color.Green
        Me.LblTargetVol.Location = New System.Drawing.Point(349, 109)
        Me.LblTargetVol.Name = "LblTargetVol"
        Me.LblTargetVol.Size = New System.Drawing.Size(34, 20)
        Me.LblTargetVol.TabIndex = 154
        Me.LblTargetVol.Text = "C:\"
        '
        'LblFileName
        '
        Me.LblFileName.AutoSize = True
        Me.LblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFileName.ForeColor = System.Drawing.Color.Green
        Me.LblFileName.Location = New System.Drawing.Point(104, 210)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.Size = New System.Drawing.Size(99, 17)
        Me.LblFileName.TabIndex = 1
        Me.LblFileName.Text = "Duplicating: "
        '
        'LabelDuplication
        '
        Me.LabelDuplication.AutoSize = True
        Me.LabelDuplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDuplication.ForeColor = System.Drawing.Color.Green
        Me.LabelDuplication.Location = New System.Drawing.Point(10, 208)
        Me.LabelDuplication.Name = "LabelDuplication"
        Me.LabelDuplication.Size = New System.Drawing.Size(99, 17)
        Me.LabelDuplication.TabIndex = 0
        Me.LabelDuplication.Text = "Duplicating: "
        '
        'ListBoxFailedFiles
        '
        Me.ListBoxFailedFiles.FormattingEnabled = True
        Me.ListBoxFailedFiles.HorizontalScrollbar = True
        Me.ListBoxFailedFiles.ItemHeight = 16
        Me.ListBoxFailedFiles.Location = New System.Drawing.Point(15, 269)
        Me.ListBoxFailedFiles.Name = "ListBoxFailedFiles"
        Me.ListBoxFailedFiles.Size = New System.Drawing.Size(514, 116)
        Me.ListBoxFailedFiles.TabIndex = 1
        '
        'ListBoxLockedFiles
        '
        Me.ListBoxLockedFiles.FormattingEnabled = True
        Me.ListBoxLockedFiles.HorizontalScrollbar = True
        Me.ListBoxLockedFiles.ItemHeight = 16
        Me.ListBoxLockedFiles.Location = New System.Drawing.Point(15, 416)
        Me.ListBoxLockedFiles.Name = "ListBoxLockedFiles"
        Me.ListBoxLockedFiles.Size = New System.Drawing.Size(514, 116)
        Me.ListBoxLockedFiles.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(12, 247)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Failed Files: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(12, 394)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Locked Files: "
        '
        'TBFilesInProgress
        '
        Me.TBFilesInProgress.BackColor = System.Drawing.Color.White
        Me.TBFilesInProgress.Location = New System.Drawing.Point(15, 560)
        Me.TBFilesInProgress.Multiline = True
        Me.TBFilesInProgress.Name = "TBFilesInProgress"
        Me.TBFilesInProgress.ReadOnly = True
        Me.TBFilesInProgress.Size = New System.Drawing.Size(514, 128)
        Me.TBFilesInProgress.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(12, 538)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Files in Progress: "
        '
        'FileDuplicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 700)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBFilesInProgress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBoxLockedFiles)
        Me.Controls.Add(Me.ListBoxFailedFiles)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FileDuplicator"
        Me.Text = "FileDuplicator"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PicFileTransfer.ResumeLayout(False)
        Me.PicFileTransfer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelDuplication As System.Windows.Forms.Label
    Friend WithEvents PicFileTransfer As System.Windows.Forms.Panel
    Friend WithEvents AnimationControl3 As Infragistics.Win.Misc.CommonControls.AnimationControl
    Friend WithEvents LblSourceVolume As System.Windows.Forms.Label
    Friend WithEvents LblTargetVol As System.Windows.Forms.Label
    Friend WithEvents LblFileName As System.Windows.Forms.Label
    Friend WithEvents FileCopyProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents ListBoxFailedFiles As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxLockedFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBFilesInProgress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
