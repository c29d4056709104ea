Imports SOLROTIA.Update
Imports EzUtilities
Imports AutoPlay
Imports EzBase.Helper_Modules.EzLog
Imports System.IO
Imports SOLROTIA.Win32.WinAPI_GenStructures

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    'Required for Windows Form Designer support
    Private components As System.ComponentModel.IContainer
    Friend WithEvents picCopyDrive As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents picManagePartitions As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents cmbVersionComponents As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCopyDriveConfirmation As System.Windows.Forms.Panel
    Friend WithEvents btnCopyDriveYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCopyDriveNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblCopyDriveConfirmation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblArrow As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlPromptToProceed As System.Windows.Forms.Panel
    Friend WithEvents btnPromptToProceedNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPromptToProceedYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPromptToProceed As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlManagePartitionsConfirmation As System.Windows.Forms.Panel
    Friend WithEvents btnManagePartitionsNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnManagePartitionsYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblManagePartitionsConfirmation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents picSendLogs As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents lblSendLogs As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyDriveGroup2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyDriveGroup3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Ticks are raised on the UI thread, the same as DraggingTimer.
    ''' </summary>
    Friend WithEvents MessageQueueTimer As System.Windows.Forms.Timer
    Friend WithEvents btnCheckForUpdates As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblCopyDriveConfirmationBack As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyDriveGroupStep1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyDriveGroupStep2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCopyDriveGroupStep3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPictureBox1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlConfirmCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancelNo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancelYes As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblConfirmCancel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlProgressBox As System.Windows.Forms.Panel
    Friend WithEvents btnConvertToNTFS As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBEnableEzImageDllLogs As System.Windows.Forms.CheckBox
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents btnCreateNewPartition As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnMoveVolumeToTheLeft As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnMoveVolumeToTheRight As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TBFileInProgress As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPictureBox2 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents BtnBootEditor As Infragistics.Win.Misc.UltraButton

    'member variable used to hold the event notify message to be registered (Constant)
    Private _QueryCancelAutoPlay As Integer

#End Region

#Region " Constants and Variables "

    ''' <summary>
    ''' This is a relative subkey path with no hive. It is opened under whichever root key the
    ''' caller picks.
    ''' </summary>
    Private Const EZMIGRATION_KEY As String = "Software\SOLROTIA\EzMigration"
    Private Const EZREGISTRATION_VALUE As String = "EzRegistration"

    ''' <summary>
    ''' An open RegistryKey holds a native handle until it is closed or disposed.
    ''' </summary>
    Dim key As Microsoft.Win32.RegistryKey
    Dim Registeration As Microsoft.Win32.RegistryKey
    Public FormSize As System.Drawing.Size
    Private _ButtonStateHelper As ButtonStateHelper
    Private _CurrentPanel As Panel

    Public SystemPath As String
    ''' <summary>
    ''' BackgroundWorker that imaging is performed on.
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents EzFileCopy As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' At class level, Dim declares a Private field.
    ''' </summary>
    Dim DuplicationProgress As Integer
    Dim FileInProgress As String
    Dim ShowWizard As Boolean
    Dim CurrentFile As Integer
    Dim totalFileCount As Integer

#End Region

#Region "Partition Manager Control Properties and Methods"

    Private GlobalsourceVolumeLabel As Infragistics.Win.Misc.UltraLabel
    Private Const SYSTEM_DRIVE_TAG As String = "SystemDrive"
    Private Const NO_VOLUMES_ON_DISK As String = "No volumes on this drive."


    ''' <summary>
    ''' This is a separate field from _VolumeSizeAdditionMB, which is a Double. The names differ by
    ''' the leading underscore, so they do not alias each other despite VB being case-insensitive.
    ''' </summary>
    Public volumeSizeAdditionMB As Long
    Private Const ADOBE_READER_DOWNLOAD As String = "http://www.adobe.com/products/acrobat/readstep2.html"
    Private Const BRIRELIA_WEBSITE As String = "http://www.product-site.example"


    ''' <summary>
    ''' Base width of the left volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _LeftVolumeBaseWidth As Integer

    ''' <summary>
    ''' Base width of the right volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RightVolumeBaseWidth As Integer

    ''' <summary>
    ''' Flags the application that a reboot is required.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RequiresReboot As Boolean

    ''' <summary>
    ''' Size that the left volume will be increased or decreased by.
    ''' </summary>
    ''' <remarks></remarks>
    Private _VolumeSizeAdditionMB As Double

    ''' <summary>
    ''' Temporary object that maintains the selected target drive when an error occurs during the Partition Manager operation. 
    ''' </summary>
    ''' <remarks></remarks>
    Private _SelectedTargetDrive As String

    ''' <summary>
    ''' Base location of the right volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RightVolumeBasePoint As System.Drawing.Point

    ''' <summary>
    ''' Base location of the left volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _LeftVolumeBasePoint As System.Drawing.Point

    ''' <summary>
    ''' Label of the left volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _LeftVolumeLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Label of the right volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RightVolumeLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Text parent to the right volume, the target area for a cluster move.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RightVolumeHeader As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Scroll percentage label, also possesses the percentage of contiguous range to be moved.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ScrollVolumeLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Text parent to the Scroll label.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ScrollHeaderLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Text parent to the left volume, the source area for a cluster move.
    ''' </summary>
    ''' <remarks></remarks>
    Private _LeftVolumeHeader As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Text parent to the Right label.
    ''' </summary>
    ''' <remarks></remarks>
    Private _RightHeaderLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' ReqVolume Header label.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ReqVolumeHeader As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Requested volume label (non-interactive).
    ''' </summary>
    ''' <remarks></remarks>
    Private _ReqVolumeLabel As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Base width of the requested volume.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ReqVolumeBaseWidth As Integer

    ''' <summary>
    ''' Location of the requested volume label.
    ''' </summary>
    ''' <remarks></remarks>
    Private _ReqVolumeBasePoint As System.Drawing.Point

#End Region

#Region "Disk Layout Members"

    ''' <summary>
    ''' These prefixes match the designer controls grpDisk0, grpContainerDisk0, picDisk0 and
    ''' pnlLayoutDisk0 with the disk number removed. Keep them in step if those controls are
    ''' renamed.
    ''' </summary>
    Private Const DISK_GROUPBOX_NAME As String = "grpDisk"
    Private Const DISK_CONTAINER_NAME As String = "grpContainerDisk"
    Private Const DISK_IMAGE_NAME As String = "picDisk"
    Private Const DISK_LAYOUT_NAME As String = "pnlLayoutDisk"
    Private Const VOLUME_LABEL_NAME As String = "lblVolume"
    Private Const VOLUME_HEADER_NAME As String = "lblHeader"
    Const DISK_GROUPBOX_X As Integer = 43

