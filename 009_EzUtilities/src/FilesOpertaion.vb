' Holds the controls and shared state of a Windows Forms window whose group boxes, combo boxes,
' grids and progress bars are named for copying files between volumes, comparing two files side by
' side and duplicating or imaging disks. Every control is a WithEvents field, so methods in this
' partial class can bind to its events with Handles clauses. Next to the controls sit the run
' counters, two byte buffers, two bookmark lists, progress and cancel flags, and the duplication
' request that event code reads and writes. Raw file bytes come from the unmanaged EzImage library
' through ReadFileData_A, which takes a file name, a 64-bit volume offset, the first element of a
' byte buffer passed by reference and an unsigned byte count. Its file name is marshaled as an
' ANSI string because of the Ansi modifier.
Imports System.Windows.Forms
Imports System.Drawing
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports System.IO
Imports System.Management
Imports EzUtilities.DiskUtils
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DiskDrive
Imports ZipForge
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA
Imports SolrotiaLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method declared with Handles on one of these fields get that control's
    ''' events, and assigning a new control to the field moves those handlers to the new instance.
    ''' Friend limits the fields to code inside this assembly.
    ''' </summary>
    Friend WithEvents GBFileDuplicator As System.Windows.Forms.GroupBox
    Friend WithEvents UBStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LabelCurrentFunction As System.Windows.Forms.Label
    Friend WithEvents CBBackupVolume As System.Windows.Forms.ComboBox
    Friend WithEvents CBSourceVolume As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LblViewFiles As System.Windows.Forms.Label
    Friend WithEvents CBFilesType As System.Windows.Forms.ComboBox
    Friend WithEvents TBActiviy As System.Windows.Forms.TextBox
    Friend WithEvents GBFilesCompare As System.Windows.Forms.GroupBox
    Friend WithEvents CBFile1 As System.Windows.Forms.ComboBox
    Friend WithEvents CBFile2 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Each compared file has its own member of every pair here: data source, grid, tool strip,
    ''' info list boxes, bookmark list and search list, named with matching 1/2 or _1/_2 suffixes.
    ''' When adding a member or handler for one side, keep the other side in step.
    ''' </summary>
    Friend WithEvents UDSHexData_1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSHexData_2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents LblOffsetSeprator As System.Windows.Forms.Label
    Friend WithEvents lblAsciiColumnSeparatot As System.Windows.Forms.Label
    Friend WithEvents GlobalToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAsText As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDuplicationReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpBackupHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents GBFile2Compare As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declared Public rather than Friend, like the other info list boxes below, so code outside
    ''' this assembly can also reach them.
    ''' </summary>
    Public WithEvents LBDriveInfo_2 As System.Windows.Forms.ListBox
    Friend WithEvents GBFile1Compare As System.Windows.Forms.GroupBox
    Public WithEvents LBDriveInfo_1 As System.Windows.Forms.ListBox
    Friend WithEvents PanelTargetFile As System.Windows.Forms.Panel
    Friend WithEvents PanelSourceFile As System.Windows.Forms.Panel
    ''' <summary>
    ''' UltraGrid is the Infragistics grid control. Its default cell color is kept in
    ''' ugrDefualtColor further down.
    ''' </summary>
    Friend WithEvents ugrFile1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugrFile2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File_1_ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File1ShowIn_Hex_vs_Decimal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File1ShowInBytes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File1ShowInWords As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File1ShowInLong As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File1ShowInQuads As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_2_ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File2ShowIn_Hex_vs_Decimal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File2ShowInBytes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File2ShowInWords As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File2ShowInLong As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents File2ShowInQuads As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBGlobalInfo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents File_ButtonGoToStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToFirst_Equal As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToPrevious_Equal As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToNext_Equal As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToLast_Equal As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToFirst_NotEqual As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Public for the same reason as LBDriveInfo_1 and LBDriveInfo_2: outside code can fill or read
    ''' these lists.
    ''' </summary>
    Public WithEvents LBFileInfo_3 As System.Windows.Forms.ListBox
    Public WithEvents LBFileInfo_4 As System.Windows.Forms.ListBox
    Public WithEvents LBFolder2 As System.Windows.Forms.ListBox
    Public WithEvents LBFolder1 As System.Windows.Forms.ListBox
    Public WithEvents LBVolume_2_Info As System.Windows.Forms.ListBox
    Public WithEvents LBVolume_1_Info As System.Windows.Forms.ListBox
    Friend WithEvents PicInfo As System.Windows.Forms.PictureBox
    Friend WithEvents PicLog As System.Windows.Forms.PictureBox
    Friend WithEvents PicWeb As System.Windows.Forms.PictureBox
    Friend WithEvents PicHelp As System.Windows.Forms.PictureBox
    Friend WithEvents PicHome As System.Windows.Forms.PictureBox
    Friend WithEvents File1_ButtonGoToStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents File2_ButtonGoToStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents File2_ButtonGoToPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents File2_ButtonGoToNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents File2_ButtonGoToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents File1_ButtonGoToPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents File1_ButtonGoToNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents File1_ButtonGoToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBCountOfFiles As System.Windows.Forms.TextBox
    Friend WithEvents PanelViewReports As System.Windows.Forms.Panel
    Friend WithEvents ListBoxLogs As System.Windows.Forms.ListBox
    Friend WithEvents FileCopyProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents PicFileTransfer As System.Windows.Forms.Panel
    Friend WithEvents AnimationControl3 As Infragistics.Win.Misc.CommonControls.AnimationControl
    Friend WithEvents LblSourceVolume As System.Windows.Forms.Label
    Friend WithEvents LblTargetVol As System.Windows.Forms.Label
    Friend WithEvents PanelVolumeDuplicationProgress As System.Windows.Forms.Panel
    Friend WithEvents lblProgressStatus As System.Windows.Forms.Label
    Friend WithEvents UBCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GBDiskDuplication As System.Windows.Forms.GroupBox
    Friend WithEvents UBDiskImage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' In an Infragistics UltraExpandableGroupBox, the child controls sit in its
    ''' UltraExpandableGroupBoxPanel, and collapsing the box hides that panel with everything on it.
    ''' </summary>
    Friend WithEvents grpTarget As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerTarget As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents PicTarget As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutTarget As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents grpSource As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerSource As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents PicSource As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutSource As System.Windows.Forms.Panel
    Friend WithEvents GBDisk1Info As System.Windows.Forms.GroupBox
    Public WithEvents LBDisk1 As System.Windows.Forms.ListBox
    Friend WithEvents CBDisk1 As System.Windows.Forms.ComboBox
    Friend WithEvents GBDisk2Info As System.Windows.Forms.GroupBox
    Public WithEvents LBDisk2 As System.Windows.Forms.ListBox
    Friend WithEvents CBDisk2 As System.Windows.Forms.ComboBox
    Friend WithEvents ImageProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents lblImageStatus As System.Windows.Forms.Label
    Friend WithEvents PanelImageInProgress As System.Windows.Forms.Panel
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' In an Infragistics tab control, controls on the UltraTabSharedControlsPage show on every
    ''' tab, while each UltraTabPageControl holds the controls of a single tab.
    ''' </summary>
    Friend WithEvents UTControlFile1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LBFile1BookMarks As System.Windows.Forms.ListBox
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents UTControlFile2 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LBFile2BookMarks As System.Windows.Forms.ListBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents grpDisk1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk1 As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LB1SearchValues As System.Windows.Forms.ListBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LB2SearchValues As System.Windows.Forms.ListBox

    ''' <summary>
    ''' A class-level Dim is Private. These Integer tallies start at zero when the form is created.
    ''' They carry over between runs on the same form instance unless code sets them back to zero,
    ''' so reset them before each run if per-run totals are wanted.
    ''' </summary>
    Dim TotalLockedFiles As Integer
    Dim TotalFilesToSmallToProcess As Integer
    Dim TotalFilesFailedToCompare As Integer
    Dim TotalFilesCopied As Integer
    Dim TotalFilesCompared As Integer
    ''' <summary>
    ''' Arrays and object fields in this block start as Nothing. Indexing drivesList or reading its
    ''' Length before it is filled throws a NullReferenceException.
    ''' </summary>
    Public drivesList() As DiskDrive
    Public ugrDefualtColor As Color
    ''' <summary>
    ''' Const members are fixed at compile time and shared by all instances, so they can be read as
    ''' FilesOpertaion.OffsetSize or FilesOpertaion.AsciiDatatSize without a form object.
    ''' </summary>
    Public Const OffsetSize As Integer = 90
    Public Const AsciiDatatSize As Integer = 70
    ''' <summary>
    ''' Unlike the two constants above, MaxColumns is an ordinary Public field whose start value is
    ''' 16. Any code holding the form can change it at run time, so code that reads it cannot assume
    ''' 16.
    ''' </summary>
    Public MaxColumns As Integer = 16
    ''' <summary>
    ''' Both buffers are Nothing and have no length until code allocates them. Because
    ''' ReadFileData_A takes its buffer ByRef As Byte, callers pass one element such as
    ''' DiskDataBuffer_A(0), and the native code receives that element's address. The array must
    ''' therefore exist before the call.
    ''' </summary>
    Public DiskDataBuffer_A() As Byte
    Public DiskDataBuffer_B() As Byte
    ''' <summary>
    ''' Both bookmark lists are Nothing until created with New, and calling Add or reading Count
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Public File1_BookMarks As List(Of HexEditorBookMarks)
    Public File2_BookMarks As List(Of HexEditorBookMarks)
    ''' <summary>
    ''' These private progress fields start with default values: Integers at zero, Strings at
    ''' Nothing and Booleans at False. As a result, CancelImageRequest and _OperationCancelled read
    ''' as not cancelled until code sets them.
    ''' </summary>
    Private DuplicationProgress As Integer
    Private FileInProgress As String
    Private ShowWizard As Boolean
    Private CurrentFile As Integer
    Private totalFileCount As Integer
    Private CancelImageRequest As Boolean
    Private ProgressPercent As Integer
    Private ProgressStatus As String
    Private _OperationCancelled As Boolean
    ''' <summary>
    ''' SourceDrive and paramters are Public, so other code can assign them on a form instance. Both
    ''' stay Nothing until assigned, so reading their members earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Public SourceDrive As DiskDrive

    Public paramters As DuplicationReq

    'Reads the data of the passed file through the unmanaged EzImage library
    Declare Ansi Function ReadFileData_A Lib "EzImage" (ByVal FileName As String, ByVal VolumeOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer
End Class
