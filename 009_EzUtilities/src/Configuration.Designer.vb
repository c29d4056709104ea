<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuration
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim UltraTreeColumnSet1 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim UltraTreeColumnSet2 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim Override2 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Me.PanelViewConfiguration = New System.Windows.Forms.Panel
        Me.UTConfigurationValues = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UTConfiguration = New Infragistics.Win.UltraWinTree.UltraTree
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBConfigurationFilesList = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PanelViewConfiguration.SuspendLayout()
        CType(Me.UTConfigurationValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTConfiguration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelViewConfiguration
        '
        Me.PanelViewConfiguration.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelViewConfiguration.Controls.Add(Me.UTConfigurationValues)
        Me.PanelViewConfiguration.Controls.Add(Me.UTConfiguration)
        Me.PanelViewConfiguration.Controls.Add(Me.ButtonBrowse)
        Me.PanelViewConfiguration.Controls.Add(Me.Label1)
        Me.PanelViewConfiguration.Controls.Add(Me.CBConfigurationFilesList)
        Me.PanelViewConfiguration.Location = New System.Drawing.Point(0, 23)
        Me.PanelViewConfiguration.Name = "PanelViewConfiguration"
        Me.PanelViewConfiguration.Size = New System.Drawing.Size(757, 374)
        Me.PanelViewConfiguration.TabIndex = 0
        '
        'UTConfigurationValues
        '
        Appearance1.BackColor = System.Drawing.Color.Lime
        Me.UTConfigurationValues.ColumnSettings.ActiveCellAppearance = Appearance1
        Me.UTConfigurationValues.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.AllNodes
        Me.UTConfigurationValues.ColumnSettings.TipStyleCell = Infragistics.Win.UltraWinTree.TipStyleCell.Show
        Me.UTConfigurationValues.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTConfigurationValues.Location = New System.Drawing.Point(278, 62)
        Me.UTConfigurationValues.Name = "UTConfigurationValues"
        Me.UTConfigurationValues.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override1.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Standard
        Me.UTConfigurationValues.Override = Override1
        Me.UTConfigurationValues.Size = New System.Drawing.Size(476, 309)
        Me.UTConfigurationValues.TabIndex = 30
        '
        'UTConfiguration
        '
        Appearance2.BackColor = System.Drawing.Color.Lime
        Me.UTConfiguration.ColumnSettings.ActiveCellAppearance = Appearance2
        Me.UTConfiguration.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.AllNodes
        UltraTreeColumnSet1.Key = "Configuration Elements"
        UltraTreeColumnSet2.Key = "Values"
        Me.UTConfiguration.ColumnSettings.ColumnSets.Add(UltraTreeColumnSet1)
        Me.UTConfiguration.ColumnSettings.ColumnSets.Add(UltraTreeColumnSet2)
        Me.UTConfiguration.ColumnSettings.TipStyleCell = Infragistics.Win.UltraWinTree.TipStyleCell.Show
        Me.UTConfiguration.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTConfiguration.Location = New System.Drawing.Point(3, 62)
        Me.UTConfiguration.Name = "UTConfiguration"
        Me.UTConfiguration.NodeConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Override2.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Standard
        Me.UTConfiguration.Override = Override2
        Me.UTConfiguration.Size = New System.Drawing.Size(277, 309)
        Me.UTConfiguration.TabIndex = 29
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonBrowse.Location = New System.Drawing.Point(305, 32)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "Browse"
        Me.ButtonBrowse.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select Configuration File"
        '
        'CBConfigurationFilesList
        '
        Me.CBConfigurationFilesList.FormattingEnabled = True
        Me.CBConfigurationFilesList.Location = New System.Drawing.Point(12, 32)
        Me.CBConfigurationFilesList.Name = "CBConfigurationFilesList"
        Me.CBConfigurationFilesList.Size = New System.Drawing.Size(268, 21)
        Me.CBConfigurationFilesList.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(760, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 398)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PanelViewConfiguration)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Configuration"
        Me.Text = "Configuration"
        Me.PanelViewConfiguration.ResumeLayout(False)
        Me.PanelViewConfiguration.PerformLayout()
        CType(Me.UTConfigurationValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTConfiguration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelViewConfiguration As System.Windows.Forms.Panel
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBConfigurationFilesList As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UTConfiguration As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents UTConfigurationValues As Infragistics.Win.UltraWinTree.UltraTree
End Class
