Imports SOLROTIA.DataType.DataTypes
Imports EzUtilities.Utilities
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Partial Public Class DiskManagerWizard
    Inherits Form

    Public VolumeInfo As EzUtilities.Utilities.Volume
    Public ShowCurrentDiskProperties As Boolean = False
    Public DiskMapControl As System.Windows.Forms.Control


#Region " Sizing the left volume "

    Private _LeftVolumeBaseWidth As Integer
    Private _RightVolumeBaseWidth As Integer

#End Region


#Region " Costants "

    ''' <summary>
    ''' Fixed at 14 for every instance; as a Const its value is compiled into each place it is used.
    ''' </summary>
    Const VOLUME_HEADER_HEIGHT As Integer = 14

    ''' <summary>
    ''' Both group-box layout values are compile-time constants, 20 and 43, shared by all instances.
    ''' </summary>
    Const DISK_GROUPBOX_SPACING As Integer = 20
    Const DISK_GROUPBOX_X As Integer = 43

#End Region

#Region " Computer struct "

    Private _RequiresReboot As Boolean
    Private _VolumeSizeAdditionMB As Double
    Private _SelectedTargetDrive As String
    Public volumeSizeAdditionMB As Long

    Private _LeftVolumeLabel As UltraLabel
    Private _RightVolumeLabel As UltraLabel
    Private _RightVolumeBasePoint As System.Drawing.Point

#End Region

    Private _TempDisk As SOLROTIA.DataType.DiskDrive
    Private _SourceVolume As EzUtilities.Utilities.Volume

    Private _PendingMoveOperation As DiskManagerWizard.MoveVolumeOperation

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until something assigns it.
    ''' </summary>
    Private _DiskGroupBoxes() As DiskGroupBox
    ''' <summary>
    ''' Starts as Nothing, so any reader of it must handle the case where no partition operation is
    ''' set.
    ''' </summary>
    Private _CurrentPartitionOperation As PartitionManagerOperation = Nothing

    ''' <summary>
    ''' Created by a field initializer, so each wizard owns its own tooltip manager before the
    ''' constructor body runs.
    ''' </summary>
    Public ToolTipManager As New Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    ''' <summary>
    ''' Also Nothing until assigned, because no array is created here.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
    ''' <summary>
    ''' Built per instance at construction, so it is not Nothing unless a caller replaces it.
    ''' </summary>
    Public HPACommand As New SOLROTIA.DataType.DataTypes.HostProtectArea

    ''' <summary>
    ''' InitializeComponent creates every designer control, so any code that touches those controls
    ''' must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
