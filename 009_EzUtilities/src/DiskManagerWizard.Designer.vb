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
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PanelFormatPartition As System.Windows.Forms.Panel
    Friend WithEvents TBVolumeLable As System.Windows.Forms.TextBox
    Friend WithEvents CBSystemType As System.Windows.Forms.ComboBox
    Friend WithEvents RBFormatThisPartition As System.Windows.Forms.RadioButton
    Friend WithEvents RBDoNotFormat As System.Windows.Forms.RadioButton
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
    Friend WithEvents PanelDisksLayouts As System.Windows.Forms.Panel
    Friend WithEvents pnlDiskContainer As System.Windows.Forms.Panel
    Friend WithEvents pbPartitionManager As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents tbPartitionExpander As System.Windows.Forms.TrackBar
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents UltraProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents PanelExtendedPartition As System.Windows.Forms.Panel
    Friend WithEvents pnlDiskContainer_2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents UltraProgressBar2 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents UltraExpandableGroupBox2 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraPictureBox1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PanelChangeDriveLetter As System.Windows.Forms.Panel
    Friend WithEvents BRemoveDriveLetter As System.Windows.Forms.Button
    Friend WithEvents BChangeDriveLetter As System.Windows.Forms.Button
    Friend WithEvents TBCurrentDriveLetterPaths As System.Windows.Forms.TextBox
    Friend WithEvents BAddDriveLetter As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CBAvalibleDriveLetters As System.Windows.Forms.ComboBox
    Friend WithEvents RBDoNotAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents RBMountIntoFolder As System.Windows.Forms.RadioButton
    Friend WithEvents RBAssignDriveLetter As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents LabelPartitionExpressDirection As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents HelpTopic As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlAboutBg As System.Windows.Forms.Panel
    Friend WithEvents PExVersion As System.Windows.Forms.Label
    Friend WithEvents lnkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblSalesNumber As System.Windows.Forms.Label
    Friend WithEvents lblFaxNumber As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblSupportNumber As System.Windows.Forms.Label
    Friend WithEvents lblSalesNumberHeader As System.Windows.Forms.Label
    Friend WithEvents lblFaxNumberHeader As System.Windows.Forms.Label
    Friend WithEvents lblEmailHeader As System.Windows.Forms.Label
    Friend WithEvents lblWebSiteHeader As System.Windows.Forms.Label
    Friend WithEvents lblSupportNumberHeader As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents LabelAbout As System.Windows.Forms.Label
    Friend WithEvents PnlMessages As System.Windows.Forms.Panel
End Class
