Imports System
Imports System.IO
Imports System.IO.StreamReader
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports ZipForge
Imports AutoPlayEdit
Imports System.Data.SqlClient
Imports LogsWizard
Imports FTPclient
Imports CrcCalculator
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Diagnostics
Imports EzSchedule
Imports System.ComponentModel
Imports SOLROTIA_Encryption
Imports System.Data.OleDb
Imports WIN32Library.Disk
Imports AxAcroPDFLib
Imports WIN32Library.ManagementClass

Partial Public Class DiskManagerWizard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiskManagerWizard))
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.PanelCreatePartitionWizard = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnDiskManagerBack = New Infragistics.Win.Misc.UltraButton()
        Me.btnDiskManagerNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnDiskManagerCancle = New Infragistics.Win.Misc.UltraButton()
        Me.PanelSelectPartitionType = New System.Windows.Forms.Panel()
        Me.RBLogicalVolume = New System.Windows.Forms.RadioButton()
        Me.RBExtendedPartition = New System.Windows.Forms.RadioButton()
        Me.RBPrimaryPartition = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TBPartitionDescription = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelSpecifyPartitionSize = New System.Windows.Forms.Panel()
        Me.NUpDownPartitionSize = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelMaxPartitionSize = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PanelAssignDriveLetter = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CBAvalibleDriveLetters = New System.Windows.Forms.ComboBox()
        Me.RBDoNotAssignDriveLetter = New System.Windows.Forms.RadioButton()
        Me.RBMountIntoFolder = New System.Windows.Forms.RadioButton()
        Me.RBAssignDriveLetter = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelFormatPartition = New System.Windows.Forms.Panel()
        Me.CBQuickFormat = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TBVolumeLable = New System.Windows.Forms.TextBox()
        Me.CBSystemType = New System.Windows.Forms.ComboBox()
        Me.RBFormatThisPartition = New System.Windows.Forms.RadioButton()
        Me.RBDoNotFormat = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelCompleingNewPartitionWizard = New System.Windows.Forms.Panel()
        Me.LBNewPartitionSettings = New System.Windows.Forms.ListBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PanelDisksLayouts = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.LabelPartitionExpressDirection = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlAboutBg = New System.Windows.Forms.Panel()
        Me.PExVersion = New System.Windows.Forms.Label()
        Me.lnkWebSite = New System.Windows.Forms.LinkLabel()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblSalesNumber = New System.Windows.Forms.Label()
        Me.lblFaxNumber = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblSupportNumber = New System.Windows.Forms.Label()
        Me.lblSalesNumberHeader = New System.Windows.Forms.Label()
        Me.lblFaxNumberHeader = New System.Windows.Forms.Label()
        Me.lblEmailHeader = New System.Windows.Forms.Label()
        Me.lblWebSiteHeader = New System.Windows.Forms.Label()
        Me.lblSupportNumberHeader = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlDiskContainer = New System.Windows.Forms.Panel()
        Me.pbPartitionManager = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.tbPartitionExpander = New System.Windows.Forms.TrackBar()
        Me.grpDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.picDisk0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.pnlLayoutDisk0 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.UltraProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.PanelExtendedPartition = New System.Windows.Forms.Panel()
        Me.pnlDiskContainer_2 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.UltraProgressBar2 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.UltraExpandableGroupBox2 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.UltraPictureBox1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.PanelChangeDriveLetter = New System.Windows.Forms.Panel()
        Me.BRemoveDriveLetter = New System.Windows.Forms.Button()
        Me.BChangeDriveLetter = New System.Windows.Forms.Button()
        Me.TBCurrentDriveLetterPaths = New System.Windows.Forms.TextBox()
        Me.BAddDriveLetter = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.HelpTopic = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.LabelAbout = New System.Windows.Forms.Label()
        Me.PnlMessages = New System.Windows.Forms.Panel()
        Me.PanelCreatePartitionWizard.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelSelectPartitionType.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelSpecifyPartitionSize.SuspendLayout()
        CType(Me.NUpDownPartitionSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.PanelAssignDriveLetter.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelFormatPartition.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PanelCompleingNewPartitionWizard.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.PanelDisksLayouts.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlAboutBg.SuspendLayout()
        Me.pnlDiskContainer.SuspendLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisk0.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.PanelExtendedPartition.SuspendLayout()
        Me.pnlDiskContainer_2.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox2.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        Me.PanelChangeDriveLetter.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.PnlMessages.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCreatePartitionWizard
        '
        Me.PanelCreatePartitionWizard.BackColor = System.Drawing.SystemColors.Control
        Me.PanelCreatePartitionWizard.Controls.Add(Me.Panel2)
        Me.PanelCreatePartitionWizard.Controls.Add(Me.TextBox1)
        Me.PanelCreatePartitionWizard.Location = New System.Drawing.Point(0, 0)
        Me.PanelCreatePartitionWizard.Name = "PanelCreatePartitionWizard"
        Me.PanelCreatePartitionWizard.Size = New System.Drawing.Size(504, 361)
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
        Me.TextBox1.Text = "A basic disk is a physical disk that may contain primary partitions, extended part" & _
            "itions, and logical drives. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To continue, click Next."
        '
        'btnDiskManagerBack
        '
        Me.btnDiskManagerBack.AcceptsFocus = False
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance1.BorderColor = System.Drawing.Color.Black
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerBack.Appearance = Appearance1
        Me.btnDiskManagerBack.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Me.btnDiskManagerBack.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerBack.HotTrackAppearance = Appearance2
        Me.btnDiskManagerBack.Location = New System.Drawing.Point(273, 376)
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
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance4.BorderColor = System.Drawing.Color.Black
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerNext.Appearance = Appearance4
        Me.btnDiskManagerNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Me.btnDiskManagerNext.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerNext.HotTrackAppearance = Appearance5
        Me.btnDiskManagerNext.Location = New System.Drawing.Point(431, 377)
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
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance7.BorderColor = System.Drawing.Color.Black
        Appearance7.ForeColor = System.Drawing.Color.White
        Appearance7.ForeColorDisabled = System.Drawing.Color.White
        Me.btnDiskManagerCancle.Appearance = Appearance7
        Me.btnDiskManagerCancle.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Me.btnDiskManagerCancle.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnDiskManagerCancle.HotTrackAppearance = Appearance8
        Me.btnDiskManagerCancle.Location = New System.Drawing.Point(351, 376)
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
        Me.PanelSelectPartitionType.Size = New System.Drawing.Size(504, 366)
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
        Me.NUpDownPartitionSize.Size = New System.Drawing.Size(106, DISK_GROUPBOX_SPACING)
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
        Me.PanelAssignDriveLetter.Controls.Add(Me.Panel9)
        Me.PanelAssignDriveLetter.Controls.Add(Me.Panel5)
        Me.PanelAssignDriveLetter.Location = New System.Drawing.Point(0, 0)
        Me.PanelAssignDriveLetter.Name = "PanelAssignDriveLetter"
        Me.PanelAssignDriveLetter.Size = New System.Drawing.Size(504, 366)
        Me.PanelAssignDriveLetter.TabIndex = 12
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button1)
        Me.Panel9.Controls.Add(Me.TextBox2)
        Me.Panel9.Controls.Add(Me.CBAvalibleDriveLetters)
        Me.Panel9.Controls.Add(Me.RBDoNotAssignDriveLetter)
        Me.Panel9.Controls.Add(Me.RBMountIntoFolder)
        Me.Panel9.Controls.Add(Me.RBAssignDriveLetter)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Location = New System.Drawing.Point(59, 127)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(350, 137)
        Me.Panel9.TabIndex = VOLUME_HEADER_HEIGHT
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(256, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 23)
        Me.Button1.TabIndex = DISK_GROUPBOX_SPACING
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(25, 56)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(224, DISK_GROUPBOX_SPACING)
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
        Me.Label13.TabIndex = VOLUME_HEADER_HEIGHT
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
        Me.Label18.Text = "For easier access, you can assign a drive letter or drive path tp your partition."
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
        Me.PanelFormatPartition.Controls.Add(Me.RBDoNotFormat)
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
        Me.Label14.TabIndex = VOLUME_HEADER_HEIGHT
        Me.Label14.Text = "File System:"
        '
        'TBVolumeLable
        '
        Me.TBVolumeLable.Location = New System.Drawing.Point(181, 173)
        Me.TBVolumeLable.Name = "TBVolumeLable"
        Me.TBVolumeLable.Size = New System.Drawing.Size(117, DISK_GROUPBOX_SPACING)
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
        'RBDoNotFormat
        '
        Me.RBDoNotFormat.AutoSize = True
        Me.RBDoNotFormat.Location = New System.Drawing.Point(39, 98)
        Me.RBDoNotFormat.Name = "RBDoNotFormat"
        Me.RBDoNotFormat.Size = New System.Drawing.Size(129, 17)
        Me.RBDoNotFormat.TabIndex = 8
        Me.RBDoNotFormat.Text = "Do not format partition"
        Me.RBDoNotFormat.UseVisualStyleBackColor = True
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
        Me.PanelCompleingNewPartitionWizard.TabIndex = VOLUME_HEADER_HEIGHT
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
        'PanelDisksLayouts
        '
        Me.PanelDisksLayouts.BackColor = System.Drawing.Color.Transparent
        Me.PanelDisksLayouts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDisksLayouts.Controls.Add(Me.Panel12)
        Me.PanelDisksLayouts.Controls.Add(Me.pnlDiskContainer)
        Me.PanelDisksLayouts.Controls.Add(Me.pnlAboutBg)
        Me.PanelDisksLayouts.Location = New System.Drawing.Point(0, 0)
        Me.PanelDisksLayouts.Name = "PanelDisksLayouts"
        Me.PanelDisksLayouts.Size = New System.Drawing.Size(504, 366)
        Me.PanelDisksLayouts.TabIndex = 18
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.LabelPartitionExpressDirection)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Location = New System.Drawing.Point(-1, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(504, 68)
        Me.Panel12.TabIndex = 19
        '
        'LabelPartitionExpressDirection
        '
        Me.LabelPartitionExpressDirection.AutoSize = True
        Me.LabelPartitionExpressDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartitionExpressDirection.ForeColor = System.Drawing.Color.Green
        Me.LabelPartitionExpressDirection.Location = New System.Drawing.Point(23, 39)
        Me.LabelPartitionExpressDirection.Name = "LabelPartitionExpressDirection"
        Me.LabelPartitionExpressDirection.Size = New System.Drawing.Size(263, 13)
        Me.LabelPartitionExpressDirection.TabIndex = 1
        Me.LabelPartitionExpressDirection.Text = "Right click on a partition for more information"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Partitions Express"
        '
        'pnlAboutBg
        '
        Me.pnlAboutBg.BackgroundImage = CType(resources.GetObject("pnlAboutBg.BackgroundImage"), System.Drawing.Image)
        Me.pnlAboutBg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlAboutBg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAboutBg.Controls.Add(Me.PExVersion)
        Me.pnlAboutBg.Controls.Add(Me.lnkWebSite)
        Me.pnlAboutBg.Controls.Add(Me.lblCopyright)
        Me.pnlAboutBg.Controls.Add(Me.lblSalesNumber)
        Me.pnlAboutBg.Controls.Add(Me.lblFaxNumber)
        Me.pnlAboutBg.Controls.Add(Me.lblEmail)
        Me.pnlAboutBg.Controls.Add(Me.lblSupportNumber)
        Me.pnlAboutBg.Controls.Add(Me.lblSalesNumberHeader)
        Me.pnlAboutBg.Controls.Add(Me.lblFaxNumberHeader)
        Me.pnlAboutBg.Controls.Add(Me.lblEmailHeader)
        Me.pnlAboutBg.Controls.Add(Me.lblWebSiteHeader)
        Me.pnlAboutBg.Controls.Add(Me.lblSupportNumberHeader)
        Me.pnlAboutBg.Controls.Add(Me.Label11)
        Me.pnlAboutBg.Controls.Add(Me.Label26)
        Me.pnlAboutBg.Controls.Add(Me.lblVersion)
        Me.pnlAboutBg.Controls.Add(Me.lblTitle)
        Me.pnlAboutBg.Location = New System.Drawing.Point(0, 68)
        Me.pnlAboutBg.Name = "pnlAboutBg"
        Me.pnlAboutBg.Size = New System.Drawing.Size(503, 294)
        Me.pnlAboutBg.TabIndex = 34
        '
        'PExVersion
        '
        Me.PExVersion.AutoSize = True
        Me.PExVersion.Location = New System.Drawing.Point(163, 51)
        Me.PExVersion.Name = "PExVersion"
        Me.PExVersion.Size = New System.Drawing.Size(45, 13)
        Me.PExVersion.TabIndex = 54
        Me.PExVersion.Text = "Label27"
        '
        'lnkWebSite
        '
        Me.lnkWebSite.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lnkWebSite.AutoSize = True
        Me.lnkWebSite.BackColor = System.Drawing.Color.Transparent
        Me.lnkWebSite.Location = New System.Drawing.Point(150, 229)
        Me.lnkWebSite.Name = "lnkWebSite"
        Me.lnkWebSite.Size = New System.Drawing.Size(86, 13)
        Me.lnkWebSite.TabIndex = 52
        Me.lnkWebSite.TabStop = True
        Me.lnkWebSite.Text = "www.diskvendor.example"
        Me.lnkWebSite.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.Location = New System.Drawing.Point(88, 69)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(288, 16)
        Me.lblCopyright.TabIndex = 36
        Me.lblCopyright.Text = "Copyright © 2003-2010"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSalesNumber
        '
        Me.lblSalesNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSalesNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesNumber.ForeColor = System.Drawing.Color.Black
        Me.lblSalesNumber.Location = New System.Drawing.Point(150, 180)
        Me.lblSalesNumber.Name = "lblSalesNumber"
        Me.lblSalesNumber.Size = New System.Drawing.Size(136, 16)
        Me.lblSalesNumber.TabIndex = 48
        Me.lblSalesNumber.Text = "(555) 010-0101"
        Me.lblSalesNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblFaxNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNumber.ForeColor = System.Drawing.Color.Black
        Me.lblFaxNumber.Location = New System.Drawing.Point(150, 196)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(136, 16)
        Me.lblFaxNumber.TabIndex = 47
        Me.lblFaxNumber.Text = "(555) 010-0102"
        Me.lblFaxNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEmail.Location = New System.Drawing.Point(150, 212)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(216, 16)
        Me.lblEmail.TabIndex = 46
        Me.lblEmail.Text = "support@diskvendor.example"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSupportNumber
        '
        Me.lblSupportNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportNumber.ForeColor = System.Drawing.Color.Black
        Me.lblSupportNumber.Location = New System.Drawing.Point(150, 164)
        Me.lblSupportNumber.Name = "lblSupportNumber"
        Me.lblSupportNumber.Size = New System.Drawing.Size(144, 16)
        Me.lblSupportNumber.TabIndex = 44
        Me.lblSupportNumber.Text = "(555) 010-0103"
        Me.lblSupportNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSalesNumberHeader
        '
        Me.lblSalesNumberHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblSalesNumberHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesNumberHeader.ForeColor = System.Drawing.Color.Black
        Me.lblSalesNumberHeader.Location = New System.Drawing.Point(88, 180)
        Me.lblSalesNumberHeader.Name = "lblSalesNumberHeader"
        Me.lblSalesNumberHeader.Size = New System.Drawing.Size(64, 16)
        Me.lblSalesNumberHeader.TabIndex = DISK_GROUPBOX_X
        Me.lblSalesNumberHeader.Text = "Sales:"
        Me.lblSalesNumberHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFaxNumberHeader
        '
        Me.lblFaxNumberHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblFaxNumberHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNumberHeader.ForeColor = System.Drawing.Color.Black
        Me.lblFaxNumberHeader.Location = New System.Drawing.Point(88, 196)
        Me.lblFaxNumberHeader.Name = "lblFaxNumberHeader"
        Me.lblFaxNumberHeader.Size = New System.Drawing.Size(48, 16)
        Me.lblFaxNumberHeader.TabIndex = 42
        Me.lblFaxNumberHeader.Text = "Fax:"
        Me.lblFaxNumberHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmailHeader
        '
        Me.lblEmailHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailHeader.ForeColor = System.Drawing.Color.Black
        Me.lblEmailHeader.Location = New System.Drawing.Point(88, 212)
        Me.lblEmailHeader.Name = "lblEmailHeader"
        Me.lblEmailHeader.Size = New System.Drawing.Size(72, 16)
        Me.lblEmailHeader.TabIndex = 41
        Me.lblEmailHeader.Text = "E-mail:"
        Me.lblEmailHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWebSiteHeader
        '
        Me.lblWebSiteHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblWebSiteHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebSiteHeader.ForeColor = System.Drawing.Color.Black
        Me.lblWebSiteHeader.Location = New System.Drawing.Point(88, 228)
        Me.lblWebSiteHeader.Name = "lblWebSiteHeader"
        Me.lblWebSiteHeader.Size = New System.Drawing.Size(56, 16)
        Me.lblWebSiteHeader.TabIndex = 40
        Me.lblWebSiteHeader.Text = "Web:"
        Me.lblWebSiteHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSupportNumberHeader
        '
        Me.lblSupportNumberHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportNumberHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportNumberHeader.ForeColor = System.Drawing.Color.Black
        Me.lblSupportNumberHeader.Location = New System.Drawing.Point(88, 164)
        Me.lblSupportNumberHeader.Name = "lblSupportNumberHeader"
        Me.lblSupportNumberHeader.Size = New System.Drawing.Size(88, 16)
        Me.lblSupportNumberHeader.TabIndex = 39
        Me.lblSupportNumberHeader.Text = "Support:"
        Me.lblSupportNumberHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(88, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(256, 32)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "100 Main Street             Springfield, ST 00000 USA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(88, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(305, 24)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "Data Protection Solutions by Brirelia"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(88, 47)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(64, DISK_GROUPBOX_SPACING)
        Me.lblVersion.TabIndex = 35
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(88, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(240, 32)
        Me.lblTitle.TabIndex = 34
        Me.lblTitle.Text = "PartitionExpress Application"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDiskContainer
        '
        Me.pnlDiskContainer.AutoScroll = True
        Me.pnlDiskContainer.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDiskContainer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDiskContainer.Controls.Add(Me.pbPartitionManager)
        Me.pnlDiskContainer.Controls.Add(Me.tbPartitionExpander)
        Me.pnlDiskContainer.Controls.Add(Me.grpDisk0)
        Me.pnlDiskContainer.Location = New System.Drawing.Point(0, 68)
        Me.pnlDiskContainer.Name = "pnlDiskContainer"
        Me.pnlDiskContainer.Size = New System.Drawing.Size(503, 294)
        Me.pnlDiskContainer.TabIndex = 18
        '
        'pbPartitionManager
        '
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.Name = "Verdana"
        Me.pbPartitionManager.Appearance = Appearance10
        Me.pbPartitionManager.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVistaRaised
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.pbPartitionManager.FillAppearance = Appearance11
        Me.pbPartitionManager.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 95)
        Me.pbPartitionManager.Name = "pbPartitionManager"
        Me.pbPartitionManager.Size = New System.Drawing.Size(405, 23)
        Me.pbPartitionManager.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.pbPartitionManager.TabIndex = 9
        Me.pbPartitionManager.Text = "[Formatted]"
        Me.pbPartitionManager.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.pbPartitionManager.Visible = False
        '
        'tbPartitionExpander
        '
        Me.tbPartitionExpander.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.tbPartitionExpander.LargeChange = 1
        Me.tbPartitionExpander.Location = New System.Drawing.Point(101, 362)
        Me.tbPartitionExpander.Maximum = 100
        Me.tbPartitionExpander.MaximumSize = New System.Drawing.Size(0, 30)
        Me.tbPartitionExpander.MinimumSize = New System.Drawing.Size(0, 25)
        Me.tbPartitionExpander.Name = "tbPartitionExpander"
        Me.tbPartitionExpander.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPartitionExpander.Size = New System.Drawing.Size(0, 30)
        Me.tbPartitionExpander.TabIndex = 8
        Me.tbPartitionExpander.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPartitionExpander.Visible = False
        '
        'grpDisk0
        '
        Me.grpDisk0.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded3
        Me.grpDisk0.Controls.Add(Me.grpContainerDisk0)
        Me.grpDisk0.ExpandedSize = New System.Drawing.Size(405, 84)
        Me.grpDisk0.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.CheckBox
        Me.grpDisk0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance12.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance12.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance12.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpDisk0.HeaderAppearance = Appearance12
        Me.grpDisk0.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopRight
        Me.grpDisk0.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 13)
        Me.grpDisk0.Name = "grpDisk0"
        Me.grpDisk0.Size = New System.Drawing.Size(405, 84)
        Me.grpDisk0.TabIndex = 7
        Me.grpDisk0.Text = " "
        Me.grpDisk0.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.picDisk0)
        Me.grpContainerDisk0.Controls.Add(Me.pnlLayoutDisk0)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 19)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(399, 62)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'picDisk0
        '
        Me.picDisk0.BorderShadowColor = System.Drawing.Color.Empty
        Me.picDisk0.Location = New System.Drawing.Point(3, 11)
        Me.picDisk0.Name = "picDisk0"
        Me.picDisk0.Size = New System.Drawing.Size(55, 40)
        Me.picDisk0.TabIndex = 2
        '
        'pnlLayoutDisk0
        '
        Me.pnlLayoutDisk0.BackColor = System.Drawing.Color.White
        Me.pnlLayoutDisk0.Location = New System.Drawing.Point(62, 3)
        Me.pnlLayoutDisk0.Name = "pnlLayoutDisk0"
        Me.pnlLayoutDisk0.Size = New System.Drawing.Size(335, 57)
        Me.pnlLayoutDisk0.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 100)
        Me.Panel3.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.TextBox4)
        Me.Panel7.Controls.Add(Me.UltraProgressBar1)
        Me.Panel7.Controls.Add(Me.TrackBar1)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(200, 100)
        Me.Panel7.TabIndex = 0
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(101, 312)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(313, 53)
        Me.TextBox4.TabIndex = 27
        '
        'UltraProgressBar1
        '
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.FontData.Name = "Verdana"
        Me.UltraProgressBar1.Appearance = Appearance13
        Me.UltraProgressBar1.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVistaRaised
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UltraProgressBar1.FillAppearance = Appearance14
        Me.UltraProgressBar1.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 95)
        Me.UltraProgressBar1.Name = "UltraProgressBar1"
        Me.UltraProgressBar1.Size = New System.Drawing.Size(405, 23)
        Me.UltraProgressBar1.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.UltraProgressBar1.TabIndex = 9
        Me.UltraProgressBar1.Text = "[Formatted]"
        Me.UltraProgressBar1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraProgressBar1.Visible = False
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(101, 362)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.MaximumSize = New System.Drawing.Size(0, 30)
        Me.TrackBar1.MinimumSize = New System.Drawing.Size(0, 25)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackBar1.Size = New System.Drawing.Size(0, 30)
        Me.TrackBar1.TabIndex = 8
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Visible = False
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded3
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(0, 0)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(200, 185)
        Me.UltraExpandableGroupBox1.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'PanelExtendedPartition
        '
        Me.PanelExtendedPartition.Controls.Add(Me.pnlDiskContainer_2)
        Me.PanelExtendedPartition.Location = New System.Drawing.Point(0, 0)
        Me.PanelExtendedPartition.Name = "PanelExtendedPartition"
        Me.PanelExtendedPartition.Size = New System.Drawing.Size(504, 366)
        Me.PanelExtendedPartition.TabIndex = 19
        '
        'pnlDiskContainer_2
        '
        Me.pnlDiskContainer_2.AutoScroll = True
        Me.pnlDiskContainer_2.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDiskContainer_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDiskContainer_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDiskContainer_2.Controls.Add(Me.TextBox5)
        Me.pnlDiskContainer_2.Controls.Add(Me.UltraProgressBar2)
        Me.pnlDiskContainer_2.Controls.Add(Me.TrackBar2)
        Me.pnlDiskContainer_2.Controls.Add(Me.UltraExpandableGroupBox2)
        Me.pnlDiskContainer_2.Location = New System.Drawing.Point(0, 0)
        Me.pnlDiskContainer_2.Name = "pnlDiskContainer_2"
        Me.pnlDiskContainer_2.Size = New System.Drawing.Size(504, 366)
        Me.pnlDiskContainer_2.TabIndex = 19
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(88, 156)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(313, 53)
        Me.TextBox5.TabIndex = 28
        '
        'UltraProgressBar2
        '
        Appearance15.BackColor = System.Drawing.Color.White
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.FontData.Name = "Verdana"
        Me.UltraProgressBar2.Appearance = Appearance15
        Me.UltraProgressBar2.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVistaRaised
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UltraProgressBar2.FillAppearance = Appearance16
        Me.UltraProgressBar2.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 95)
        Me.UltraProgressBar2.Name = "UltraProgressBar2"
        Me.UltraProgressBar2.Size = New System.Drawing.Size(405, 23)
        Me.UltraProgressBar2.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.UltraProgressBar2.TabIndex = 9
        Me.UltraProgressBar2.Text = "[Formatted]"
        Me.UltraProgressBar2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraProgressBar2.Visible = False
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(101, 362)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.MaximumSize = New System.Drawing.Size(0, 30)
        Me.TrackBar2.MinimumSize = New System.Drawing.Size(0, 25)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackBar2.Size = New System.Drawing.Size(0, 30)
        Me.TrackBar2.TabIndex = 8
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar2.Visible = False
        '
        'UltraExpandableGroupBox2
        '
        Me.UltraExpandableGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded3
        Me.UltraExpandableGroupBox2.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.UltraExpandableGroupBox2.ExpandedSize = New System.Drawing.Size(405, 84)
        Me.UltraExpandableGroupBox2.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.CheckBox
        Me.UltraExpandableGroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance17.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance17.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance17.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.UltraExpandableGroupBox2.HeaderAppearance = Appearance17
        Me.UltraExpandableGroupBox2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopRight
        Me.UltraExpandableGroupBox2.Location = New System.Drawing.Point(DISK_GROUPBOX_X, 13)
        Me.UltraExpandableGroupBox2.Name = "UltraExpandableGroupBox2"
        Me.UltraExpandableGroupBox2.Size = New System.Drawing.Size(405, 84)
        Me.UltraExpandableGroupBox2.TabIndex = 7
        Me.UltraExpandableGroupBox2.Text = " "
        Me.UltraExpandableGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraPictureBox1)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Panel10)
        Me.UltraExpandableGroupBoxPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(399, 62)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        '
        'UltraPictureBox1
        '
        Me.UltraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox1.Location = New System.Drawing.Point(3, 11)
        Me.UltraPictureBox1.Name = "UltraPictureBox1"
        Me.UltraPictureBox1.Size = New System.Drawing.Size(55, 40)
        Me.UltraPictureBox1.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Location = New System.Drawing.Point(62, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(335, 57)
        Me.Panel10.TabIndex = 1
        '
        'PanelChangeDriveLetter
        '
        Me.PanelChangeDriveLetter.BackColor = System.Drawing.SystemColors.Control
        Me.PanelChangeDriveLetter.Controls.Add(Me.BRemoveDriveLetter)
        Me.PanelChangeDriveLetter.Controls.Add(Me.BChangeDriveLetter)
        Me.PanelChangeDriveLetter.Controls.Add(Me.TBCurrentDriveLetterPaths)
        Me.PanelChangeDriveLetter.Controls.Add(Me.BAddDriveLetter)
        Me.PanelChangeDriveLetter.Controls.Add(Me.Panel11)
        Me.PanelChangeDriveLetter.Location = New System.Drawing.Point(0, 0)
        Me.PanelChangeDriveLetter.Name = "PanelChangeDriveLetter"
        Me.PanelChangeDriveLetter.Size = New System.Drawing.Size(504, 366)
        Me.PanelChangeDriveLetter.TabIndex = 22
        '
        'BRemoveDriveLetter
        '
        Me.BRemoveDriveLetter.Enabled = False
        Me.BRemoveDriveLetter.Location = New System.Drawing.Point(258, 274)
        Me.BRemoveDriveLetter.Name = "BRemoveDriveLetter"
        Me.BRemoveDriveLetter.Size = New System.Drawing.Size(89, 23)
        Me.BRemoveDriveLetter.TabIndex = 16
        Me.BRemoveDriveLetter.Text = "Remove"
        Me.BRemoveDriveLetter.UseVisualStyleBackColor = True
        '
        'BChangeDriveLetter
        '
        Me.BChangeDriveLetter.Enabled = False
        Me.BChangeDriveLetter.Location = New System.Drawing.Point(156, 274)
        Me.BChangeDriveLetter.Name = "BChangeDriveLetter"
        Me.BChangeDriveLetter.Size = New System.Drawing.Size(89, 23)
        Me.BChangeDriveLetter.TabIndex = 15
        Me.BChangeDriveLetter.Text = "Change"
        Me.BChangeDriveLetter.UseVisualStyleBackColor = True
        '
        'TBCurrentDriveLetterPaths
        '
        Me.TBCurrentDriveLetterPaths.BackColor = System.Drawing.Color.White
        Me.TBCurrentDriveLetterPaths.Location = New System.Drawing.Point(58, 172)
        Me.TBCurrentDriveLetterPaths.Multiline = True
        Me.TBCurrentDriveLetterPaths.Name = "TBCurrentDriveLetterPaths"
        Me.TBCurrentDriveLetterPaths.ReadOnly = True
        Me.TBCurrentDriveLetterPaths.Size = New System.Drawing.Size(289, 96)
        Me.TBCurrentDriveLetterPaths.TabIndex = VOLUME_HEADER_HEIGHT
        '
        'BAddDriveLetter
        '
        Me.BAddDriveLetter.Enabled = False
        Me.BAddDriveLetter.Location = New System.Drawing.Point(58, 274)
        Me.BAddDriveLetter.Name = "BAddDriveLetter"
        Me.BAddDriveLetter.Size = New System.Drawing.Size(89, 23)
        Me.BAddDriveLetter.TabIndex = 13
        Me.BAddDriveLetter.Text = "Add"
        Me.BAddDriveLetter.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label21)
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(504, 68)
        Me.Panel11.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(23, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(346, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Allow access to this volume by using the follwoing drive letter and paths:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(11, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(166, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Change Drive Letter or Path"
        '
        'HelpTopic
        '
        Me.HelpTopic.BackColor = System.Drawing.Color.White
        Me.HelpTopic.BorderShadowColor = System.Drawing.Color.Empty
        Me.HelpTopic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpTopic.Image = CType(resources.GetObject("HelpTopic.Image"), Object)
        Me.HelpTopic.Location = New System.Drawing.Point(3, 2)
        Me.HelpTopic.Name = "HelpTopic"
        Me.HelpTopic.Size = New System.Drawing.Size(49, DISK_GROUPBOX_X)
        Me.HelpTopic.TabIndex = 30
        '
        'LabelAbout
        '
        Me.LabelAbout.AutoSize = True
        Me.LabelAbout.BackColor = System.Drawing.Color.White
        Me.LabelAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAbout.ForeColor = System.Drawing.Color.Green
        Me.LabelAbout.Location = New System.Drawing.Point(65, 15)
        Me.LabelAbout.Name = "LabelAbout"
        Me.LabelAbout.Size = New System.Drawing.Size(105, 13)
        Me.LabelAbout.TabIndex = 31
        Me.LabelAbout.Text = "About PartitionEx"
        '
        'PnlMessages
        '
        Me.PnlMessages.BackColor = System.Drawing.Color.White
        Me.PnlMessages.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMessages.Controls.Add(Me.LabelAbout)
        Me.PnlMessages.Controls.Add(Me.HelpTopic)
        Me.PnlMessages.Location = New System.Drawing.Point(2, 369)
        Me.PnlMessages.Name = "PnlMessages"
        Me.PnlMessages.Size = New System.Drawing.Size(265, 49)
        Me.PnlMessages.TabIndex = 23
        '
        'DiskManagerWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(503, 417)
        Me.Controls.Add(Me.PnlMessages)
        Me.Controls.Add(Me.PanelDisksLayouts)
        Me.Controls.Add(Me.PanelFormatPartition)
        Me.Controls.Add(Me.PanelSelectPartitionType)
        Me.Controls.Add(Me.PanelExtendedPartition)
        Me.Controls.Add(Me.btnDiskManagerCancle)
        Me.Controls.Add(Me.btnDiskManagerNext)
        Me.Controls.Add(Me.btnDiskManagerBack)
        Me.Controls.Add(Me.PanelSpecifyPartitionSize)
        Me.Controls.Add(Me.PanelCompleingNewPartitionWizard)
        Me.Controls.Add(Me.PanelAssignDriveLetter)
        Me.Controls.Add(Me.PanelChangeDriveLetter)
        Me.Controls.Add(Me.PanelCreatePartitionWizard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DiskManagerWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Partition Express"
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
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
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
        Me.PanelDisksLayouts.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.pnlAboutBg.ResumeLayout(False)
        Me.pnlAboutBg.PerformLayout()
        Me.pnlDiskContainer.ResumeLayout(False)
        Me.pnlDiskContainer.PerformLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDisk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.PanelExtendedPartition.ResumeLayout(False)
        Me.pnlDiskContainer_2.ResumeLayout(False)
        Me.pnlDiskContainer_2.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.PanelChangeDriveLetter.ResumeLayout(False)
        Me.PanelChangeDriveLetter.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.PnlMessages.ResumeLayout(False)
        Me.PnlMessages.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