#End Region


#Region "Constants and Variables"

    Private _OperationCancelled As Boolean
    Private Const DEFAULT_AD = "videos/EzMigration_Ad.wmv"

    Private _CurrentOperation As EzMigration.MainWindow.Operation
    Private _PreviousAdPlayState As WMPLib.WMPPlayState

    ' EzImage Utility Interop

    Public Declare Function GetCurrentProcess Lib "kernel32.dll" () As IntPtr

    ''' <summary>
    ''' The alias binds to the ANSI entry point. For the same string, Windows returns the same
    ''' message id in every process, in the range 0xC000 to 0xFFFF. It returns zero on failure.
    ''' </summary>
    Private Declare Function RegisterWindowMessage Lib "user32" Alias "RegisterWindowMessageA" (ByVal lpString As String) As Integer

#End Region

#Region "Partition Manager Variables"

    ''' <summary>
    ''' Pending operation to be executed on success of a confirmation dialog.
    ''' </summary>
    ''' <remarks></remarks>
    Private _TempDisk As EzMigration.Utilities.DiskDrive

    ''' <summary>
    ''' Stores a volume that has a pending operation.
    ''' </summary>
    ''' <remarks></remarks>
    Private _SourceVolume As Utilities.Volume

    Private _PendingMoveOperation As Utilities.MoveVolumeOperation

    Private _DiskGroupBoxes() As DiskGroupBox
    Private _CurrentPartitionOperation As PartitionManagerOperation

#End Region

