' Designer half of a Windows Forms window for managing product updates and upgrades. It declares
' the window's controls and builds several working folder paths from the UpdatesRoot setting. It
' holds lists for file comparison results and exclusion rules, a single release version and a list
' of them, and background workers for uploading, copying and deleting. It also declares a shell32
' import for reading file information. The constructor builds the controls, and Dispose releases
' the component container before the base form.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports EzUtilities.Updates
Imports EZBackupUpdates.EditorsUtilities.Editors_StringsValidation
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and Friend
    ''' exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelFtpLocation As System.Windows.Forms.Label
    Friend WithEvents LabelFileNumber As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents UltraProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents LblUpdateFile As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFTPUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CreateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntermidiedateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareVersionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadupgradeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBCompare As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSource As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents GBButons As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents UpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelSelectUpgaedeFile As System.Windows.Forms.Label
    Friend WithEvents UTreeFTPUpdates As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents GBVersionConflict As GroupBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TBModifiedFile As TextBox
    Friend WithEvents CreateupgradeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpgradesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Label22 As Label
    Friend WithEvents TBBuildNumber As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TBPrviousBuild As TextBox
    Friend WithEvents ViewToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ModifyUpdateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReleasedVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IntermediateVersionToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Each path is joined to UpdatesRoot with no separator added, so the setting must end with a
    ''' backslash: "D:\Root\" gives "D:\Root\Intermediate Files\Files\". LocalUpdatePath alone has
    ''' no trailing backslash. The paths are computed once per instance, so later changes to the
    ''' setting do not reach an open form.
    ''' </summary>
    Public LocalUpdatePath As String = My.Settings.UpdatesRoot & "Program Files\SOLROTIA\EzBackup 5.0"
    Public IntermidiatePath As String = My.Settings.UpdatesRoot & "Intermediate Files\Files\"
    Public ModifiedPath As String = My.Settings.UpdatesRoot & "Modified Files\Files\"
    Public UpdatesPath As String = My.Settings.UpdatesRoot & "EzBackup 5.0\Updates\"
    Public UpgradePath As String = My.Settings.UpdatesRoot & "EzBackup 5.0\Upgrades\"
    ''' <summary>
    ''' Holds only a file name, so the folder it is read from must be supplied separately.
    ''' </summary>
    Public UpgradeFilePointer As String = "EzBackup_Upgrade_Version.txt"

    ''' <summary>
    ''' These exclusion list names carry no directory and are constants shared by every instance.
    ''' </summary>
    Public Const ExcludesDirectoriesList As String = "Exclude_Directoies.dat"
    Public Const ExcludesSpecificFilesList As String = "Exclude_Specific_Files.dat"
    Public Const ExcludesFilesExtension As String = "Exclude_Files_Extension.dat"

    ''' <summary>
    ''' Untyped ArrayLists hold Object, so readers must cast what they take out. Each starts empty
    ''' for every new form.
    ''' </summary>
    Dim NextVersionMissingFiles As New ArrayList
    Dim PriviousVersionMissingFiles As New ArrayList
    Dim UnMatchedversionFiles As New ArrayList
    Dim UnMatchedSizeFiles As New ArrayList
    Dim UnMatchedCreationtimeStampFiles As New ArrayList
    Dim UnMatchedModifiedTimeStampFiles As New ArrayList
    Dim ExculdeFilesList As New ArrayList

    Dim Versions As New List(Of ReleaseVersions)

    Public DirectoriesExclutionList As New List(Of String)
    Public FilesExclutionList As New List(Of String)
    Public FilesExtentionExclutionList As New List(Of String)
    Public ExcludeFilesToBeRemoved As New List(Of String)

    ''' <summary>
    ''' A single version record kept apart from the private Versions list above.
    ''' </summary>
    Public Version As New ReleaseVersions

    ''' <summary>
    ''' SHGFI_ICON is the 0x100 flag and is combined with Or. SHGFI_SMALLICON (1) switches to the
    ''' small icon, while SHGFI_LARGEICON is 0 and adds nothing.
    ''' </summary>
    Public Const SHGFI_ICON As UInt32 = 256
    Public Const SHGFI_LARGEICON As UInt32 = 0
    Public Const SHGFI_SMALLICON As UInt32 = 1

    ''' <summary>
    ''' These Shared workers are one per class, not per form, and stay Nothing until assigned.
    ''' Copy_Folder is per instance and created with the form.
    ''' </summary>
    Friend Shared WithEvents UpLoadFile As System.ComponentModel.BackgroundWorker
    Private WithEvents Copy_Folder As New System.ComponentModel.BackgroundWorker
    Friend Shared WithEvents DeleteFiles As System.ComponentModel.BackgroundWorker
    Friend Shared WithEvents CopyFiles As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' ExactSpelling stops the runtime from probing A or W suffixed names, and CharSet Ansi
    ''' marshals the path as ANSI. VBByRefStr copies any change the callee makes back into pszPath.
    ''' cbSizeFileInfo should be the marshalled size of SHFileInfo, and SetLastError makes
    ''' Marshal.GetLastWin32Error meaningful after a zero return.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("shell32.dll", EntryPoint:="SHGetFileInfo", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Public Shared Function SHGetFileInfo(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef pszPath As String, ByVal dwAttributes As UInt32, ByRef psfi As SHFileInfo, ByVal cbSizeFileInfo As UInt32, ByVal uFlags As UInt32) As IntPtr
    End Function

    ''' <summary>
    ''' Builds and lays out the controls before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the container throws.
        ' Managed components are released only when disposing is True, not on the finalizer path.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
