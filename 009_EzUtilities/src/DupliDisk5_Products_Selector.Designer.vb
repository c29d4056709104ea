<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DupliDisk5_Products_Selector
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PBRaidView = New System.Windows.Forms.PictureBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.PBSelectedProduct = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBProductLine = New System.Windows.Forms.ComboBox
        Me.CBCategory = New System.Windows.Forms.ComboBox
        Me.LBProducts = New System.Windows.Forms.ListBox
        Me.BtnConfigure = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        CType(Me.PBRaidView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.PBSelectedProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PBRaidView)
        Me.Panel1.Location = New System.Drawing.Point(185, 279)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(237, 86)
        Me.Panel1.TabIndex = 1
        '
        'PBRaidView
        '
        Me.PBRaidView.Image = My.Resources.Resources.Raid01
        Me.PBRaidView.Location = New System.Drawing.Point(3, 3)
        Me.PBRaidView.Name = "PBRaidView"
        Me.PBRaidView.Size = New System.Drawing.Size(231, 80)
        Me.PBRaidView.TabIndex = 0
        Me.PBRaidView.TabStop = False
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.PBSelectedProduct)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.CBProductLine)
        Me.UltraGroupBox1.Controls.Add(Me.CBCategory)
        Me.UltraGroupBox1.Controls.Add(Me.LBProducts)
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BorderColor = System.Drawing.Color.Green
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.ForeColor = System.Drawing.Color.Green
        Me.UltraGroupBox1.HeaderAppearance = CType(Appearance1, Infragistics.Win.AppearanceBase)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 30)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(184, 341)
        Me.UltraGroupBox1.TabIndex = 6
        Me.UltraGroupBox1.Text = "Category"
        '
        'PBSelectedProduct
        '
        Me.PBSelectedProduct.Location = New System.Drawing.Point(30, 249)
        Me.PBSelectedProduct.Name = "PBSelectedProduct"
        Me.PBSelectedProduct.Size = New System.Drawing.Size(119, 86)
        Me.PBSelectedProduct.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBSelectedProduct.TabIndex = 0
        Me.PBSelectedProduct.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(9, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 18)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Product"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(9, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Products Line"
        '
        'CBProductLine
        '
        Me.CBProductLine.FormattingEnabled = True
        Me.CBProductLine.Items.AddRange(New Object() {"Redundancy", "Duplication", "Feronsic Devices", "EzBoot", "JBox"})
        Me.CBProductLine.Location = New System.Drawing.Point(6, 81)
        Me.CBProductLine.Name = "CBProductLine"
        Me.CBProductLine.Size = New System.Drawing.Size(166, 26)
        Me.CBProductLine.TabIndex = 9
        '
        'CBCategory
        '
        Me.CBCategory.FormattingEnabled = True
        Me.CBCategory.Items.AddRange(New Object() {"Redundancy", "Backup", "Duplication", "Feronsic Devices", "EzBoot", "JBOD"})
        Me.CBCategory.Location = New System.Drawing.Point(6, 28)
        Me.CBCategory.Name = "CBCategory"
        Me.CBCategory.Size = New System.Drawing.Size(166, 26)
        Me.CBCategory.TabIndex = 8
        '
        'LBProducts
        '
        Me.LBProducts.FormattingEnabled = True
        Me.LBProducts.ItemHeight = 18
        Me.LBProducts.Location = New System.Drawing.Point(6, 131)
        Me.LBProducts.Name = "LBProducts"
        Me.LBProducts.Size = New System.Drawing.Size(166, 112)
        Me.LBProducts.TabIndex = 7
        '
        'BtnConfigure
        '
        Me.BtnConfigure.Location = New System.Drawing.Point(193, 61)
        Me.BtnConfigure.Name = "BtnConfigure"
        Me.BtnConfigure.Size = New System.Drawing.Size(85, 23)
        Me.BtnConfigure.TabIndex = 7
        Me.BtnConfigure.Text = "Configure"
        Me.BtnConfigure.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ControlToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(697, 28)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ControlToolStripMenuItem
        '
        Me.ControlToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AaaToolStripMenuItem})
        Me.ControlToolStripMenuItem.Name = "ControlToolStripMenuItem"
        Me.ControlToolStripMenuItem.Size = New System.Drawing.Size(70, 24)
        Me.ControlToolStripMenuItem.Text = "Control"
        '
        'AaaToolStripMenuItem
        '
        Me.AaaToolStripMenuItem.Name = "AaaToolStripMenuItem"
        Me.AaaToolStripMenuItem.Size = New System.Drawing.Size(102, 24)
        Me.AaaToolStripMenuItem.Text = "aaa"
        '
        'DupliDisk5_Products_Selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 374)
        Me.Controls.Add(Me.BtnConfigure)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "DupliDisk5_Products_Selector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DupliDisk5_Products_Selector"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PBRaidView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.PBSelectedProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBProductLine As System.Windows.Forms.ComboBox
    Friend WithEvents CBCategory As System.Windows.Forms.ComboBox
    Friend WithEvents LBProducts As System.Windows.Forms.ListBox
    Friend WithEvents PBSelectedProduct As System.Windows.Forms.PictureBox
    Friend WithEvents BtnConfigure As System.Windows.Forms.Button
    Friend WithEvents PBRaidView As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AaaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