#Region " EzImage Interop "

    ' EzImage Imports

    Public Declare Function InstallInf Lib "EzDriverInstaller.dll" (ByVal InfPath As String) As Integer

    ''' <summary>
    ''' A Declare with no Ansi, Unicode or Auto modifier marshals every String as ANSI. It uses the
    ''' Windows platform calling convention and sets SetLastError, so Marshal.GetLastWin32Error is
    ''' valid right after a call. This applies to every EzImage declaration below.
    ''' </summary>
    Public Declare Function DLEdit Lib "EzImage" (ByVal command As Byte, ByVal DriveLetter As String, ByVal DeviceName As String) As Integer

    ''' <summary>
    ''' ByRef UInt32 hands the library a pointer to a 32-bit value rather than the value itself.
    ''' </summary>
    Public Declare Function ModifyDiskSignature Lib "EzImage" (ByVal DevicePath As String, ByRef NewSignature As UInt32) As Integer

    Public Declare Function ModifyGPTDiskId Lib "EzImage" (ByVal DevicePath As String, ByRef NewSignature As UInt32) As Integer

    Public Declare Function SetEzMigrationEyncription_B Lib "EzImage" (ByVal DevicePath As String, ByVal BootSecoorSize As UInt32) As Integer

    ''' <summary>
    ''' ByRef Byte passes the address of one byte. Any larger buffer can only reach the library by
    ''' passing its first element.
    ''' </summary>
    Public Declare Function DisableEzMigrationTargetDevice_A Lib "EzImage" (ByVal DevicePath As String, ByVal BootSecoorSize As UInt32, ByRef BootSectorInfo As Byte) As Integer

    ''' <summary>
    ''' This takes the same device path and sector size pair as the neighbouring boot sector calls,
    ''' but it has no buffer argument.
    ''' </summary>
    Public Declare Function EraseDeviceBootSector_A Lib "EzImage" (ByVal DevicePath As String, ByVal BootSecoorSize As UInt32) As Integer

    Public Declare Function EnableEzMigrationTargetDevice Lib "EzImage" (ByVal DevicePath As String, ByVal BootSecoorSize As UInt32, ByRef BootSectorInfo As Byte) As Integer

    Public Declare Function WipBootSector Lib "EzImage" (ByVal DevicePath As String) As Integer

    ''' <summary>
    ''' "EzImage.dll" and "EzImage" name the same module. The loader appends .dll when no extension
    ''' is given, so all of these declarations share one loaded copy of the library.
    ''' </summary>
    Public Declare Function CloseAllHandles Lib "EzImage.dll" () As Integer

    Public Declare Function CloseAllSignaturesHandles Lib "EzImage.dll" () As Integer

    Public Declare Function SetLogFilePath Lib "EzImage.dll" (ByVal Path As String) As Integer

    ''' <summary>
    ''' The two flags are passed as single bytes by value, not as Boolean. The library sees whatever
    ''' byte value the caller supplies.
    ''' </summary>
    Public Declare Function SetLoggingOptions Lib "EzImage.dll" (ByVal LogData As Byte, ByVal LogErrors As Byte) As Integer

    ''' <summary>
    ''' The source and target sector sizes are passed separately, so the two disks are not assumed
    ''' to share one size.
    ''' </summary>
    Public Declare Function DuplicatePartionInfo Lib "EzImage.dll" (ByVal SourceDevicePath As String, ByVal TargetDevicePath As String, ByVal Source_BytePerSector As UInt32, ByVal Target_BytePerSector As UInt32) As Integer

    ''' <summary>
    ''' The marshaler keeps the callback delegate alive only for the duration of the call. If the
    ''' library keeps the pointer after returning, the caller must hold its own reference to the
    ''' delegate, or it may be collected while still in use.
    ''' </summary>
    Public Declare Function DuplicateDiskData_A Lib "EzImage" (ByRef Reqest As Byte, ByVal callback As ImagingProgressCallback, ByVal source As String, ByVal destination As String) As Integer

    ''' <summary>
    ''' The Guid is passed by value as a 16-byte structure, after the same arguments as
    ''' DuplicateDiskData_A.
    ''' </summary>
    Public Declare Function DuplicateDiskData_B Lib "EzImage" (ByRef Reqest As Byte, ByVal callback As ImagingProgressCallback, ByVal source As String, ByVal destination As String, ByVal guid As Guid) As Integer

#End Region

End Class
