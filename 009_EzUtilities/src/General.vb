' Declares the General form's controls, state fields and native entry points. The form's layout
' and event handlers live in other parts of this partial class. The fields are a menu strip and
' its items, plus several group boxes holding list boxes, combo boxes, check boxes, buttons and
' labels. Every control is a WithEvents field, so handlers elsewhere can bind to it with Handles
' clauses. The form also exposes a public drive array and three external functions declared
' against native libraries.
Imports System
Imports System.Management
Imports System.Security.Permissions
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom
Imports System.Resources
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports SOLROTIA.Win32
Imports System.Xml.XPath
Imports System.Xml.Xsl

Imports SOLROTIA.DataType


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class General
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can hold designer-added
    ''' components. It stays Nothing until something assigns it, so code that disposes through it
    ''' must test for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control reachable from other code in the same assembly. WithEvents means
    ''' that reassigning the field detaches Handles-bound handlers from the old control and attaches
    ''' them to the new one, and setting it to Nothing leaves them detached.
    ''' </summary>
    Friend WithEvents PanelGeneralItems As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FunctionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileDuplicatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesCompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog returns DialogResult.Cancel when the user closes without choosing, so callers
    ''' should check the result before trusting FileName.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EditorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesDuplicatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockFillesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockFilesEdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Any controls parented to a GroupBox such as this one are hidden or disabled along with it.
    ''' Toggling the box is enough to switch a whole set of inputs.
    ''' </summary>
    Friend WithEvents GBUtilityWizard As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is chosen, so handlers reading the selection must guard
    ''' that case before indexing Items.
    ''' </summary>
    Friend WithEvents LBUtilityFunctions As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Six buttons in this form use the Infragistics UltraButton type rather than the standard
    ''' Button, so this class needs that library's Misc assembly referenced to compile.
    ''' </summary>
    Friend WithEvents ButtonSelectUtilityFunction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SkipedFilesEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBLockFileEditor As System.Windows.Forms.GroupBox
    Friend WithEvents CBCompare As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents UBStartCopy As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' A ComboBox accepts typed text unless its DropDownStyle is DropDownList. Code reading Text
    ''' rather than SelectedItem may therefore receive a value that is not among the listed items.
    ''' </summary>
    Friend WithEvents CbNewFileName As System.Windows.Forms.ComboBox
    Friend WithEvents CBFileToDuplicate As System.Windows.Forms.ComboBox
    Friend WithEvents GBFileDuplicator As System.Windows.Forms.GroupBox
    Friend WithEvents ListBoxFailedFiles As System.Windows.Forms.ListBox
    Friend WithEvents LabelToSmallToProcess As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelTotalLockedFiles As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelTotalFailedToCompare As System.Windows.Forms.Label
    Friend WithEvents LabelTotalFailedToDuplicate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelTotalFileFaile As System.Windows.Forms.Label
    Friend WithEvents LabelTotalFiles As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labelTragetFile As System.Windows.Forms.Label
    Friend WithEvents LabelCurrentFunction As System.Windows.Forms.Label
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UBDuplicate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBBackupVolume As System.Windows.Forms.ComboBox
    Friend WithEvents CBSourceVolume As System.Windows.Forms.ComboBox
    Friend WithEvents UBCompare As Infragistics.Win.Misc.UltraButton
    Friend WithEvents VolumeCompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBOverWrite As System.Windows.Forms.CheckBox
    Friend WithEvents CBPageFile As System.Windows.Forms.CheckBox
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelPhaseNumber As System.Windows.Forms.Label
    Friend WithEvents ConfigurationFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBConfigurationFile As System.Windows.Forms.GroupBox
    Friend WithEvents LBConfigurationDrive As System.Windows.Forms.ListBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LBConfigurationItems As System.Windows.Forms.ListBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CBConfigurationFile As System.Windows.Forms.ComboBox
    Friend WithEvents GBSkipedFilesEditor As System.Windows.Forms.GroupBox

    Friend WithEvents LabelFileToCopy As System.Windows.Forms.Label
    Friend WithEvents LabeOldPath As System.Windows.Forms.Label

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LBSkippedFiles As System.Windows.Forms.ListBox

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents UBSyncronizeFiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBNewPath As System.Windows.Forms.ComboBox
    Friend WithEvents CBFilePath As System.Windows.Forms.ComboBox
    Friend WithEvents CompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectoryPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBFilesCompare As System.Windows.Forms.GroupBox
    Friend WithEvents CBTargetVolume As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFile2 As System.Windows.Forms.Label
    Friend WithEvents LabelFile1 As System.Windows.Forms.Label
    Friend WithEvents UBCompareFiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBFile2 As System.Windows.Forms.ComboBox
    Friend WithEvents CBFile1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents UpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedulingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CCopyAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PassThruToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HexEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiskManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExnendedAttributeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupLocationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DupliDiskmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelHiddenFiles As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BCDEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTotalFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecficFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblFiles As System.Windows.Forms.Label
    Friend WithEvents LabelFilesFound As System.Windows.Forms.Label
    Friend WithEvents DD5ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowStructuresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EzMountFunctionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShwoDrivesListStructureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The trailing 1 keeps this field distinct from BCDEditToolStripMenuItem. Each item raises its
    ''' own events, so a handler bound to one does not fire for the other.
    ''' </summary>
    Friend WithEvents BCDEditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' Starts as Nothing, so any code that reads or plays from it must check for that. While a
    ''' Stream is held here, its underlying handle stays open until it is closed or disposed.
    ''' </summary>
    Private _notifySound As Stream
    ''' <summary>
    ''' Public and not WithEvents, so any code holding the form can replace or edit the array
    ''' directly. Until assigned it is Nothing. Loops over it should use Length or UBound rather
    ''' than a fixed size, since its element count is set by whatever fills it.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive

    ''' <summary>
    ''' One ToolTip component can supply hover text for many controls, with each control's text set
    ''' separately through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Windows networking call that shows the standard dialog for connecting to a network resource;
    ''' hwnd is the owning window and dwType selects the resource kind. It returns 0 on success and
    ''' -1 when the user cancels. Being Private, it can only be called from this class.
    ''' </summary>
    Private Declare Function WNetConnectionDialog Lib "mpr.dll" (ByVal hwnd As Integer, _
                                                  ByVal dwType As Integer) As Integer


    ''' <summary>
    ''' A Declare inside a class is implicitly Shared and, with no access keyword, Public, so other
    ''' code can call it as General.ReadEzWatchExtentedAtribute without a form instance. With no
    ''' Ansi, Unicode or Auto keyword, File is marshalled as an ANSI string. The export must
    ''' therefore take a narrow string, and path characters outside the system code page do not
    ''' survive the call.
    ''' </summary>
    Declare Function ReadEzWatchExtentedAtribute Lib "EzImage" (ByVal File As String) As Integer
    ''' <summary>
    ''' Follows the same access and marshalling rules as the declaration above. The runtime loads
    ''' the EzImage library only on the first call to either function, so a missing DLL raises
    ''' DllNotFoundException at that call rather than when the form is created.
    ''' </summary>
    Declare Function SetEzWatchExtentedAtribute Lib "EzImage" (ByVal File As String) As Integer

End Class
