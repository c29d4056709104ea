Imports SOLROTIA.DataType
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.IO.FileStream
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32.RegistryKey
Imports System.Drawing.Printing
Imports System.Windows.Forms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles-bound handlers to that
    ''' instance and detaches them from the old one. The assignment does not dispose the old
    ''' control.
    ''' </summary>
    Friend WithEvents PDFcontrol As AxAcroPDFLib.AxAcroPDF
    ''' <summary>
    ''' The same WithEvents rule applies here: reassigning the form rebinds its handlers but leaves
    ''' the previous form undisposed.
    ''' </summary>
    Friend WithEvents PDF_Form As Form

#End Region

    Public HelpTopicPath As String

#Region "Documet Links"

    'http://www.programmersheaven.com/mb/windevelopment/340309/343897/a-hex-viewer-for-a-formbr/?S=JAPPPKGJ

    'http://www.codeproject.com/KB/vb/FileEditor.aspx
    Public Const HexEditor_v1_Manual As String = "HexEditor_v1_Manual.pdf"
    ''' <summary>
    ''' Public Const values are copied into every caller at compile time, so another assembly using
    ''' these keeps the old text until it is rebuilt.
    ''' </summary>
    Public Const ADOBE_READER_DOWNLOAD As String = "http://www.adobe.com/products/acrobat/readstep2.html"


    'No other file to be added since the main site will open by default
    Public Const VELDETIA_WEBSITE As String = "http://www.partner.example"

#End Region

    Public BookMarks As String
    Public RequestedFunction As String

#Region "Hex Editor Form Controls Definitions"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These declarations belong to the Windows Forms designer, and hand edits here may be
    ''' overwritten when it regenerates the form.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhysicalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogicalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAsText As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDuplicationReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpBackupHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents PnlDeviceInfo As System.Windows.Forms.Panel
    Friend WithEvents GoToAddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' GoToAddressToolStripMenuItem and GoToAdrressToolStripMenuItem are two separate items. The
    ''' spelling is all that keeps their names apart, so renaming one to match the other gives a
    ''' duplicate declaration.
    ''' </summary>
    Friend WithEvents GoToAdrressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValueToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StringToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ugrHexEditor As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UDHextData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSHexDataMain As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents lblAsciiColumnSeparatot As System.Windows.Forms.Label
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecentFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSizeToViewStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolViewBytes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolViewWords As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolViewLongs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolViewQuads As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSectorvsCluster As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UDSDeviceInfo As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents TypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClusterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File_ButtonGoToLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RawDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalyzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoldersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisksToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileByFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileByFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VHDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EreaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UDSPrefernces As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents PreferncesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents UTControlMain As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LBBookMarks As System.Windows.Forms.ListBox
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LBSearchValues As System.Windows.Forms.ListBox
    Friend WithEvents LBChecksums As System.Windows.Forms.ListBox

#End Region

#Region "Hex View Variables"

    ''' <summary>
    ''' Integer tops out at 2,147,483,647, just under 2 GiB. Positions past that on a disk or volume
    ''' fit only in DiskOffset. With default overflow checking, converting a larger DiskOffset into
    ''' this field throws OverflowException instead of wrapping.
    ''' </summary>
    Public Offset As Integer
    Public Columns As Integer
    Public MaxColumns As Integer = 16
    Public Length As Integer
    Public DataToView As String
    Public AsciiData As String
    Public OffsetString As String
    Public OffsetLineSize As Integer
    Public DataLineSize As Integer
    Public AsciiLineSize As Integer
    ''' <summary>
    ''' The array field starts as Nothing, so check it before reading Length or looping. A list that
    ''' was never filled and a list with no drives are different states.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    ''' <summary>
    ''' The native reads take the buffer as ByRef Byte, so callers pass DiskDataBuffer(0) and the
    ''' native side gets only a pointer to that element plus the size argument. The array must hold
    ''' at least size bytes at every call. It is Nothing until allocated, so indexing it before then
    ''' throws.
    ''' </summary>
    Public DiskDataBuffer() As Byte
    ''' <summary>
    ''' ULong cannot go negative. Stepping back one 512-byte block from offset 0 computes 0 - 512,
    ''' which throws OverflowException under default checking rather than giving -512.
    ''' </summary>
    Public DiskOffset As ULong
    Public StandAloneApplication As Boolean
    ''' <summary>
    ''' This is a Color structure, so until it is assigned it equals Color.Empty.
    ''' </summary>
    Public ugrDefualtColor As System.Drawing.Color
    Public Const OffsetSize As Integer = 100
    Public Const AsciiDatatSize As Integer = 120
    Private origWidth As Integer
    Private origHeight As Integer
    Private ctrlWidth As Integer
    Private ctrlHeight As Integer
    ''' <summary>
    ''' The ArrayList is Nothing until created. Items come back as Object and need a cast before
    ''' use.
    ''' </summary>
    Private controlarray As New System.Collections.ArrayList
    Public CheckSumBlock As Boolean

#End Region

#Region "Native Data Access"

    ''' <summary>
    ''' Declare without a charset keyword marshals DeviceName as an ANSI string, so characters
    ''' outside the system code page do not survive. The library is loaded on the first call, not
    ''' when the form loads; if it cannot be found, that call throws DllNotFoundException.
    ''' </summary>
    Public Declare Function ReadDiskData Lib "EzImage" (ByVal DeviceName As String, ByVal DiskOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer

    ''' <summary>
    ''' Same shape as ReadDiskData: an ANSI name, a 64-bit unsigned offset, a pointer to the first
    ''' buffer byte, and a 32-bit unsigned count. The count must never exceed DiskDataBuffer.Length.
    ''' </summary>
    Public Declare Function ReadVolumeData Lib "EzImage" (ByVal VolumeName As String, ByVal VolumeOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer

    ''' <summary>
    ''' Same shape and the same buffer rule as the two reads above. The size is a byte count, not a
    ''' block count.
    ''' </summary>
    Public Declare Function ReadFileData_A Lib "EzImage" (ByVal FileName As String, ByVal VolumeOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer

#End Region

End Class
