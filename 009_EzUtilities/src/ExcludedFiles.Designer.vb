<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcludedFiles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcludedFiles))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.BrowseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExcludeFiles_Remove = New Infragistics.Win.Misc.UltraButton
        Me.ExcludeFile_Add = New Infragistics.Win.Misc.UltraButton
        Me.UBOptionsGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.LblExcludeListDirection = New System.Windows.Forms.Label
        Me.osExcludeFileList = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.ExcludeFilesList = New System.Windows.Forms.ListBox
        Me.ExcludeFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ExcludeOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ExcludeFiles_Save = New Infragistics.Win.Misc.UltraButton
        Me.ExcludeFileExtetion = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UBOptionsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UBOptionsGroup.SuspendLayout()
        CType(Me.osExcludeFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.BrowseToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(642, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Exit Editor"
        '
        'BrowseToolStripButton
        '
        Me.BrowseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BrowseToolStripButton.Image = CType(resources.GetObject("BrowseToolStripButton.Image"), System.Drawing.Image)
        Me.BrowseToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BrowseToolStripButton.Name = "BrowseToolStripButton"
        Me.BrowseToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.BrowseToolStripButton.Text = "&Open"
        Me.BrowseToolStripButton.ToolTipText = "Browse "
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        Me.SaveToolStripButton.ToolTipText = "Save "
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'ExcludeFiles_Remove
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Me.ExcludeFiles_Remove.Appearance = Appearance3
        Me.ExcludeFiles_Remove.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.ExcludeFiles_Remove.Location = New System.Drawing.Point(497, 31)
        Me.ExcludeFiles_Remove.Name = "ExcludeFiles_Remove"
        Me.ExcludeFiles_Remove.Size = New System.Drawing.Size(67, 23)
        Me.ExcludeFiles_Remove.TabIndex = 1
        Me.ExcludeFiles_Remove.Text = "Remove"
        '
        'ExcludeFile_Add
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Me.ExcludeFile_Add.Appearance = Appearance2
        Me.ExcludeFile_Add.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.ExcludeFile_Add.Location = New System.Drawing.Point(424, 31)
        Me.ExcludeFile_Add.Name = "ExcludeFile_Add"
        Me.ExcludeFile_Add.Size = New System.Drawing.Size(67, 23)
        Me.ExcludeFile_Add.TabIndex = 2
        Me.ExcludeFile_Add.Text = "Add"
        '
        'UBOptionsGroup
        '
        Me.UBOptionsGroup.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ImageAreaRaised3D
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UBOptionsGroup.ContentAreaAppearance = Appearance29
        Me.UBOptionsGroup.Controls.Add(Me.GroupBox1)
        Me.UBOptionsGroup.Controls.Add(Me.LblExcludeListDirection)
        Me.UBOptionsGroup.Controls.Add(Me.osExcludeFileList)
        Me.UBOptionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBOptionsGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance7.ForeColor = System.Drawing.Color.Navy
        Me.UBOptionsGroup.HeaderAppearance = Appearance7
        Me.UBOptionsGroup.Location = New System.Drawing.Point(0, 28)
        Me.UBOptionsGroup.Name = "UBOptionsGroup"
        Me.UBOptionsGroup.Size = New System.Drawing.Size(418, 80)
        Me.UBOptionsGroup.TabIndex = 46
        Me.UBOptionsGroup.Text = "Excluded List"
        Me.UBOptionsGroup.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'LblExcludeListDirection
        '
        Me.LblExcludeListDirection.AutoSize = True
        Me.LblExcludeListDirection.BackColor = System.Drawing.Color.Transparent
        Me.LblExcludeListDirection.ForeColor = System.Drawing.Color.Green
        Me.LblExcludeListDirection.Location = New System.Drawing.Point(23, 54)
        Me.LblExcludeListDirection.Name = "LblExcludeListDirection"
        Me.LblExcludeListDirection.Size = New System.Drawing.Size(45, 13)
        Me.LblExcludeListDirection.TabIndex = 64
        Me.LblExcludeListDirection.Text = "Label1"
        '
        'osExcludeFileList
        '
        Appearance6.FontData.BoldAsString = "False"
        Appearance6.FontData.Name = "Verdana"
        Appearance6.FontData.SizeInPoints = 8.25!
        Appearance6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osExcludeFileList.Appearance = Appearance6
        Me.osExcludeFileList.BackColor = System.Drawing.Color.Transparent
        Me.osExcludeFileList.BackColorInternal = System.Drawing.Color.Transparent
        Me.osExcludeFileList.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osExcludeFileList.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Directories"
        ValueListItem1.DisplayText = "Directories"
        ValueListItem2.DataValue = "Specific File"
        ValueListItem2.DisplayText = "Specific File"
        ValueListItem3.DataValue = "Files Extension"
        ValueListItem3.DisplayText = "File Extensions"
        Me.osExcludeFileList.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.osExcludeFileList.ItemSpacingVertical = 5
        Me.osExcludeFileList.Location = New System.Drawing.Point(12, 19)
        Me.osExcludeFileList.Name = "osExcludeFileList"
        Me.osExcludeFileList.Size = New System.Drawing.Size(298, 33)
        Me.osExcludeFileList.TabIndex = 63
        Me.osExcludeFileList.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ExcludeFilesList
        '
        Me.ExcludeFilesList.FormattingEnabled = True
        Me.ExcludeFilesList.Location = New System.Drawing.Point(0, 108)
        Me.ExcludeFilesList.Name = "ExcludeFilesList"
        Me.ExcludeFilesList.Size = New System.Drawing.Size(637, 238)
        Me.ExcludeFilesList.TabIndex = 47
        '
        'ExcludeOpenFileDialog
        '
        Me.ExcludeOpenFileDialog.FileName = "OpenFileDialog1"
        '
        'ExcludeFiles_Save
        '
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Me.ExcludeFiles_Save.Appearance = Appearance4
        Me.ExcludeFiles_Save.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.ExcludeFiles_Save.Enabled = False
        Me.ExcludeFiles_Save.Location = New System.Drawing.Point(570, 31)
        Me.ExcludeFiles_Save.Name = "ExcludeFiles_Save"
        Me.ExcludeFiles_Save.Size = New System.Drawing.Size(67, 23)
        Me.ExcludeFiles_Save.TabIndex = 48
        Me.ExcludeFiles_Save.Text = "Save"
        '
        'ExcludeFileExtetion
        '
        Me.ExcludeFileExtetion.Location = New System.Drawing.Point(424, 84)
        Me.ExcludeFileExtetion.Name = "ExcludeFileExtetion"
        Me.ExcludeFileExtetion.Size = New System.Drawing.Size(213, 20)
        Me.ExcludeFileExtetion.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(423, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "File Extensions Editor"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(316, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(96, 48)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        Me.GroupBox1.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Green
        Me.RadioButton1.Location = New System.Drawing.Point(11, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Enabled"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ExcludedFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(642, 345)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ExcludeFileExtetion)
        Me.Controls.Add(Me.ExcludeFiles_Save)
        Me.Controls.Add(Me.ExcludeFilesList)
        Me.Controls.Add(Me.UBOptionsGroup)
        Me.Controls.Add(Me.ExcludeFiles_Remove)
        Me.Controls.Add(Me.ExcludeFile_Add)
        Me.Controls.Add(Me.ToolStrip1)
        Me.ForeColor = System.Drawing.Color.Green
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ExcludedFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excluded Items(Files/Directories)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UBOptionsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UBOptionsGroup.ResumeLayout(False)
        Me.UBOptionsGroup.PerformLayout()
        CType(Me.osExcludeFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ExcludeFile_Add As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ExcludeFiles_Remove As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBOptionsGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osExcludeFileList As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents ExcludeFilesList As System.Windows.Forms.ListBox
    Friend WithEvents BrowseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExcludeFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ExcludeOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ExcludeFiles_Save As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ExcludeFileExtetion As System.Windows.Forms.TextBox
    Friend WithEvents LblExcludeListDirection As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
