' Declares the designer half of the EzBackupSwap Windows Forms window: the control fields that the
' layout code wires up, some form-level state, five background workers, a timer and one native
' entry point. The constructor runs InitializeComponent before anything else, so the control
' fields are only usable after construction. The controls and workers are WithEvents fields, so
' event handlers bind to them through Handles clauses. Dispose releases the designer's component
' container before the base form tears itself down.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading
Imports SOLROTIA.DataType
Imports EzMsgBox
Imports SOLROTIA.DevCon
Imports EzUtilities
Imports edtFTPnet
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.Updates_Upgardes
#If Not Demo Then
#End If
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is held as a Friend WithEvents field. Friend lets other code in the same
    ''' assembly reach the control directly. WithEvents lets methods of the class subscribe with
    ''' Handles clauses, and VB rewires those handlers whenever the field is reassigned. The fields
    ''' start as Nothing and point at live controls only after the constructor has run
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents SwapExplorerBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelFrimWareUpgrade As System.Windows.Forms.Panel
    Friend WithEvents RbUpgradeFromLocalVolume As System.Windows.Forms.RadioButton
    Friend WithEvents RbUpgrateFromSolrotiaWebSite As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PanelProgressBar As System.Windows.Forms.Panel
    Friend WithEvents LabelTimeLeft As System.Windows.Forms.Label
    Friend WithEvents LabelProgressBarHeader As System.Windows.Forms.Label
    Friend WithEvents LabelProgressScreeenFooter As System.Windows.Forms.Label
    Friend WithEvents UltraProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents PicDownLoadingFrimware As System.Windows.Forms.Panel
    Friend WithEvents PBMovingArrow As System.Windows.Forms.PictureBox
    Friend WithEvents PictureDownLoadTo As System.Windows.Forms.PictureBox
    Friend WithEvents PictureDwonLoadFrom As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Back, cancel and next buttons. Keep these names exactly as spelled, since Handles clauses
    ''' and designer code bind by field name, and renaming one without the other breaks the wiring.
    ''' </summary>
    Friend WithEvents btnDiskManagerNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDiskManagerCancle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDiskManagerBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelRaidDevices As System.Windows.Forms.Panel
    Friend WithEvents PanelDupli As System.Windows.Forms.Panel
    Friend WithEvents Picture_Dupli As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents PanelButtons As System.Windows.Forms.Panel
    Friend WithEvents PanelRotateDrives As System.Windows.Forms.Panel
    Friend WithEvents UGBDisconnecting As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents DisconnectingDriveActivity As System.Windows.Forms.PictureBox
    Friend WithEvents PBPhaseNumber As System.Windows.Forms.PictureBox
    Friend WithEvents PanelRotationSetup As System.Windows.Forms.Panel
    ''' <summary>
    ''' A non-visual data source. Unlike the panels and labels around it, it shows nothing by itself
    ''' and only supplies rows to whatever control is bound to it.
    ''' </summary>
    Friend WithEvents UDSRotaionDrives As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents PanelSwapHardwareProperty As System.Windows.Forms.Panel
    Friend WithEvents LabelReadWriteMode_2 As System.Windows.Forms.Label
    Friend WithEvents LabelReadWriteMode_1 As System.Windows.Forms.Label
    Friend WithEvents LabelMirrorStatus As System.Windows.Forms.Label
    Friend WithEvents LabelChannel2Info As System.Windows.Forms.Label
    Friend WithEvents LabelChannel1Info As System.Windows.Forms.Label
    Friend WithEvents LabelArrayStatus As System.Windows.Forms.Label
    Friend WithEvents LabelArrayType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab control whose page controls follow. Controls placed on the shared controls page appear
    ''' on every tab rather than on a single page.
    ''' </summary>
    Friend WithEvents UltraTabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabBuzzerControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabStartupControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabGeneralControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Lable_DIPSWITCH As System.Windows.Forms.Label
    Friend WithEvents lblInterrface_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTransferMode_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents lblFirmwareRevision_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblBackupDriveSerial_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents lblBackupDriveCapacity_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents lblBackupDriveModel_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lable36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblFPGARevision_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents lblIsSecurityEnabled As System.Windows.Forms.Label
    Friend WithEvents lblIsSecuirtySupported As System.Windows.Forms.Label
    Friend WithEvents lblType_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber_MIVEZO As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LblLedColor As System.Windows.Forms.Label
    Friend WithEvents LblKeyLockPosition As System.Windows.Forms.Label
    Friend WithEvents LblDispSwitchStates As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TBDriveRotationInfo As System.Windows.Forms.TextBox
    Friend WithEvents PanelSecuritySetting As System.Windows.Forms.Panel
    Friend WithEvents labelSecurityHader As System.Windows.Forms.Label
    Friend WithEvents TBSecurityDescription As System.Windows.Forms.TextBox
    Friend WithEvents TBUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents UltraCalendarRotation As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TBRetypeUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents PBRotationeditor As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PBFiremwareUpgarde As System.Windows.Forms.PictureBox
    Friend WithEvents LbRotation_Disconnect As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip only appears when some control's ContextMenuStrip property points at it
    ''' or when code calls Show. Declaring it here does not attach it to anything.
    ''' </summary>
    Friend WithEvents Downgrade As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ugrRotationDrives As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TBRottionNotes As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewRotationButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveRotationListButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelSecurityPassword As System.Windows.Forms.Panel
    Friend WithEvents PanelSecurityOptions As System.Windows.Forms.Panel
    Friend WithEvents osSecurityOptions As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents InvalidRetypeUserPassword As System.Windows.Forms.Label
    Friend WithEvents InvalidUserPassword As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PanelDiskLayOut As System.Windows.Forms.Panel
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents LabelKeLock As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents LabelDriveStatus As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents LabelLed As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents ToolStripEjectDrive As System.Windows.Forms.ToolStripButton
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TBRotationSteps As System.Windows.Forms.TextBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripLoadDrive As System.Windows.Forms.ToolStripButton
    Friend WithEvents PBGetFileLocation As System.Windows.Forms.PictureBox
    Friend WithEvents PanelATAInfo As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Declared with no bounds, so it stays Nothing until some code assigns an array. Readers must
    ''' check for Nothing before using Length or an index.
    ''' </summary>
    Public drivesList() As DiskDrive
    ''' <summary>
    ''' Both value lists are created together with the form. They therefore exist, empty, before any
    ''' code fills them and can be added to without a null check.
    ''' </summary>
    Private FrequencyValues As New Infragistics.Win.ValueList
    Private Days As New Infragistics.Win.ValueList
    ''' <summary>
    ''' Typed as DayDriveRotation from the SOLROTIA data types and left at that type's default until
    ''' something assigns it.
    ''' </summary>
    Private DefualtRotation As DataTypes.DayDriveRotation
    Private CurrentGroup As String
    ''' <summary>
    ''' Both password strings start as empty strings rather than Nothing. Length checks and
    ''' comparisons can therefore run on them before the user has typed anything.
    ''' </summary>
    Private UserPassword As String = ""
    Private ReTypeUserPassword As String = ""
    ''' <summary>
    ''' A Windows Forms timer, so its Tick event runs on the UI thread and may touch controls
    ''' directly. It is not declared WithEvents, so a handler must be attached with AddHandler, and
    ''' the timer does nothing until it is started.
    ''' </summary>
    Private SwapMonitor As New System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch controls. ProgressChanged and
    ''' RunWorkerCompleted return to the UI thread when RunWorkerAsync was called from it. Calling
    ''' RunWorkerAsync again while IsBusy is still True throws InvalidOperationException, so each
    ''' worker can run only one job at a time.
    ''' </summary>
    Private WithEvents SwapWorker As New BackgroundWorker
    Private WithEvents EzSwapCommandWorker As New BackgroundWorker
    ''' <summary>
    ''' VB array sizes give the upper index, not the count. CommandPack(16) therefore holds 17
    ''' bytes, indexes 0 to 16, and Buffer(1024) holds 1025 bytes, indexes 0 to 1024. Code that
    ''' sizes a transfer from Length gets 17 and 1025, not 16 and 1024.
    ''' </summary>
    Public CommandPack(16) As Byte
    Public Buffer(1024) As Byte
    Public SwapStatus As Integer
    ''' <summary>
    ''' These two workers are public. Code outside the form can therefore start or cancel them and
    ''' add its own handlers alongside the form's Handles clauses.
    ''' </summary>
    Public WithEvents upgradeFirmware As New BackgroundWorker
    Public WithEvents DownLoadFile As New BackgroundWorker
    Public PortNumber As String
    Public AllowFormClsing As Boolean = True
    Private WithEvents DevConWorker As New BackgroundWorker

    ''' <summary>
    ''' Declare Ansi marshals DeviceName as an ANSI character string, and because it is ByRef the
    ''' native side can hand back a changed string. DD4Information is also ByRef, so the native
    ''' function receives the address of one Byte; when an array element is passed, it gets that
    ''' element's address. Volume is passed by value. The Integer result comes straight from the
    ''' EzImage library, which must be findable on the DLL search path, or the first call throws
    ''' DllNotFoundException.
    ''' </summary>
    Public Declare Ansi Function IsThatDD4Device_A Lib "EzImage" (ByRef DeviceName As String, ByRef DD4Information As Byte, ByVal Volume As Byte) As Integer

    ''' <summary>
    ''' Builds the form by running InitializeComponent, where the Windows Forms designer creates and
    ''' lays out the controls held in the fields above. Any code that touches those fields must run
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form dispose still runs even if releasing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose, when disposing is True.
            ' On the finalizer path, other managed objects may already have been collected, so
            ' they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
        ' Runs after the base call, on both the disposing path and the finalizer path. It tells
        ' the runtime not to run this object's finalizer.
        GC.SuppressFinalize(Me)
    End Sub

End Class

#If Not Demo Then
#End If
