<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiskManagerWizard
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelCreatePartitionWizard = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnDiskManagerBack = New Infragistics.Win.Misc.UltraButton
        Me.btnDiskManagerNext = New Infragistics.Win.Misc.UltraButton
        Me.btnDiskManagerCancle = New Infragistics.Win.Misc.UltraButton
        Me.PanelSelectPartitionType = New System.Windows.Forms.Panel
        Me.RBLogicalVolume = New System.Windows.Forms.RadioButton
        Me.RBExtendedPartition = New System.Windows.Forms.RadioButton
        Me.RBPrimaryPartition = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TBPartitionDescription = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelSpecifyPartitionSize = New System.Windows.Forms.Panel
        Me.NUpDownPartitionSize = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelMaxPartitionSize = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PanelAssignDriveLetter = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CBAvalibleDriveLetters = New System.Windows.Forms.ComboBox
        Me.RBDoNotAssignDriveLetter = New System.Windows.Forms.RadioButton
        Me.RBMountIntoFolder = New System.Windows.Forms.RadioButton
        Me.RBAssignDriveLetter = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.PanelFormatPartition = New System.Windows.Forms.Panel
        Me.CBQuickFormat = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TBVolumeLable = New System.Windows.Forms.TextBox
        Me.CBSystemType = New System.Windows.Forms.ComboBox
        Me.RBFormatThisPartition = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PanelCompleingNewPartitionWizard = New System.Windows.Forms.Panel
        Me.LBNewPartitionSettings = New System.Windows.Forms.ListBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.PanelCreatePartitionWizard.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelSelectPartitionType.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelSpecifyPartitionSize.SuspendLayout()
        CType(Me.NUpDownPartitionSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.PanelAssignDriveLetter.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelFormatPartition.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PanelCompleingNewPartitionWizard.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCreatePartitionWizard
        '
        Me.PanelCreatePartitionWizard.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCreatePartitionWizard.Controls.Add(Me.Panel2)
        Me.PanelCreatePartitionWizard.Controls.Add(Me.TextBox1)
        Me.PanelCreatePartitionWizard.Location = New System.Drawing.Point(0, 0)
        Me.PanelCreatePartitionWizard.Name = "PanelCreatePartitionWizard"
        Me.PanelCreatePartitionWizard.Size = New System.Drawing.Size(504, 278)
        Me.PanelCreatePartitionWizard.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 68)
        Me.Panel2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(178, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Welcome to the new partition wizard"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "New Partition Wizard"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.LightGray
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(33, 107)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(388, 104)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "A basic disk is a physical disk that may contain primary partitions, extended par" & _
            "titions, and logical drives. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To continue, click Next."
        '
        'btnDiskManagerBack
        '
        Me.btnDiskManagerBack.AcceptsFocus = False
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.DarkBackward
        Appearance1.BorderColor = System.Drawing.Color.Black
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerBack.Appearance = Appearance1
        Me.btnDiskManagerBack.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsSoftCornered
        Me.btnDiskManagerBack.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerBack.HotTrackAppearance = Appearance2
        Me.btnDiskManagerBack.Location = New System.Drawing.Point(254, 289)
        Me.btnDiskManagerBack.Name = "btnDiskManagerBack"
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerBack.PressedAppearance = Appearance3
        Me.btnDiskManagerBack.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerBack.TabIndex = 8
        Me.btnDiskManagerBack.Text = "Back"
        Me.btnDiskManagerBack.UseAppStyling = False
        Me.btnDiskManagerBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnDiskManagerNext
        '
        Me.btnDiskManagerNext.AcceptsFocus = False
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.DarkBackward
        Appearance4.BorderColor = System.Drawing.Color.Black
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerNext.Appearance = Appearance4
        Me.btnDiskManagerNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsSoftCornered
        Me.btnDiskManagerNext.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerNext.HotTrackAppearance = Appearance5
        Me.btnDiskManagerNext.Location = New System.Drawing.Point(339, 288)
        Me.btnDiskManagerNext.Name = "btnDiskManagerNext"
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerNext.PressedAppearance = Appearance6
        Me.btnDiskManagerNext.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerNext.TabIndex = 9
        Me.btnDiskManagerNext.Text = "Next"
        Me.btnDiskManagerNext.UseAppStyling = False
        Me.btnDiskManagerNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnDiskManagerCancle
        '
        Me.btnDiskManagerCancle.AcceptsFocus = False
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.DarkBackward
        Appearance7.BorderColor = System.Drawing.Color.Black
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerCancle.Appearance = Appearance7
        Me.btnDiskManagerCancle.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsSoftCornered
        Me.btnDiskManagerCancle.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerCancle.HotTrackAppearance = Appearance8
        Me.btnDiskManagerCancle.Location = New System.Drawing.Point(424, 288)
        Me.btnDiskManagerCancle.Name = "btnDiskManagerCancle"
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnDiskManagerCancle.PressedAppearance = Appearance9
        Me.btnDiskManagerCancle.Size = New System.Drawing.Size(68, 35)
        Me.btnDiskManagerCancle.TabIndex = 9
        Me.btnDiskManagerCancle.Text = "Cancel"
        Me.btnDiskManagerCancle.UseAppStyling = False
        Me.btnDiskManagerCancle.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnDiskManagerCancle.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PanelSelectPartitionType
        '
        Me.PanelSelectPartitionType.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSelectPartitionType.Controls.Add(Me.RBLogicalVolume)
        Me.PanelSelectPartitionType.Controls.Add(Me.RBExtendedPartition)
        Me.PanelSelectPartitionType.Controls.Add(Me.RBPrimaryPartition)
        Me.PanelSelectPartitionType.Controls.Add(Me.GroupBox1)
        Me.PanelSelectPartitionType.Controls.Add(Me.Label3)
        Me.PanelSelectPartitionType.Controls.Add(Me.Panel1)
        Me.PanelSelectPartitionType.Location = New System.Drawing.Point(0, 0)
        Me.PanelSelectPartitionType.Name = "PanelSelectPartitionType"
        Me.PanelSelectPartitionType.Size = New System.Drawing.Size(504, 278)
        Me.PanelSelectPartitionType.TabIndex = 10
        '
        'RBLogicalVolume
        '
        Me.RBLogicalVolume.AutoSize = True
        Me.RBLogicalVolume.Location = New System.Drawing.Point(27, 152)
        Me.RBLogicalVolume.Name = "RBLogicalVolume"
        Me.RBLogicalVolume.Size = New System.Drawing.Size(97, 17)
        Me.RBLogicalVolume.TabIndex = 7
        Me.RBLogicalVolume.Text = "Logical Volume"
        Me.RBLogicalVolume.UseVisualStyleBackColor = True
        '
        'RBExtendedPartition
        '
        Me.RBExtendedPartition.AutoSize = True
        Me.RBExtendedPartition.Location = New System.Drawing.Point(27, 130)
        Me.RBExtendedPartition.Name = "RBExtendedPartition"
        Me.RBExtendedPartition.Size = New System.Drawing.Size(111, 17)
        Me.RBExtendedPartition.TabIndex = 6
        Me.RBExtendedPartition.Text = "Extended Partition"
        Me.RBExtendedPartition.UseVisualStyleBackColor = True
        '
        'RBPrimaryPartition
        '
        Me.RBPrimaryPartition.AutoSize = True
        Me.RBPrimaryPartition.Checked = True
        Me.RBPrimaryPartition.Location = New System.Drawing.Point(27, 109)
        Me.RBPrimaryPartition.Name = "RBPrimaryPartition"
        Me.RBPrimaryPartition.Size = New System.Drawing.Size(100, 17)
        Me.RBPrimaryPartition.TabIndex = 5
        Me.RBPrimaryPartition.TabStop = True
        Me.RBPrimaryPartition.Text = "Primary Partition"
        Me.RBPrimaryPartition.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TBPartitionDescription)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(27, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(455, 100)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description"
        '
        'TBPartitionDescription
        '
        Me.TBPartitionDescription.BackColor = System.Drawing.Color.LightGray
        Me.TBPartitionDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBPartitionDescription.Location = New System.Drawing.Point(12, 19)
        Me.TBPartitionDescription.Multiline = True
        Me.TBPartitionDescription.Name = "TBPartitionDescription"
        Me.TBPartitionDescription.ReadOnly = True
        Me.TBPartitionDescription.Size = New System.Drawing.Size(437, 65)
        Me.TBPartitionDescription.TabIndex = 0
        Me.TBPartitionDescription.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select the partition you want to create"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 68)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "There are  three types of partitions: Primary, Extended and Logical"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Partition Type"
        '
        'PanelSpecifyPartitionSize
        '
        Me.PanelSpecifyPartitionSize.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.NUpDownPartitionSize)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.Label12)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.LabelMaxPartitionSize)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.Label10)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.Label9)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.Label8)
        Me.PanelSpecifyPartitionSize.Controls.Add(Me.Panel4)
        Me.PanelSpecifyPartitionSize.Location = New System.Drawing.Point(0, 0)
        Me.PanelSpecifyPartitionSize.Name = "PanelSpecifyPartitionSize"
        Me.PanelSpecifyPartitionSize.Size = New System.Drawing.Size(504, 278)
        Me.PanelSpecifyPartitionSize.TabIndex = 11
        '
        'NUpDownPartitionSize
        '
        Me.NUpDownPartitionSize.Location = New System.Drawing.Point(254, 173)
        Me.NUpDownPartitionSize.Name = "NUpDownPartitionSize"
        Me.NUpDownPartitionSize.Size = New System.Drawing.Size(106, 20)
        Me.NUpDownPartitionSize.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(251, 149)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "8"
        '
        'LabelMaxPartitionSize
        '
        Me.LabelMaxPartitionSize.AutoSize = True
        Me.LabelMaxPartitionSize.Location = New System.Drawing.Point(251, 124)
        Me.LabelMaxPartitionSize.Name = "LabelMaxPartitionSize"
        Me.LabelMaxPartitionSize.Size = New System.Drawing.Size(31, 13)
        Me.LabelMaxPartitionSize.TabIndex = 5
        Me.LabelMaxPartitionSize.Text = "2003"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(36, 173)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Partition size in [MB]:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(36, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(141, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Minimum disk space in [MB]:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(174, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Max disk space in megabytes [MB]:"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(504, 68)
        Me.Panel4.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(348, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Choose a partition size that is between the maximum and minimum sizes. "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Specify Partition Size"
        '
        'PanelAssignDriveLetter
        '
        Me.PanelAssignDriveLetter.BackColor = System.Drawing.SystemColors.Control
        Me.PanelAssignDriveLetter.Controls.Add(Me.Button1)
        Me.PanelAssignDriveLetter.Controls.Add(Me.TextBox2)
        Me.PanelAssignDriveLetter.Controls.Add(Me.CBAvalibleDriveLetters)
        Me.PanelAssignDriveLetter.Controls.Add(Me.RBDoNotAssignDriveLetter)
        Me.PanelAssignDriveLetter.Controls.Add(Me.RBMountIntoFolder)
        Me.PanelAssignDriveLetter.Controls.Add(Me.RBAssignDriveLetter)
        Me.PanelAssignDriveLetter.Controls.Add(Me.Label13)
        Me.PanelAssignDriveLetter.Controls.Add(Me.Panel5)
        Me.PanelAssignDriveLetter.Location = New System.Drawing.Point(0, 0)
        Me.PanelAssignDriveLetter.Name = "PanelAssignDriveLetter"
        Me.PanelAssignDriveLetter.Size = New System.Drawing.Size(504, 278)
        Me.PanelAssignDriveLetter.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(289, 163)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(58, 163)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(224, 20)
        Me.TextBox2.TabIndex = 12
        '
        'CBAvalibleDriveLetters
        '
        Me.CBAvalibleDriveLetters.FormattingEnabled = True
        Me.CBAvalibleDriveLetters.Location = New System.Drawing.Point(289, 119)
        Me.CBAvalibleDriveLetters.Name = "CBAvalibleDriveLetters"
        Me.CBAvalibleDriveLetters.Size = New System.Drawing.Size(89, 21)
        Me.CBAvalibleDriveLetters.TabIndex = 11
        '
        'RBDoNotAssignDriveLetter
        '
        Me.RBDoNotAssignDriveLetter.AutoSize = True
        Me.RBDoNotAssignDriveLetter.Location = New System.Drawing.Point(39, 190)
        Me.RBDoNotAssignDriveLetter.Name = "RBDoNotAssignDriveLetter"
        Me.RBDoNotAssignDriveLetter.Size = New System.Drawing.Size(207, 17)
        Me.RBDoNotAssignDriveLetter.TabIndex = 10
        Me.RBDoNotAssignDriveLetter.Text = "Do not assgin driver letter or drive path"
        Me.RBDoNotAssignDriveLetter.UseVisualStyleBackColor = True
        '
        'RBMountIntoFolder
        '
        Me.RBMountIntoFolder.AutoSize = True
        Me.RBMountIntoFolder.Enabled = False
        Me.RBMountIntoFolder.Location = New System.Drawing.Point(39, 141)
        Me.RBMountIntoFolder.Name = "RBMountIntoFolder"
        Me.RBMountIntoFolder.Size = New System.Drawing.Size(231, 17)
        Me.RBMountIntoFolder.TabIndex = 9
        Me.RBMountIntoFolder.Text = "Mount into the follwoing empty NTFS folder "
        Me.RBMountIntoFolder.UseVisualStyleBackColor = True
        '
        'RBAssignDriveLetter
        '
        Me.RBAssignDriveLetter.AutoSize = True
        Me.RBAssignDriveLetter.Checked = True
        Me.RBAssignDriveLetter.Location = New System.Drawing.Point(39, 120)
        Me.RBAssignDriveLetter.Name = "RBAssignDriveLetter"
        Me.RBAssignDriveLetter.Size = New System.Drawing.Size(168, 17)
        Me.RBAssignDriveLetter.TabIndex = 8
        Me.RBAssignDriveLetter.TabStop = True
        Me.RBAssignDriveLetter.Text = "Assign the folwoing drive letter"
        Me.RBAssignDriveLetter.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(251, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "8"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(504, 68)
        Me.Panel5.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(368, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "For easier access, you can assign a drive letter or drive path tp your partition." & _
            ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(11, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Assign Drive Letter or Path"
        '
        'PanelFormatPartition
        '
        Me.PanelFormatPartition.BackColor = System.Drawing.SystemColors.Control
        Me.PanelFormatPartition.Controls.Add(Me.CBQuickFormat)
        Me.PanelFormatPartition.Controls.Add(Me.Label17)
        Me.PanelFormatPartition.Controls.Add(Me.Label14)
        Me.PanelFormatPartition.Controls.Add(Me.TBVolumeLable)
        Me.PanelFormatPartition.Controls.Add(Me.CBSystemType)
        Me.PanelFormatPartition.Controls.Add(Me.RBFormatThisPartition)
        Me.PanelFormatPartition.Controls.Add(Me.RadioButton5)
        Me.PanelFormatPartition.Controls.Add(Me.Panel6)
        Me.PanelFormatPartition.Location = New System.Drawing.Point(0, 0)
        Me.PanelFormatPartition.Name = "PanelFormatPartition"
        Me.PanelFormatPartition.Size = New System.Drawing.Size(504, 278)
        Me.PanelFormatPartition.TabIndex = 13
        '
        'CBQuickFormat
        '
        Me.CBQuickFormat.AutoSize = True
        Me.CBQuickFormat.Location = New System.Drawing.Point(37, 202)
        Me.CBQuickFormat.Name = "CBQuickFormat"
        Me.CBQuickFormat.Size = New System.Drawing.Size(128, 17)
        Me.CBQuickFormat.TabIndex = 16
        Me.CBQuickFormat.Text = "Perform Quick Format"
        Me.CBQuickFormat.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(55, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Volume Label"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(55, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "File System:"
        '
        'TBVolumeLable
        '
        Me.TBVolumeLable.Location = New System.Drawing.Point(181, 173)
        Me.TBVolumeLable.Name = "TBVolumeLable"
        Me.TBVolumeLable.Size = New System.Drawing.Size(117, 20)
        Me.TBVolumeLable.TabIndex = 12
        Me.TBVolumeLable.Text = "New Volume"
        '
        'CBSystemType
        '
        Me.CBSystemType.FormattingEnabled = True
        Me.CBSystemType.Location = New System.Drawing.Point(181, 147)
        Me.CBSystemType.Name = "CBSystemType"
        Me.CBSystemType.Size = New System.Drawing.Size(117, 21)
        Me.CBSystemType.TabIndex = 11
        '
        'RBFormatThisPartition
        '
        Me.RBFormatThisPartition.AutoSize = True
        Me.RBFormatThisPartition.Checked = True
        Me.RBFormatThisPartition.Location = New System.Drawing.Point(39, 124)
        Me.RBFormatThisPartition.Name = "RBFormatThisPartition"
        Me.RBFormatThisPartition.Size = New System.Drawing.Size(237, 17)
        Me.RBFormatThisPartition.TabIndex = 9
        Me.RBFormatThisPartition.TabStop = True
        Me.RBFormatThisPartition.Text = "Format this partition with the following setting:"
        Me.RBFormatThisPartition.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(39, 98)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(129, 17)
        Me.RadioButton5.TabIndex = 8
        Me.RadioButton5.Text = "Do not format partition"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(504, 68)
        Me.Panel6.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(251, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "To store data on this partition you must format it first."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(11, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Format Partition"
        '
        'PanelCompleingNewPartitionWizard
        '
        Me.PanelCompleingNewPartitionWizard.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCompleingNewPartitionWizard.Controls.Add(Me.LBNewPartitionSettings)
        Me.PanelCompleingNewPartitionWizard.Controls.Add(Me.Label20)
        Me.PanelCompleingNewPartitionWizard.Controls.Add(Me.Panel8)
        Me.PanelCompleingNewPartitionWizard.Location = New System.Drawing.Point(0, 0)
        Me.PanelCompleingNewPartitionWizard.Name = "PanelCompleingNewPartitionWizard"
        Me.PanelCompleingNewPartitionWizard.Size = New System.Drawing.Size(504, 278)
        Me.PanelCompleingNewPartitionWizard.TabIndex = 14
        '
        'LBNewPartitionSettings
        '
        Me.LBNewPartitionSettings.FormattingEnabled = True
        Me.LBNewPartitionSettings.Location = New System.Drawing.Point(29, 124)
        Me.LBNewPartitionSettings.Name = "LBNewPartitionSettings"
        Me.LBNewPartitionSettings.Size = New System.Drawing.Size(378, 108)
        Me.LBNewPartitionSettings.TabIndex = 16
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(26, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(168, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "You selected the follwoing setting:"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.Label23)
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(504, 68)
        Me.Panel8.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(274, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "You have succesfully completed the new partition wizard"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(215, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Completeing the new partition wizard"
        '
        'DiskManagerWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 331)
        Me.Controls.Add(Me.btnDiskManagerCancle)
        Me.Controls.Add(Me.btnDiskManagerNext)
        Me.Controls.Add(Me.btnDiskManagerBack)
        Me.Controls.Add(Me.PanelFormatPartition)
        Me.Controls.Add(Me.PanelAssignDriveLetter)
        Me.Controls.Add(Me.PanelSelectPartitionType)
        Me.Controls.Add(Me.PanelSpecifyPartitionSize)
        Me.Controls.Add(Me.PanelCompleingNewPartitionWizard)
        Me.Controls.Add(Me.PanelCreatePartitionWizard)
        Me.Name = "DiskManagerWizard"
        Me.Text = "New Partition Wizard"
        Me.PanelCreatePartitionWizard.ResumeLayout(False)
        Me.PanelCreatePartitionWizard.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelSelectPartitionType.ResumeLayout(False)
        Me.PanelSelectPartitionType.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelSpecifyPartitionSize.ResumeLayout(False)
        Me.PanelSpecifyPartitionSize.PerformLayout()
        CType(Me.NUpDownPartitionSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelAssignDriveLetter.ResumeLayout(False)
        Me.PanelAssignDriveLetter.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelFormatPartition.ResumeLayout(False)
        Me.PanelFormatPartition.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.PanelCompleingNewPartitionWizard.ResumeLayout(False)
        Me.PanelCompleingNewPartitionWizard.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelCreatePartitionWizard As System.Windows.Forms.Panel
    Friend WithEvents btnDiskManagerBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDiskManagerNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDiskManagerCancle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelSelectPartitionType As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UoPartitionType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBLogicalVolume As System.Windows.Forms.RadioButton
    Friend WithEvents RBExtendedPartition As System.Windows.Forms.RadioButton
    Friend WithEvents RBPrimaryPartition As System.Windows.Forms.RadioButton
    Friend WithEvents TBPartitionDescription As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelSpecifyPartitionSize As System.Windows.Forms.Panel
    Friend WithEvents NUpDownPartitionSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelMaxPartitionSize As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelAssignDriveLetter As System.Windows.Forms.Panel
    Friend WithEvents RBAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CBAvalibleDriveLetters As System.Windows.Forms.ComboBox
    Friend WithEvents RBDoNotAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents RBMountIntoFolder As System.Windows.Forms.RadioButton
    Friend WithEvents PanelFormatPartition As System.Windows.Forms.Panel
    Friend WithEvents TBVolumeLable As System.Windows.Forms.TextBox
    Friend WithEvents CBSystemType As System.Windows.Forms.ComboBox
    Friend WithEvents RBFormatThisPartition As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CBQuickFormat As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PanelCompleingNewPartitionWizard As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LBNewPartitionSettings As System.Windows.Forms.ListBox
End Class
