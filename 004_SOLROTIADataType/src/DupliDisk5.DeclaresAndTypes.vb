' Declares the native entry points in EzImage.dll and EzDupliwin.dll that build and send utility
' command blocks, look up field offsets and move raw disk and flash data. It also defines the
' enums and structures that describe devices, configuration and status. The *MemberOffset
' functions turn a member number from one of the *MemberInfo enums into a byte position, which
' callers use to index raw reply and flash-info buffers. Byte buffers cross to native code as the
' ByRef first element of a managed array, so the callee works on the array in place, and the array
' must be large enough for everything the callee reads or writes.
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports System.IO

Imports System.Management
Imports SOLROTIA.Win32

Partial Public Class DupliDisk5
    ''' <summary>
    ''' DisplayFinalUpgradeStatus calls it with no arguments, so Timeout is 0 and AskUser and Reboot
    ''' are False. A result of 1 is reported to the user as a failed automatic shutdown.
    ''' </summary>
    Public Declare Function ShutdownSystem Lib "EzDupliwin.dll" Alias "SystemReboot" (Optional ByVal Timeout As Integer = 0, Optional ByVal AskUser As Boolean = False, Optional ByVal Reboot As Boolean = False) As Integer

#Region "DupliDisk UtilityDLL Declarations"

    ''' <summary>
    ''' 0x110 = 272. The send routines copy 512 user bytes into the command block starting here, so
    ''' that data occupies block bytes 272 to 783 of the 1025-byte block.
    ''' </summary>
    Public Const SerailPortCommandBufferSize As Integer = &H110
    Public Const SerailPortReciveDataSize As Integer = &H300
    ''' <summary>
    ''' SUCCESS has the same value, 0, as SendDD5CommandStatus.Success; FAILURE is 1.
    ''' </summary>
    Public Const SUCCESS As Integer = 0
    Public Const FAILURE As Integer = 1

    ''' <summary>
    ''' The native side calls back using the Cdecl convention. A delegate passed to
    ''' SendNew_DD4Command or SendNew_DD5Command must stay referenced while native code can still
    ''' call it, because the marshaller's thunk lives only as long as the delegate.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Public Delegate Sub DD4ProgressDelegate(ByVal progress As Integer, ByVal Phase As Byte)

    ''' <summary>
    ''' Each offset function maps a member number, passed as a Byte, to a byte position in a native
    ''' buffer layout. The ones with a Channel argument also take the channel the position is for.
    ''' </summary>
    Public Declare Function GetDupliDiskAdaptersArrayMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function GetDupliDiskChnnelInfoMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function GetDupliDiskPortInfoMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function GetDupliDiskRaidArrayMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte, ByVal Channel As Byte) As Integer
    ''' <summary>
    ''' Callers pass a UtilityMemberInfo value and index the reply buffer with the result. The
    ''' members used are Status, User_Data, CheckSum1, Constant_A5, Command, LastCommand and
    ''' DD5_EraseStatus.
    ''' </summary>
    Public Declare Function GetUtiltyBufferMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function Getmv6192MemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function GenerateDD4CommandBlock Lib "EzImage.dll" (ByVal CommandCode As Byte, ByVal SubCommandCode As Byte, ByRef UserBuffer As Byte) As Integer
    ''' <summary>
    ''' DD5Request receives byte 0 of the caller's small command array, whose bytes 0 to 8 and, for
    ''' flash and upload requests, bytes 9 to 20 carry the request fields. Every caller passes its
    ''' 1025-byte command block in the second position and its user data in the third. Each caller
    ''' then reads bytes 7 to 10 from the second argument, so that is where the generated block is
    ''' taken from.
    ''' </summary>
    Public Declare Function GenerateDD5CommandBlock Lib "EzImage.dll" (ByRef DD5Request As Byte, ByRef UserBuffer As Byte, ByRef CommandBuffer As Byte, _
                                                                       ByVal LinarAddress As Integer, ByVal DataLength As Integer) As Integer

    ''' <summary>
    ''' Takes the volume letter as a Char; UtilityCommand holds the same volume, device, command and
    ''' sub-command values.
    ''' </summary>
    Public Declare Function SendNew_DD4Command Lib "EzImage.dll" (ByVal Volume As Char, _
ByVal DeviceIndex As Byte, _
ByVal CommandCode As Byte, _
ByVal SubCommandCode As Byte, _
ByVal progressCallback As DD4ProgressDelegate, _
ByRef Buffer As Byte) As Integer


    ''' <summary>
    ''' ProcessDD5AtaPortCommand passes command-block byte 16 as CommandBuffer and its user buffer
    ''' as CommandStatus. It then takes the 256-byte reply from the block starting at that same byte
    ''' 16. DevicePath is marshalled as an ANSI string, the default for a Declare without a charset
    ''' modifier.
    ''' </summary>
    Public Declare Function SendNew_DD5Command Lib "EzImage.dll" (ByVal DevicePath As String, ByRef CommandBuffer As Byte, ByRef CommandStatus As Byte, ByVal progressCallback As DD4ProgressDelegate) As Integer


    Public Declare Function ConvertToULongLong Lib "EzImage.dll" (ByVal Byte0 As Byte, ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte, ByVal Byte5 As Byte, ByVal Byte6 As Byte, ByVal Byte7 As Byte) As ULong

    Public Declare Function CopyUlongBufferToByteBuffer Lib "EzImage.dll" (ByRef unit32 As UInteger, ByRef onebyte As Byte, ByVal size As UInteger) As Integer
    Public Declare Function CopyByteBufferToULongBuffer Lib "EzImage.dll" (ByRef onebyte As Byte, ByRef unit32 As UInteger, ByVal size As UInteger) As Integer

    ''' <summary>
    ''' ProcessDD5ResetCommand uses this to send a command block to a USB storage device named by
    ''' path; the _A and Get variants take the same three arguments.
    ''' </summary>
    Public Declare Function SendElteRaCommandBuffer Lib "EzImage.dll" (ByVal DevicePath As String, ByRef Buffer As Byte, ByVal size As UInteger) As Integer
    Public Declare Function GetElteRaCommandBuffer Lib "EzImage.dll" (ByVal DevicePath As String, ByRef Buffer As Byte, ByVal size As UInteger) As Integer

    Public Declare Function SendElteRaCommandBuffer_A Lib "EzImage.dll" (ByVal DevicePath As String, ByRef Buffer As Byte, ByVal size As UInteger) As Integer
    Public Declare Function GetElteRaCommandBuffer_A Lib "EzImage.dll" (ByVal DevicePath As String, ByRef Buffer As Byte, ByVal size As UInteger) As Integer

    ''' <summary>
    ''' These take no device path or index. ProcessDD5UsbPortCommand writes the padded block with
    ''' the first and reads a 1024-byte reply with the second.
    ''' </summary>
    Public Declare Function ElteRaWriteToDevice Lib "EzImage.dll" (ByRef Buffer As Byte, ByVal Size As UInteger) As Integer
    Public Declare Function ElteRaReadFromDevice Lib "EzImage.dll" (ByRef Buffer As Byte, ByVal Size As UInteger) As Integer

    Public Declare Function GetDupliDiskDevicesInfoLength Lib "EzImage.dll" (ByVal Device As Byte) As Integer

    Public Declare Function GetDupliDiskInformation Lib "EzImage.dll" (ByVal Device As Byte, ByRef Buffer As Byte) As Integer
    ''' <summary>
    ''' The StringBuilder is passed as a writable character buffer, so its capacity must cover what
    ''' the native side writes into Value.
    ''' </summary>
    Public Declare Function GetDupliDiskMemberOffset Lib "EzImage.dll" _
                                              (ByVal Unit As Byte, ByVal MemberOffset As Byte, ByVal Value As StringBuilder) As Integer

    Public Declare Function GetDupliDiskDD5ConfigurationMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer

    ''' <summary>
    ''' ClearUpgradePointer and SetUpgardePointer call it with FlashMemMemberInfo.BaseAddress_Env.
    ''' They read four bytes of FlashMemBuffer at the result to get the env area's flash address.
    ''' </summary>
    Public Declare Function GetDupliDiskFlashInfoMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function GetDupliDiskProductIDMemberOffset Lib "EzImage.dll" (ByVal MemberOffset As Byte) As Integer
    Public Declare Function ConfigureDD5ProductType Lib "EzImage.dll" (ByRef ProductID As DD5ProductID, ByRef UserBuffer As Byte) As Integer
    Public Declare Function GetDD5RaidArrayMemberOffset Lib "EzImage.dll" _
(ByVal MemberOffset As Byte, ByVal Channel As Byte) As Integer
    Public Declare Function GetDupliDiskDD5MemberSize Lib "EzImage.dll" _
(ByVal MemberOffset As Byte) As Byte
    Public Declare Function GetChannelConfigurationMemberOffset Lib "EzImage.dll" _
(ByVal MemberOffset As Byte, ByVal Channel As Byte) As Integer
    Public Declare Function GetDupliPtrBufferMemberOffset Lib "EzImage.dll" _
(ByVal MemberOffset As Byte, ByVal Channel As Byte) As Integer
    ''' <summary>
    ''' Combines four bytes into one unsigned 32-bit value. Callers pass the lowest-addressed byte
    ''' first, for example FlashMemBuffer(Offset) to (Offset + 3), or env bytes 0 to 3.
    ''' </summary>
    Public Declare Function ConvertToLong Lib "EzImage.dll" (ByVal Byte0 As Byte, _
                                                         ByVal Byte1 As Byte, _
                                                         ByVal Byte2 As Byte, _
                                                         ByVal Byte3 As Byte) As UInteger

    Public Declare Function DD5SaveConfigurationFile Lib "EzImage.dll" (ByVal ConfigurationFileName As String, _
                                                        ByRef buffer As Byte, _
                                                        ByVal datasize As Integer) As Integer


    ''' <summary>
    ''' A Lib name without an extension loads the same EzImage.dll, because the Windows loader
    ''' appends .dll. DupliDisk5 also defines an instance ReadDiskData(drive, Buffer). A call with a
    ''' path, ULong offset, buffer and size resolves to this declaration by signature.
    ''' </summary>
    Public Declare Function ReadDiskData Lib "EzImage" (ByVal DeviceName As String, ByVal DiskOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer
    Public Declare Function WriteDiskData Lib "EzImage" (ByVal DeviceName As String, ByVal DiskOffset As ULong, ByRef DiskDataBuffer As Byte, ByVal size As UInteger) As Integer
    ''' <summary>
    ''' SendDD5Command uses it to copy 512 bytes in each direction, so both arrays must hold at
    ''' least Length bytes from the elements passed.
    ''' </summary>
    Public Declare Function CopyBuffer Lib "EzImage.dll" (ByRef Destination As Byte, ByRef Source As Byte, ByVal Length As Integer) As Integer



#End Region

#Region "DupliDisk Status Feilds"
    ''' <summary>
    ''' Upper bound 512, so it holds 513 bytes. Many builders pass GlobalBuffer(0) as their reply
    ''' buffer, and SendDD5Command copies 512 bytes out of and back into it. It is per instance, so
    ''' a helper that creates its own DupliDisk5 gets a separate buffer.
    ''' </summary>
    Public GlobalBuffer(512) As Byte
    ''' <summary>
    ''' Shared by all instances; ProcessDD5SerialCommand sets it to "free" when a reply arrives
    ''' incomplete.
    ''' </summary>
    Public Shared SerialPortStatus As String

    ''' <summary>
    ''' Positional codes. The 33 Err_NotUsed_n fillers hold 0 to 32, so Err_InvalidChannel is 33
    ''' (0x21) and Err_ThereIsBackupTaskRunning is 78 (0x4E). GetDD4ErrorType turns a few of these
    ''' values into text.
    ''' </summary>
    Public Enum DD4ErrorCodes As Integer
        Err_NotUsed_0
        Err_NotUsed_1
        Err_NotUsed_2
        Err_NotUsed_3
        Err_NotUsed_4
        Err_NotUsed_5
        Err_NotUsed_6
        Err_NotUsed_7
        Err_NotUsed_8
        Err_NotUsed_9
        Err_NotUsed_10
        Err_NotUsed_11
        Err_NotUsed_12
        Err_NotUsed_13
        Err_NotUsed_14
        Err_NotUsed_15
        Err_NotUsed_16
        Err_NotUsed_17
        Err_NotUsed_18
        Err_NotUsed_19
        Err_NotUsed_20
        Err_NotUsed_21
        Err_NotUsed_22
        Err_NotUsed_23
        Err_NotUsed_24
        Err_NotUsed_25
        Err_NotUsed_26
        Err_NotUsed_27
        Err_NotUsed_28
        Err_NotUsed_29
        Err_NotUsed_30
        Err_NotUsed_31
        Err_NotUsed_32
        Err_InvalidChannel
        Err_TargetDriveIsSmallerThenActiveChannel

        Err_UtilityCommandError
        Err_UtilityCommandNotSupported
        Err_UtilitySubCommandNotSupported
        Err_BrokenArray
        Err_MemoryTedtFailure
        Err_DupliDiskIsBusy
        Err_ChannelIsBusy
        Err_InavlidDataBuffer
        Err_LogBufferIsFull
        Err_FlashUpgradeFailure
        Err_Channel_1_KeyLockIsOpen
        Err_Channel_2_KeyLockIsOpen
        Err_Channel_3_KeyLockIsOpen
        Err_Channel_1_NotInstalled
        Err_Channel_2_NotInstalled
        Err_Channel_3_NotInstalled
        Err_CanNotQualifyTheActiveChannel
        Err_RequestedChannelIsNotQualified
        Err_CommandBlockChecksumError
        Err_CommandBlockConstantError
        Err_CommandBlockParameterError
        Err_CommandBlockDataNotValid
        Err_Channel_1_PowerIsOff
        Err_Channel_2_PowerIsOff
        Err_Channel_3_PowerIsOff
        Err_InvalidFlashRequest
        Err_Undefined
        ''' <summary>
        ''' 62 (0x3E). EraseCurrentSector returns it when the erase status never reaches completion,
        ''' and GetDD4ErrorType formats it with its fallback text.
        ''' </summary>
        Err_FalshSegmetIsnotErased
        Err_FlashProgrammingHasFailed
        Err_ChennalsAreNotInMirrorMode
        Err_FalshProgrammingChecksumError
        Err_TagetIsSmaller
        Err_InvalidSource
        Err_InavlidTagets
        Err_LibraryChecksumError
        Err_LibraryModelNumberError
        Err_LibrarySerialNumberError
        Err_LibraryCapacityError
        Err_TotalPartitionCapacityError
        Err_InvalidLibraryPartition
        Err_TargetDriveDoNotSupport48Bit
        Err_WrongUpgradeFile
        Err_ThereIsDuplicationTaskRunning
        Err_ThereIsBackupTaskRunning

        ''' <summary>
        ''' The hex-named fillers match their values: this one is 0x4F (79) and the run ends at
        ''' 0x5F. The Msg_ codes therefore start at 0x60.
        ''' </summary>
        Err_NotUsed_4F
        Err_NotUsed_50
        Err_NotUsed_51
        Err_NotUsed_52
        Err_NotUsed_53
        Err_NotUsed_54
        Err_NotUsed_55
        Err_NotUsed_56
        Err_NotUsed_57
        Err_NotUsed_58
        Err_NotUsed_59
        Err_NotUsed_5A
        Err_NotUsed_5B
        Err_NotUsed_5C
        Err_NotUsed_5D
        Err_NotUsed_5E
        Err_NotUsed_5F

        Msg_RequestedChannelIsQualified
        Msg_ScanningForDriveInTheRequestedChannel
        Msg_UdmaMode
        Msg_PioMode
        Msg_ScanningBackupChannel
        Msg_ChannelDiagnosticIsOver
        Msg_CanNotExecuteDiagWithCurrentChannel
        Msg_InvalidDiagnosticRequest
        Msg_SettingdiskWriterArray

        ''' <summary>
        ''' 0x69 (105). GetDD4ErrorType returns its text without the usual "Error - " prefix and
        ''' trailing code.
        ''' </summary>
        Msg_MustBePowerCycle

    End Enum
    Public Structure VersionInformation
        Dim uboot As String
        Dim uimage As String
        Dim rootsfs As String
        Dim Linux As String
        Dim firmware_base As String
        Dim firmware_upgarde As String
    End Structure
    ''' <summary>
    ''' Holds fields for only some AdaptersArrayBufferMemberInfo members; intCoalThre, semaphore and
    ''' the interrupt-scheme fields have no field here. A member number in that enum is therefore
    ''' not a field position in this structure.
    ''' </summary>
    Public Structure AddapterInfo
        Dim adapterId As UInteger

        Dim IALData As UInteger
        Dim pciConfigRevisionId As Byte
        Dim pciConfigDeviceId As UInt16
        Dim adapterIoBaseAddress As UInteger

        Dim pciCommand As UInteger
        Dim pciSerrMask As UInteger
        Dim pciInterruptMask As UInteger
        Dim sataAdapterGeneration As UInteger
        ' For EDMA implementations.
        Dim numberOfChannels As Byte
        Dim numberOfUnits As Byte
        Dim portsPerUnit As Byte
        Dim mainMask As UInteger
        Dim mainMaskOffset As UInteger
        Dim mainCauseOffset As UInteger

        Dim interruptsAreMasked As Boolean
        ''' <summary>
        ''' One mvSataChannel per channel; each channel in turn lists its ports as block_dev_desc
        ''' values.
        ''' </summary>
        Dim channels() As mvSataChannel

    End Structure


#End Region

#Region "EzDupli-4 To EzDupli-5 Buffer Communication"
    ''' <summary>
    ''' Member numbers passed to GetUtiltyBufferMemberOffset. IsStatusBuferValid reads the echoed
    ''' command at LastCommand's offset and the echoed sub-command from the byte right after it.
    ''' </summary>
    Public Enum UtilityMemberInfo
        CheckSum1
        CheckSum2
        Command
        SubCommand
        Channel
        Constant_AA
        Constant_55
        Constant_A5
        Status
        NoneSubStatus
        LastCommand
        LastSubCommand
        DataPointers
        BaseAddress
        CopyCompare
        SourceChannel
        TargetChannels
        TotalPartition
        CurrentPartition
        RebuildStatus
        Rebuild_CopyCompare
        Rebuild_SourceDevice
        Rebuild_DuplicationMode
        Rebuild_TargetDevice
        Rebuild_CurrentPrecentage
        Rebuild_RequestedPrecent
        Rebuild_StartTime
        Rebuild_CurrentLba
        Rebuild_TotalCapacity
        Rebuild_CurrentVolume
        Rebuild_TotalVolumes
        BackupStatus
        Backup_DuplicationMode
        Backup_CurrentPrecentage
        Backup_StartTime
        Backup_CurrentVolume
        Backup_TotalVolumes
        Eraser_Status
        Eraser_EreasingMode
        Eraser_Percent
        Eraser_Targets
        Eraser_ActualTargets
        Eraser_TargetsStatus
        Eraser_Progress
        User_Data
        Data_Segment
        Data_Phases
        ''' <summary>
        ''' GetDD5SflahEreaseStatus reads one byte of the returned buffer at this member's offset,
        ''' and EraseCurrentSector keeps polling until that byte is 153.
        ''' </summary>
        DD5_EraseStatus
    End Enum
    ''' <summary>
    ''' Positional member numbers; the comment lines inside the list only label groups and do not
    ''' reset the count.
    ''' </summary>
    Public Enum ConfigurationMemberInfo
        Signature
        ProductType
        Startup
        Information
        General
        DupliDiskType
        DupliDiskSerailNumber
        verstions_uboot
        verstions_uimage
        verstions_rootsfs
        verstions_linux
        verstions_firmware_base
        verstions_firmware_upgrade

        LoggingPath
        LogSerialData
        BuzzerControl
        BuzzerOnTime
        BuzzerOffTime
        BuzzerOnIfSingle
        BuzzerOnIffailure

        HostATASpeed
        DriveSizeToCopy
        CopyTolerance
        RejectedLevel
        ReleaseTime


        SmartOpertion
        SmartAttribute
        UdmaSetting

        HostMaxRetry


        RebuildStrucure
        ImageCopyType

        DuplicatorType

        ModelNumber
        Adapters
        ide_dev_desc_Size
        sataAdapters_Size
        DuplicationMode
        DuplicationBufferSize
        TotalChucks
        ShowUSBDevices
        SourceDeviceDesignation
        USBPortMode
        LCDInterface
        Startup_DupliDisk
        Startup_EzDuplicator
        Startup_General

        ProductCategory
        ProductLine
        FormFactor
        SerialPort
        LazyDriveExtraBoot
        TwoPercentTolerance
        AllowDriveAccessViaUsb
        MinimumTimeBeforeTurnningtheBuzzerOff
        HostTypes

        ' ProductType
        Flash_Base_Uboot
        Flash_Base_Env
        Flash_Base_Configoration
        Flash_Base_Uimage
        Flash_Base_uImage_size
        Flash_Base_Rootsfs
        Flash_Base_Rootsfs_size
        ' UpgardeBase
        Flash_Upgarde_Uimage
        Flash_Upgarde_uImage_size
        Flash_Upgarde_Rootsfs
        Flash_Upgarde_Rootsfs_size
        debugger_PrintHostRequests
        debugger_logHostRequessts
        debugger_logchannelErrors
        debugger_PrintchannelErrors
        debugger_logging_device
        debugger_DisplayRebuildProgress
        debugger_DisplayUtiltyCommands
        debugger_LogUtiltyCommands
        Startup_DupliDisk_AutoRebuild

        debugger_GlobalPrint
        debugger_FourcePIO
        debugger_AtaSpeedLimition
        debugger_BootLocation
        gpp_control_0
        gpp_values_0
        gpp_blinks_0
        gpp_control_1
        gpp_values_1
        gpp_blinks_1

        tracklastwrites
        MaxLostWriteTrackingTrshold
        CurrentMaxLostWriteTracking
        splitreads


        backupport
        backupType
        backupStatus
        backup_duplication_mode

        keypad_beep
        gpio_control
        gpio_values
        gpio_blinks

    End Enum

    Public Enum SwapSepecific
        DeviiceType
        InterfaceType
        DriveCondition
        MountUnMount
        StartupWriteProtect
        WriteProtectStatus
        DipSwitchPosition
        KeyLockPosition
        BiosType
        LedPosition
        FPGARevistionLevel
        FrimwareRevision
        PowerCondition
        StartupMountUnMount
        ControllerSerialNumber
        OpertaionMode
        TransferMode
        DllVersion
        Channel
        MasterSlave
        AllowedFeatures
        SelectedLogicalUnit
        DiskModelNumber
        DiskSerialNumber
    End Enum

    Public Enum DupliDiskMemberInfo
        Status
        ServiceMode
        DeviceType
        LazyDriveDeleay
        SerialPortBaudRate_1
        SerialPortBaudRate_2
        MaxDriveSizeToCopy
        MaxHostRetryCommand
        AutoRebuild
        AutoScan
        ArrayType
        RebuildReleaseTime
        RebuildType
        RebuildTimeOut
        HostType
        RejectLevel
        ReadLoadShering
        UdmaSetting
        MdmaSetting
        DupliType
        HardwareSerialNumber
        BaseBiosVerion
        UpgradeBiosVerion
        Logging
    End Enum

    Public Enum DupliPtrMemberInfo
        DupliPtr_LastFunction
        DupliPtr_SourceDrive
        DupliPtr_RebuildStatus
        DupliPtr_CurrentDuplicationPercent
        DupliPtr_Percent
        DupliPtr_DuplicationMode
        DupliPtr_Targets
        DupliPtr_ActualTargets
        DupliPtr_Phases
        DupliPtr_RTC
        DupliPtr_LastCommand
        DupliPtr_LastStatus
        DupliPtr_Eraser_Status
        DupliPtr_Eraser_EreasingMode
        DupliPtr_Eraser_Percent
        DupliPtr_Eraser_Targets
        DupliPtr_Eraser_ActualTargets
        DupliPtr_Eraser_TargetsStatus
        DupliPtr_Eraser_DataFiller
        DupliPtr_Eraser_EreasingType
    End Enum


    Public Enum AdaptersArrayBufferMemberInfo
        adapterId
        IALData
        pciConfigRevisionId
        pciConfigDeviceId
        adapterIoBaseAddress
        intCoalThre
        intTimeThre
        pciCommand
        pciSerrMask
        pciInterruptMask
        sataAdapterGeneration
        ifPowerState

        ' For EDMA implementations.
        numberOfChannels
        numberOfUnits
        portsPerUnit
        semaphore
        mainMask
        mainMaskOffset
        mainCauseOffset
        hostInterface
        interruptsAreMasked
        interruptsScheme
        interruptsMaskSem
    End Enum

    Public Enum ChannelLedCollors
        OffLed
        RedLed
        GreenLed
        OrangeLed
    End Enum


    Public Enum ArrayBufferMemberInfo
        ArrayType
        ChannelServiceMode
        ChannelModelNumber
        ChannelSerialNumber
        LedStatus
        StatusLEDState
        DiskCapacity
        LogicalDiskCapacity
    End Enum

    ''' <summary>
    ''' Numbers Raid_0, Raid_1 and Raid_5 as 0 to 2, like DupliRaidTypes, but is stored as a Byte
    ''' and adds Raid_10 as 3. ArrayTabValues uses this enum and DupliDiskRaidArray uses
    ''' DupliRaidTypes.
    ''' </summary>
    Public Enum ArrayType As Byte
        Raid_0
        Raid_1
        Raid_5
        Raid_10
    End Enum

    Public Enum ChannelConfigurationMemberInfo
        _AutoScan
        ChannelTimeOut
        SoftErrorThreshold
        ResponseTimeThreshold
        SoftErrors
        ECCErrors
        CrcErrors
        IDError
        UnCorectableECC
        CorectableECC
        Interrupt
        Counters
    End Enum


    Public Enum ChannelPortBufferMemberInfo
        valid
        Port_designation
        if_type
        dev
        part_type
        target
        lun
        type
        removable
        adapter
        channelIndex
        port
        hpa
        lba48
        lba
        BytesPerSector
        blksz
        vendor
        product
        revision
        sataAdapters
        pSataAdapter
        ReadFunction
        SOLROTIAReadFunction
        Partitions
        CapacityGB_quote
        CapacityGB_rm
        UsedInRaid
        RaidChannelNumber
        ActiveForReads

    End Enum

    Public Enum FlashMemMemberInfo
        opcdWREN
        opcdWRDI
        opcdRDID
        opcdRDSR
        opcdWRSR
        opcdREAD
        opcdFSTRD
        opcdPP
        opcdSE
        opcdBE
        opcdRES
        opcdPwrSave
        Flash_SectoreSize
        Flash_SectorNumber
        Flash_PageSize
        Flash_ModelDeviceName
        Flash_ManfactorID
        Flash_DeviceID
        Flash_SpiMaxFrq
        Flash_SpiMaxFastFrq
        Flash_SpiFastReadDummyBytes

        BaseAddress_Uboot


        BaseAddress_Env
        BaseAddress_uImage
        BaseAddress_uImage_size
        BaseAddress_RootsFS
        BaseAddress_RootsFS_size
        BaseAddress_Configuration   ' Spi_Base_Addr=0xe0000
        BaseAddress_Configuration_size

        UpgradeAddress_Uboot
        UpgradeAddress_Env

        UpgradeAddress_uImage
        UpgradeAddress_uImage_size
        UpgradeAddress_RootsFS
        UpgradeAddress_RootsFS_size

        Flash_DeviceName
    End Enum
#End Region

#Region "EzDupli-5 General Enmu Types and  Functions"
    ''' <summary>
    ''' A single shared copy lives in DupliDisk5.mySysInfo. Devices is indexed by command byte 4 in
    ''' SendDD5Command and by the Device argument in the flash code, so it must be filled before any
    ''' command is sent.
    ''' </summary>
    Public Structure SystemInfo
        Dim TotalValidSignatures As Byte
        Dim SelectedSignature As Byte
        Dim TotalDevices As Integer
        Dim Debug As String
        Dim ValidSignature As String
        Dim License As String
        Dim LicenseType As String
        Dim SwapDevice As String
        Dim AllowClosingForm As String
        Dim ImageProcess As String
        Dim LicenceVolume As String
        Dim SystemLogFileSize As Long
        Dim DeviceIndex As Byte
        Dim VolumeIndex As Byte
        Dim VolumeLeftPosition As Integer
        Dim Mode As String
        Dim SignatureIndex As Byte

        Dim RequestType As String
        ''' <summary>
        ''' Each entry's DD4TransferProtocol decides which transport SendDD5Command uses for that
        ''' device index.
        ''' </summary>
        Dim Devices() As ElteRa
        Dim Versions() As GlobalModeul.Verstions
        Dim Logging As Logs
        Dim SelectedBar As String
        Dim ExploerBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim Thred As Byte
        Dim startup As Boolean
    End Structure

    ''' <summary>
    ''' LastCommand has the same fields as the UtilityCommand passed to the older command interface.
    ''' </summary>
    Public Structure Logs
        Dim Application As String
        Dim MonitorProgram As String
        Dim EzImageDll As String
        Dim SnapDriver As String
        Dim MountDriver As String
        Dim LastCommand As UtilityCommand
    End Structure

    Public Structure DeviceProperty
        Dim DeviceType As String
        Dim Removable As String
        Dim VendorInformation As String
        Dim ProductRevistionLevel As String
        Dim DD4Type As String
        Dim InterfaceType As String
        Dim DriveCondition As String
        Dim MountDriveSetup As String
        Dim IsDriveMounted As String
        Dim WriteProtectedSetup As String
        Dim IsDriveWriteProtected As String
        Dim DipSwitchPosistion() As String
        Dim KeyLockPosition As String
        Dim BiosType As String
        Dim LedPosition As String
        Dim FPGARevision As String
        Dim FirmwareRevision As String
        Dim PowerCondistion As String
        Dim ControllerSerialNumber As String
        Dim OpertaionMode As String
        Dim TransferMode As String
        Dim DllVersion As String
        Dim DiskModelNumber As String
        Dim DiskSerialNumber As String

    End Structure
#End Region

#Region "DupliDisk HostControl Properties"
    ''' <summary>
    ''' Positional; block_dev_desc.port_designation stores one of these values.
    ''' </summary>
    Public Enum PortDesignation
        Source_Device
        Traget_Device
        Backup_Device
        Diagnostic_Device
    End Enum
    ''' <summary>
    ''' Describes one attached port's block device. It is the element type of USBDevicesInfo.Ports,
    ''' BackupDevicesInfo.Ports and mvSataChannel.Ports, and Partitions lists the partitions found
    ''' on it.
    ''' </summary>
    Public Structure block_dev_desc
        Dim valid As Boolean
        Dim port_designation As PortDesignation
        Dim if_type As Byte
        Dim dev As Byte
        Dim part_type As Byte
        Dim target As Byte
        Dim lun As Byte
        Dim type As Byte
        Dim IsRemovable As Boolean
        Dim adapter As Byte
        Dim channelIndex As Byte
        Dim port As Byte
        Dim lba48 As Byte
        Dim HPA As Byte
        Dim lba As ULong
        Dim BytesPerSector As UInteger
        Dim blksz As UInteger
        Dim vendor As String
        Dim product As String
        Dim UsedInRaid As Byte
        Dim ActiveForRead As Boolean
        Dim RaidChannelNumber As Byte

        Dim revision As String
        Dim sataAdapters As UInteger
        Dim pSataAdapter As UInteger
        Dim ReadFunction As UInteger
        Dim SOLROTIAReadFunction As UInteger
        Dim DeviceIndex As Integer
        Dim Image As Object
        Dim Partitions() As GlobalModeul.Partition
    End Structure
#End Region

#Region "DupliDisk HostControl Enums"

    ''' <summary>
    ''' Fn_ReScanChannel (20) and Fn_SpiSupport (32) have the same numbers as MIVEZO_ScanChannel and
    ''' DD5_Spi_Functios. After Fn_Raid_Array_Functions (33), the two lists no longer line up.
    ''' </summary>
    Public Enum UsbTransferControl
        Fn_GetDupliDiskstatus
        Fn_SetPointers
        Fn_ResetPointers
        Fn_ChannelSelect
        Fn_ReadBuffers
        Fn_WriteBuffers
        Fn_ReadIDBuffers
        Fn_ArrayControl
        Fn_BuzzerControl
        Fn_QualifyChannel
        Fn_SetFactoryValues
        Fn_DrivesDuplication
        Fn_FlashMemoryFunctions
        Fn_ReBootYourDuplidisk
        Fn_AbortFunction
        Fn_LibraryCommands
        Fn_xxxxxxxxxxxxx
        Fn_LCDControl
        Fn_Mount_DisMount_Device
        Fn_DiagnosticServices
        Fn_ReScanChannel
        Fn_EreaseDrives
        Fn_ComapreDrives
        Fn_Diagnos_Drives
        Fn_Get_Adapter_Channel_Port_Information
        Fn_ModifyBufferValue
        Fn_security
        Fn_Switch_DeviceType
        Fn_MIVEZO_Duplicator
        Fn_ReadElteRaDiskData
        Fn_Get_USB_Device_Port_Information
        Fn_Set_Get_Device_Specific_Request
        Fn_SpiSupport
        Fn_Raid_Array_Functions
        Fn_SelectProdcutType
        Fn_Debug_Commands
        Fn_Set_Channel_LED

    End Enum
#End Region

#Region "DupliDisk Data Types"
    ''' <summary>
    ''' ElteRaControl and EzDiagnostic copy Adapter, Channel and Port into command bytes 0, 1 and 2.
    ''' </summary>
    Public Structure AdapterChanelPort
        Dim Adapter As Byte
        Dim Channel As Byte
        Dim Port As Byte
    End Structure

    Public Structure ArrayTabValues
        Dim ArrayType As ArrayType
        Dim ArrayStatus As String
        Dim MirrorStatus As String
    End Structure

    Public Structure BCDDataResult
        Dim Status As Integer
        Dim Result As Integer
    End Structure

    ''' <summary>
    ''' Same shape as USBDevicesInfo: a device count plus an array of block_dev_desc ports.
    ''' </summary>
    Public Structure BackupDevicesInfo
        Dim TotalDevices As Integer
        Dim Ports() As block_dev_desc
    End Structure

    Public Enum BackupPorts
        SATA_Device
        USB_Device
    End Enum

    Public Structure BackupRequestInfo
        Dim FilePath As String
        Dim Path As String
        Dim BackupDeviceRoot As String
        Dim Type As String
        Dim File As String
        Dim VolumeMountPoint As String
        Dim SourceOsIndex As Byte
        Dim SourceIndex As Byte
        Dim TargetIndex As Byte
    End Structure

    Public Structure BackupSetting
        Dim BackupStatus As Byte
        Dim BackupPort As Byte
        Dim BackupType As Byte
        Dim DuplicationMode As Byte
    End Structure

    Public Structure BackupTaskInfo
        Dim Running As Boolean
        Dim Hours As Integer
        Dim Seconds As Integer
        Dim Minutes As Integer
        Dim DuplicationMode As Integer
        Dim Percent As Integer
        Dim TotalPartitions As Integer
        Dim CurrentPartition As Integer
    End Structure

    Public Structure BuzzerTabValues
        Dim ModeControl() As String
        Dim BeepOnTime() As String
        Dim BeepOffTime() As String
        Dim BuzzerOff() As String
        Dim BeepAtStartUp() As String
        Dim BeepIfSingleMode() As String
    End Structure

    ''' <summary>
    ''' Its twelve fields follow ChannelConfigurationMemberInfo in the same order, so member n of
    ''' that enum names the nth field here.
    ''' </summary>
    Public Structure ChannelSpecificInfo
        Dim AutoScan As Short
        Dim ChannelTimeOut As Integer
        Dim SoftErrorThreshold As Integer
        Dim ResponseTimeThreshold As Integer
        Dim SoftErrors As Integer
        Dim ECCErrors As Integer
        Dim CrcErrors As Integer
        Dim IDError As Integer
        Dim UnCorectableECC As Integer
        Dim CorectableECC As Integer
        Dim Interrupt As Integer
        Dim Counters As Integer
    End Structure

    Public Structure ChannelTabsValues
        Dim AutoScan() As String
        Dim Interrupt() As String
        Dim AutoScanControl As System.Windows.Forms.ComboBox
        Dim InterruptControl As System.Windows.Forms.ComboBox
        Dim ChannelTimeOutControl As System.Windows.Forms.NumericUpDown
        Dim ChannelSoftErrorTresholdControl As System.Windows.Forms.NumericUpDown
        Dim ChannelResponseTimeThresholdControl As System.Windows.Forms.NumericUpDown
        Dim TimeOut As Integer
        Dim SoftErrorTreshold As Integer
        Dim ResponseTimeTreshold As Integer
    End Structure

    Public Structure Component
        Dim Index As Integer
        Dim Name As String
        Dim Description As String
        Dim Registers As List(Of MvRegister)
    End Structure

    Public Structure ConfigurationDataPointers
        Dim Signature As Short
        Dim Startup As Byte
    End Structure

    ''' <summary>
    ''' Scan is 20, the same number as MIVEZO_Commands.MIVEZO_ScanChannel.
    ''' </summary>
    Public Enum ControlCommands
        Scan = 20
    End Enum

    ''' <summary>
    ''' Stored in command byte 8. SendDD5Command routes Usb_ElteRa (4) and usb_Storage (5) to the USB
    ''' path, ATA_Buffer (1) to the ATA path and Serial_Port (3) to the serial path.
    ''' </summary>
    Public Enum DD4ProtocolTransfer As Byte
        ATAPI_Buffer
        ATA_Buffer
        File_Transfer
        Serial_Port
        Usb_ElteRa
        usb_Storage
    End Enum

    ''' <summary>
    ''' Bytes 0 to 8 of every command array come from Adapter, Channel, Port, Volume, DeviceIndex,
    ''' CommandCode, SubCommandCode, Aplication and Protocol in that order. ComplyDD5Command also
    ''' passes FlashAddress as the linear address and puts FlashAreaType in byte 20.
    ''' </summary>
    Public Structure DD5Command
        Dim Adapter As Byte
        Dim Channel As Byte
        Dim Port As Byte
        Dim Volume As Byte
        Dim DeviceIndex As Byte
        Dim CommandCode As Byte
        Dim SubCommandCode As Byte
        Dim Aplication As Byte
        Dim Protocol As DD4ProtocolTransfer
        Dim DataSize As Short
        Dim Address As Short
        Dim Data As Short
        Dim DuplicationMode As DuplicationMode
        Dim Percent As Byte
        Dim Targets As UInteger
        Dim FlashAddress As Integer
        Dim FlashAreaType As FlashAreaType
    End Structure

    ''' <summary>
    ''' Member numbers for the product-ID offset lookup. Their order differs from the fields of
    ''' DD5ProductID, where FormFactor comes before ProductType, so a member number is not a field
    ''' index.
    ''' </summary>
    Public Enum DD5ProducIDMemberInfo
        StartSignature
        Category
        ProductLine
        ProductType
        SubProductType
        FormFactor
        HostConection
        ProductionDate
        SerialNumber
        DulicationBufferSize
        TotalCunks
        EndSignature
    End Enum

    ''' <summary>
    ''' Passed by reference to ConfigureDD5ProductType. ProductionDate, Reserved_a and Reserved_b
    ''' are arrays with no declared length here.
    ''' </summary>
    Public Structure DD5ProductID
        Dim StartSignature As UShort
        Dim Category As Byte
        Dim ProductLine As Byte
        Dim FormFactor As Byte
        Dim ProductType As Byte
        Dim SubProductType As Byte
        Dim HostConection As Byte
        Dim DuplicationBufferSize As UShort
        Dim TotalChunks As Byte
        Dim HasBeenConfigurt As Byte
        Dim ValidSerialNumber As Byte
        Dim ProductionDate() As Byte
        Dim Reserved_a() As Byte
        Dim SerialNumber As DD5_SerialNumber
        Dim uboot_size As UInteger
        Dim uimage_size As UInteger
        Dim rootfs_size As UInteger
        Dim Reserved_b() As Byte
        Dim EndSignature As UShort
    End Structure

    Public Structure DD5_EreaserInfo
        Dim DataFiller As Byte
        Dim EreaserType As Byte
    End Structure

    Public Structure DD5_SerialNumber
        Dim pdate As ProductionDate
        Dim ProductType As Product_Family
        Dim idnumber As UShort
        Dim reserved As Byte
    End Structure

    ''' <summary>
    ''' One erase or duplication target. OsIndex and Guid identify the disk, and Progress,
    ''' ErrorsCounter and CancelRequest hold its running state.
    ''' </summary>
    Public Structure DD5_TargetDevice
        Dim Valid As Byte
        Dim OsIndex As Byte
        Dim Guid As String
        Dim DataFiller As Byte
        Dim EraseType As EraseType
        Dim Status As String
        Dim RowIndex As Integer
        Dim Progress As Integer
        Dim ErrorsCounter As Integer
        Dim CancelRequest As Integer
        Dim DevCon As DevConData
        Dim BcdData As BCDDataResult
        Dim Drive As DiskDrive
    End Structure

    Public Structure DD5_Targets_EreaserInfo
        Dim Ereaser_Extra_Info() As DD5_EreaserInfo
    End Structure

    Public Structure DebuggerOptios
        Dim PrintHostRequests As Byte
        Dim LogHostRequests As Byte
        Dim LogChannelErrors As Byte
        Dim PrintChannelErrors As Byte
        Dim LogingDevice As Byte
        Dim DisplayRebuildProgress As Byte
        Dim DisplayUtiltyCommands As Byte
        Dim LogUtiltyCommands As Byte
        Dim GlobalPrint As Byte
        Dim FourcePIo As Byte
        Dim AtaSpeedLimition As Byte
        Dim BootFromBase As Byte
    End Structure

    Public Structure DevConData
        Dim Status As Integer
        Dim Result As Integer
    End Structure

    Public Enum DeviceInfo
        DeviceType
        BusType
        MediaType
        BootSector
        Removable
        ZBackup
        TotalPartition
        handle
        PartitionID
        productid
        VendorId
        SerialId
        ProductRevision
        Capacitys
        ValidBootSecor
        Partitions1
        Partitions2
        Partitions3
        Partitions4
        SystemDisk
        DD4Device
    End Enum

    ''' <summary>
    ''' Values are indices 0 to 4, not byte counts: _1MB is 4.
    ''' </summary>
    Public Enum DupliCationBufferSize
        _64KB
        _128KB
        _256KB
        _512KB
        _1MB
    End Enum

    Public Enum DupliDiakTaskTypes
        Task_Rebuild
        Task_Erease
        Task_Diagnostic
    End Enum

    ''' <summary>
    ''' Groups the configuration by area. Each ModifiedValues member pairs a Valid string with a
    ''' Save flag, ChanelsInfo holds one ChannelSpecificInfo per channel, and GppInfo holds one
    ''' entry per GPP group.
    ''' </summary>
    Public Structure DupliDiskConfig
        Dim StartSignature As Short
        Dim ProductCategory As ProductCategories
        Dim ProductLine As Reduendency_ProductsLine
        Dim FormFactor As dd5_ProductFormfactor
        Dim LicenseScheme As LicenseSchemType
        Dim Start As ModifiedValues
        Dim Buzzer As ModifiedValues
        Dim RaidUnit As ModifiedValues
        Dim HostUnit As ModifiedValues
        Dim Startup As StartupOptions
        Dim Channels As ModifiedValues
        Dim Backup As BackupSetting
        Dim GeneralInfo As GeneralData
        Dim Duplicator As DuplicatorSetting
        Dim Information As InformationData
        Dim ChanelsInfo() As ChannelSpecificInfo
        Dim SelectedTab As String
        Dim TotalGppGropus As Integer
        Dim GppInfo() As GppInfo
        Dim Gpio As GpioInfo
        Dim ide_dev_desc_Size As UInteger
        Dim sataAdapters_Size As UInteger
    End Structure

    ''' <summary>
    ''' One channel of the array. DupliDiskTasks lists its running tasks, and the error counters sit
    ''' beside their matching thresholds as UShort values.
    ''' </summary>
    Public Structure DupliDiskDrives
        Dim Valid As Boolean
        Dim Service As Boolean
        Dim Status As Byte
        Dim Mounted As Boolean
        Dim Failure As FailureType
        Dim Model_Number As String
        Dim Serial_Number As String
        Dim SymbolicName As String
        Dim StaringLba As Long
        Dim EndingLba As Long
        Dim CapacityGB As String
        Dim Capacity As Long
        Dim Led As Byte
        Dim LedColor As Byte
        Dim AutoScan As Byte
        Dim sata_spd As UShort
        Dim Tasks As Integer
        Dim DupliDiskTasks() As DupliDiskTasks
        Dim timeout_erros As UShort
        Dim dev_errors As UShort
        Dim crc_errors As UShort
        Dim links_errors As UShort
        Dim lost_writes As UShort
        Dim tootal_errors As UShort
        Dim Logs As UShort
        Dim UnCorectableECC As UShort
        Dim CorectableECC As UShort
        Dim TimeoutThreshold As UShort
        Dim deviceErrordThreshold As UShort
        Dim crcErrordThreshold As UShort
        Dim UnCorectableECCThreshold As UShort
        Dim CorectableECCThreshold As UShort
        Dim devicedisconnectThreshold As UShort
        Dim lostlinksThreshold As UShort
        Dim rejectsThreshold As Byte
        Dim AllowAccessViaUSB As Byte
        Dim USBAccessType As Byte
        Dim NCQ As Byte
        Dim InitizationTime As DateTime
        Dim RemovalTime As DateTime
    End Structure

    ''' <summary>
    ''' FlashMemBuffer holds the raw flash-info bytes that the flash code reads the env address
    ''' from. ConfigurationBuffer, RaidArrayBuffer and RebuildBuffer likewise keep raw buffers next
    ''' to the decoded Configuration and RaidArray values.
    ''' </summary>
    Public Structure DupliDiskInfo
        Dim MaxChennels As Integer
        Dim MaxArrayChannels As Integer
        Dim ServiceMode As Byte
        Dim Status As Byte
        Dim Intilaized As Boolean
        Dim DeviceType As EzRaidTypes
        Dim SerialPortBaudRate_1 As Byte
        Dim SerialPortBaudRate_2 As Byte
        Dim LazyDriveDeleayas As Byte
        Dim MaxDriveSizeToCopy As Byte
        Dim MaxHostRetryCommand As Byte
        Dim AutoRebuild As String
        Dim AutoScan As String
        Dim ArrayType As Byte
        Dim RebuildReleaseTime As UShort
        Dim RebuildType As String
        Dim RebuildTimeOut As Byte
        Dim HostConnection As String
        Dim HostATASpeed As String
        Dim RemoteConnection As String
        Dim RejectLevel As Byte
        Dim BuzzerControl As Byte
        Dim BeepOnTimeControl As Byte
        Dim BeepOffTimeControl As Byte
        Dim BuzzerStatus As Byte
        Dim UpgradeBiosRev As String
        Dim FPGACodeRev As String
        Dim UpgradeFPGARev As String
        Dim CodeUpgradeFlag As Byte
        Dim DupliType As String
        Dim Serial_Number As String
        Dim BaseBiosRevIsvalid As Byte
        Dim BaseBiosRev As String
        Dim FpgaBaseCodeRev As Byte
        Dim LoadedCode As Byte
        Dim CaseStatus As String
        Dim PrimaryChannel As Byte
        Dim MirroredChannel As Byte
        Dim Identical As String
        Dim ConfigurationBuffer() As Byte
        Dim RaidArrayBuffer() As Byte
        Dim RebuildBuffer() As Byte
        ''' <summary>
        ''' Must be filled before ClearUpgradePointer or SetUpgardePointer runs. They read four
        ''' bytes at the BaseAddress_Env offset, and a Nothing buffer or a short buffer throws.
        ''' </summary>
        Dim FlashMemBuffer() As Byte
        Dim AdaptersInfo() As AddapterInfo
        Dim USBDevicesInfo As USBDevicesInfo
        Dim BackupDevicesInfo As BackupDevicesInfo
        Dim PanelConfigSaveRestore As System.Windows.Forms.Panel
        Dim DownLoadFile As String
        Dim ProductType As String
        Dim Versions As VersionInformation
        Dim Configuration As DupliDiskConfig
        Dim FlashInfo As FlashType
        Dim RaidArray As DupliDiskRaidArray
        Dim ArrayTab As ArrayTabValues
        Dim RaidUnitTab As RaidUnitTabValues
        Dim ChannelsTab() As ChannelTabsValues
        Dim Email As EmailProperty
        Dim DupliDisk As DupliDiskPanel
        Dim RebuildIsInProgress As Boolean
        Dim timers As TimersInfo
    End Structure

    Public Structure DupliDiskPanel
        Dim DupliDisk As System.Windows.Forms.Panel
        Dim LedIndectors As System.Windows.Forms.Panel
        Dim LedIndectorsLocation As System.Drawing.Point
        Dim DuplicontextMenu As System.Windows.Forms.ContextMenuStrip
        Dim ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Dim Channels() As Infragistics.Win.Misc.UltraButton
        Dim ChannelsLed() As System.Windows.Forms.PictureBox
        Dim StatusLed As System.Windows.Forms.PictureBox
        Dim Buzzer As System.Windows.Forms.PictureBox
        Dim DupliTimer As System.Windows.Forms.Timer
        Dim Dupli As System.Windows.Forms.PictureBox
        Dim Direction As System.Windows.Forms.PictureBox
        Dim ProgressBarIndex As Integer
        Dim DupliDiskTime As System.Windows.Forms.Label
    End Structure

    ''' <summary>
    ''' Channels holds one DupliDiskDrives per channel. ActiveChannel, PrimaryChannel,
    ''' MirroredChannel, SpareChannel and BackupChannel hold channel numbers, not indices into
    ''' another list.
    ''' </summary>
    Public Structure DupliDiskRaidArray
        Dim StartSignature As Short
        Dim ArrayType As DupliRaidTypes
        Dim SubArrayType As String
        Dim NumberOfChannels As Byte
        Dim LogicalDiskCapacity As Long
        Dim LogicalDiskCapacityInGB As Decimal
        Dim LogicalCapacity As String
        Dim Channels() As DupliDiskDrives
        Dim ActiveChannel As Byte
        Dim NoneActiveChannel As Byte
        Dim PrimaryChannel As Byte
        Dim MirroredChannel As Byte
        Dim SpareChannel As Byte
        Dim BackupChannel As Byte
        Dim Status As Byte
        Dim SubStatus As Byte
        Dim Identical As Boolean
        Dim Mirror As Boolean
        Dim AlteranteReads As Boolean
        Dim AutoRebuildInProgress As Boolean
        Dim AutoRebuild As Boolean
        Dim AutoScan As Boolean
        Dim DuplicationInProgress As Boolean
        Dim BackupInProgress As Boolean
        Dim RebuildUnitSourceChannel As Byte
        Dim RebuildUnitTargetChannel As Byte
        Dim StatusLed As Byte
        Dim StatusLedColor As Byte
        Dim BuzzerState As Byte
    End Structure

    Public Structure DupliDiskStartupOption
        Dim LazyDriveDeleay As Byte
        Dim BeepAfterColdBootFailure As Byte
        Dim BuzzerControl As Byte
        Dim BeepAfterColdBootSingle As Byte
        Dim MinimumTimeBeforeTurnningBuzzerOff As Byte
        Dim BuzzerTimeOn As Byte
        Dim BuzzerTimeOff As Byte
        Dim SwitchChannelSoftError As Byte
        Dim FailDriveForSoftError As Byte
        Dim BootSectorProtection As Byte
        Dim AutoRebuild As Byte
        Dim AutoScan As Byte
        Dim TwoPerecentTolerance As Byte
        Dim AllowDriveAccessViaUsb As Byte
        Dim HostATASpeed As Byte
        Dim TrackLostWrites As Byte
        Dim SplitReads As Byte
        Dim MaxLostWriteTrackingThrshold As UShort
    End Structure

    Public Structure DupliDiskTasks
        Dim TaskType As DupliDiakTaskTypes
        Dim TaskNumber As Integer
        Dim Progress As Integer
        Dim Errors As Integer
        Dim TaskPointer As UInteger
        Dim ProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    End Structure

    Public Structure DupliPtr
        Dim DuplicatorState As EzDuplicatorStates
        Dim Protocol As DD4ProtocolTransfer
        Dim DevicePath As String
        Dim LastLba As UInteger
    End Structure

    ''' <summary>
    ''' Three members, 0 to 2; see ArrayType for the Byte enum that adds Raid_10.
    ''' </summary>
    Public Enum DupliRaidTypes
        Raid_0
        Raid_1
        Raid_5
    End Enum

    Public Enum DuplicationMode
        Full
        Block
        Perentage
    End Enum

    ''' <summary>
    ''' Targets and EreaserInfo are parallel per-target arrays, and SourceDrive describes the disk
    ''' being copied from.
    ''' </summary>
    Public Structure DuplicationRequest
        Dim CopyMode As Byte
        Dim TotalTargets As Byte
        Dim TotalChunks As Byte
        Dim Performance As Byte
        Dim DataFiller As Byte
        Dim SourceDevice As SourceDeviceOptions
        Dim ImageFormat As Byte
        Dim SourceErrorCounters As Integer
        Dim SourceRowIndex As Integer
        Dim Percantage As Byte
        Dim EraseType As Byte
        Dim buffer_size As Byte
        Dim Targets() As DD5_TargetDevice
        Dim EreaserInfo() As DD5_EreaserInfo
        Dim SourceDrive As DiskDrive
        Dim Valid As Boolean
    End Structure

    Public Enum Duplication_ProductsLine
        None
        ElteRa4P
        ElteRa8P
        ElteRa12P
        ElteRa24P
        ElteRa32P
        ElteRa36P
    End Enum

    Public Enum Duplicator
        Duplicator_2
        Duplicator_3
        Duplicator_Image
    End Enum

    Public Structure DuplicatorSetting
        Dim Valid As String
        Dim Save As Boolean
    End Structure

    Public Structure EmailProperty
        Dim Disable As String
        Dim Frequency As String
        Dim Intervals As String
        Dim ReportSingleMode As String
        Dim ReportFailure As String
        Dim FromAddress As String
        Dim Toaddress As String
        Dim SmtpHost As String
        Dim Subject As String
    End Structure

    ''' <summary>
    ''' DoSectorBySector is 0 and DOCFA is 1.
    ''' </summary>
    Public Enum EraseType
        DoSectorBySector
        DOCFA
    End Enum

    ''' <summary>
    ''' One entry of SystemInfo.Devices. DD4TransferProtocol selects the transport, DevicePath is
    ''' the path handed to the native send and disk functions, and DupliInfo holds what was read
    ''' from the unit.
    ''' </summary>
    Public Structure ElteRa
        Dim BusType As String
        Dim Protocol As String
        Dim DevicePath As String
        Dim MediaType As Byte
        Dim BootSector As String
        Dim SystemDisk As String
        Dim Removable As String
        Dim ZBackup As String
        Dim DD4Device As String
        ''' <summary>
        ''' SendDD5Command copies this into command byte 8, replacing whatever protocol the builder
        ''' set there.
        ''' </summary>
        Dim DD4TransferProtocol As DD4ProtocolTransfer
        Dim TotalPartition As Byte
        Dim OsIndex As Byte
        Dim DriveLatter As String
        Dim Publichandle As Long
        Dim PartitionID As String
        Dim productid As String
        Dim VendorId As String
        Dim SerialId As String
        Dim NameStatringPos As Byte
        Dim ProductRevision() As Byte
        Dim MaxBlocksPerDisk As Double
        Dim TotalBytesPerDisk As Double
        Dim Partitions() As GlobalModeul.Partition
        Dim TotalVolumes As Integer
        Dim Volume() As GlobalModeul.VolumeInformation
        Dim DiskLayout As DeviceLayOut
        Dim ComboListIndex As Integer
        ''' <summary>
        ''' The usb_Storage path exchanges command blocks through the sector at this LBA, at byte
        ''' offset LastLba × 512.
        ''' </summary>
        Dim LastLba As UInteger
        Dim CapacityGB As Long
        Dim CapacityMB As Long
        Dim TotalDiskCapacity As Double
        Dim TotalDiskFreeSpace As Double
        Dim TotalUserFreeSpace As Double
        Dim DiskCapcityGB As Decimal
        Dim GUID As String
        Dim Properties As DeviceProperty
        Dim DupliInfo As DupliDiskInfo
        Dim DeviceDescription As String
        Dim DevicePicture As System.Windows.Forms.PictureBox
        Dim FlashUpgardeLable As System.Windows.Forms.Label
        Dim FlashUpgardeTextBox As System.Windows.Forms.TextBox
        Dim FlashProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Dim SymbolicName As String
        Dim AllDriveLetters As String
        Dim PortId As String
        Dim VendorModelNumber As String
        Dim EzTocuhId As Enums.EzTouchIndetification
        Dim vid As String
        Dim pid As String
    End Structure

    Public Structure EzDuplicatorStartupOption
        Dim ShowUSBDevices As Byte
        Dim SourceDeviceDesignation As Byte
        Dim Percent As Byte
        Dim SourceDevice As Byte
        Dim DuplicatorType As Byte
        Dim DuplicationBufferSize As Byte
        Dim TotalChunks As Byte
    End Structure

    Public Enum EzDuplicatorStates
        Idel
        DuplicationInProgress
    End Enum

    Public Enum EzRaidTypes As Byte
        Bay
        DualSwap
        FlexMount
    End Enum

    ''' <summary>
    ''' KeyLock and PowerLose are flags, while HardErrors, SoftError and FailCounter are Byte
    ''' counters.
    ''' </summary>
    Public Structure FailureType
        Dim KeyLock As Boolean
        Dim PowerLose As Boolean
        Dim HardErrors As Byte
        Dim SoftError As Byte
        Dim FailCounter As Byte
    End Structure

    ''' <summary>
    ''' Geometry and timing values of the SPI flash, with FlashAddress giving the base and upgrade
    ''' image locations.
    ''' </summary>
    Public Structure FlashType
        Dim SectoreSize As UInteger
        Dim SectorNumber As UInteger
        Dim PageSize As UInteger
        Dim ModelDeviceName As UInteger
        Dim ManfactorID As UInteger
        Dim DeviceID As UInteger
        Dim SpiMaxFrq As UInteger
        Dim SpiMaxFastFrq As UInteger
        Dim SpiFastReadDummyBytes As UInteger
        Dim FlashAddress As solrotia_flash_addr
    End Structure

    Public Enum FunctionTypes
        Duplication
        Ereaser
        Diagnoser
    End Enum

    Public Structure GeneralData
        Dim ArrayType As UShort
        Dim PowerMode As UShort
        Dim RebuildReleaseTime As UShort
        Dim RebuildType As UShort
        Dim RebuildTimeOut As UShort
        Dim WatchDogTimerInterval As UShort
        Dim HostType As UShort
        Dim RejectLevel As UShort
        Dim ReadLoadShering As UShort
        Dim UdmaSetting As UShort
        Dim MdmaSetting As UShort
        Dim BuzzerControl As UShort
        Dim BeepOnTimeControl As UShort
        Dim BeepOffTimeControl As UShort
        Dim BuzzerStatus As UShort
        Dim USBReadWriteoption As UShort
        Dim USBPortMode As UsbModeTypes
        Dim LCDInterface As LCDInterfacesType
    End Structure

    Public Structure GeneralStartupOption
        Dim DuplicationMode As Byte
        Dim BaseCodeUpgrade As Byte
        Dim CopyTolerance As Byte
        Dim HostType As Byte
        Dim HPA As Byte
    End Structure

    Public Structure GpioInfo
        Dim NumberOfGpios As Integer
        Dim Gpio_Control As UInteger
        Dim Gpio_Values As UInteger
        Dim Gpio_Blinks As UInteger
    End Structure

    Public Structure GppInfo
        Dim NumberOfGpp As Integer
        Dim Gpp_Control As UInteger
        Dim Gpp_Values As UInteger
        Dim Gpp_Blinks As UInteger
    End Structure

    Public Enum HardwareType
        NoHardware
        solrotia_hardware
    End Enum

    Public Enum HostConnection
        Parallel_
        SATA_
        FireWire_
        USB_
        TCP_IP_
        NAS_
    End Enum

    Public Structure HostUnitTabValues
        Dim HostInterfface As String
        Dim SmatOpertion() As String
        Dim SmatAttribute() As String
        Dim UdmaValues() As String
        Dim MaxHostRetry As Byte
    End Structure

    Public Structure InformationData
        Dim BiosRev As String
        Dim UpgradeBiosRev As String
        Dim FPGACodeRev As String
        Dim UpgradeFPGARev As String
        Dim FpgaUpgradeFlag_A As UShort
        Dim CodeUpgradeFlag As UShort
        Dim FlashManfactureID As String
        Dim FlashDeviceCodeID As String
        Dim CurrentTime As DateTime
        Dim CurrentDate As DateTime
        Dim DupliType As String
        Dim Serial_Number As String
        Dim FrontAdapter As Short
        Dim BaseBiosRevIsvalid As Short
        Dim BaseBiosRev As String
        Dim FpgaBaseCodeRev As String
        Dim LoadedCode As Byte
        Dim BackupChannelIntrface As Byte
        Dim CuurnetMaxLostWritesTracking As UShort
        Dim WriteLog As Short
        Dim HostErrorLog As Short
        Dim InformationLog As Short
        Dim Copy_CompareLog As Short
        Dim ChannelErrorLog As Short
        Dim AtapiPointer As Byte
        Dim HardResetRequest As Short
        Dim RunningPE As Byte
        Dim KeyPadBeep As Byte
    End Structure

    Public Enum LCDInterfacesType
        I2C
        RS232
        SPI
        Parallel_4_Bits
        Parallel_8_Bits
    End Enum

    ''' <summary>
    ''' Explicit values rather than positions, so adding members does not renumber these two.
    ''' </summary>
    Public Enum LicenseSchemType
        Intergrated = 165
        SoftwareKey = 90
    End Enum

    Public Enum MV_SATA_DEVICE_TYPE
        MV_SATA_DEVICE_TYPE_UNKNOWN
        MV_SATA_DEVICE_TYPE_ATA_DISK
        MV_SATA_DEVICE_TYPE_ATAPI_DEVICE
        MV_SATA_DEVICE_TYPE_PM
    End Enum

    Public Structure Marvell88F6192
        Dim Windows As List(Of mvWindow)
        Dim Components As List(Of Component)
    End Structure

    Public Structure ModifiedValues
        Dim Valid As String
        Dim Save As Boolean
    End Structure

    ''' <summary>
    ''' Positional offsets; mvSataChannel declares one field per member in this same order and then
    ''' adds Ports.
    ''' </summary>
    Public Enum MvChannelMemberOffset
        channelNumber
        requestQueuePciHiAddress
        requestQueuePciLowAddress
        responseQueuePciHiAddress
        responseQueuePciLowAddress
        DRQDataBlockSize
        mvSataAdapter
        eDmaRegsOffset
        EdmaActive
        queuedDMA
        outstandingCommands
        queueCommandsEnabled
        noneUdmaOutstandingCommands
        EdmaQueuedCommands
        commandsQueueSize
        reqInPtr
        rspOutPtr
        EDMAQueuePtrMask
        EDMARequestInpMask
        PMSupported
        deviceType
        FBSEnabled
        use128Entries
        recoveredErrorsCounter
        IsExt
        protocolType
        numberOfPorts
        connected
        vendorId
        deviceId
        productRevision
        PMSpecRevision
        pm_numberOfPorts
    End Enum

    Public Structure MvRegister
        Dim Index As Integer
        Dim Name As String
        Dim Adress As UInteger
        Dim value As UInteger
    End Structure

    ''' <summary>
    ''' After NoConnection = 255 the count continues, so DupliDisk5Manger is 256 and ACTIVE_EZDUPLI
    ''' is 261.
    ''' </summary>
    Public Enum ProductCategories
        Redundency_Devices = 0
        Duplication_Devices = 1
        Feronsic_Devices = 2
        EzBoot_Devices = 3
        JBOD_Devices = 4
        Big_Volume_Device = 5
        EzBackup24_7_Device = 6
        EzSolution_Device = 7
        USB_Reader_Device = 8
        NoConnection = 255
        ''' <summary>
        ''' 256, one past NoConnection.
        ''' </summary>
        DupliDisk5Manger
        EzBackup
        RecoveryWizard
        Standard
        CD
        ACTIVE_EZDUPLI
    End Enum

    Public Structure ProductIDInfo
        Dim ProductType As Byte
        Dim SubProductType As Byte
    End Structure

    ''' <summary>
    ''' Explicit values; 2 is not assigned, so DupliDisk4 is 3 and DupliDisk5 is 4.
    ''' </summary>
    Public Enum Product_Family
        DupliDisk2 = 0
        DupliDisk3 = 1
        DupliDisk4 = 3
        DupliDisk5 = 4
        Miscellaneous = 254
    End Enum

    ''' <summary>
    ''' year is an array with no declared length, while Month and Day are single bytes.
    ''' </summary>
    Public Structure ProductionDate
        Dim year() As Byte
        Dim Month As Byte
        Dim Day As Byte
    End Structure

    Public Enum Production_factilty
        brirelia
        MSI
    End Enum

    Public Structure ProgressBar_Info
        Dim User As String
        Dim Header As String
        Dim Footer As String
        Dim Phase As Byte
        Dim Percent As Byte
        Dim currentBlock As Integer
        Dim totalBlocks As Integer
        Dim partition As Byte
        Dim Picture As System.Windows.Forms.Panel
    End Structure

    Public Structure RaidUnitTabValues
        Dim Precent As Byte
        Dim Allow2Percent() As String
        Dim TotalCpacityToCopy As Integer
        Dim RejectCountLevel As Byte
        Dim RebuildReleaseTime As Byte
    End Structure

    Public Enum Raid_Array_Functions_Intialize_Sub
        UseConfigurationData
        UseAttachedData
        AddChannel
        RemoveChannel
    End Enum

    Public Enum Raid_Array_SubType
        Raid0NoBackup
        Raid1NoBackup
        Raid1WithBackup
        Raid1NoSpare
        Raid1WithSpare
        aaaaa
    End Enum

    ''' <summary>
    ''' Positional states 0 to 12.
    ''' </summary>
    Public Enum Rebuild
        IdealMode
        RebuildInProgress
        RebuildCompletedSuccesfully
        RebuildCompletedUnSuccesfully
        RebuildStopedByUser
        SourceDriveFailedDuringRebuild
        TargetDriveFailedDuringRebuild
        RebuildIsPennding
        DriveFailedDuringRebuild
        TargetDriveIsNotValid
        RebuildIsPaused
        RebuildPausedByUser
        TagetDriveSmallerThenSource
    End Enum

    Public Structure RebuildTasInfo
        Dim RebuildInfo As RebuildTaskInfo
        Dim BackupInfo As BackupTaskInfo
    End Structure

    Public Structure RebuildTask
        Dim Status As Byte
        Dim SubStatus As Byte
        Dim CancelRequest As String
        Dim InProgress As Boolean
        Dim Direction As Boolean
        Dim Pecent As Byte
        Dim CurrentPartition As Byte
        Dim TotalPartitions As Byte
        Dim StartTime As Long
        Dim CurrentTime As Long
        Dim RemminnigTime As Long
    End Structure

    Public Structure RebuildTaskInfo
        Dim Running As Boolean
        Dim Hours As Integer
        Dim Seconds As Integer
        Dim Minutes As Integer
        Dim DuplicationMode As Integer
        Dim Percent As Integer
        Dim TotalPartitions As Integer
        Dim CurrentPartition As Integer
    End Structure

    Public Enum Reduendency_ProductsLine
        Raid0
        Raid1
    End Enum

    Public Structure RetoreRequestInfo
        Dim FilePath As String
        Dim Path As String
        Dim TxtFile As String
        Dim BackupDeviceRoot As String
        Dim Type As String
        Dim File As String
        Dim VolumeMountPoint As String
        Dim TragetOsIndex As Byte
        Dim TargetIndex As Integer
        Dim Result As Integer
        Dim SnapFileIndex As Integer
        Dim TargetDeviceID As String
    End Structure

    Public Enum SourceDeviceOptions
        Disk
        Image
    End Enum

    Public Structure StartUpTabValues
        Dim SerialPort() As String
        Dim ImageType() As String
        Dim LazyDrive() As String
        Dim Logging() As String
        Dim Setting() As Byte
    End Structure

    Public Structure StartupOptions
        Dim ProductID As ProductIDInfo
        Dim DupliDisk As DupliDiskStartupOption
        Dim EzDuplicator As EzDuplicatorStartupOption
        Dim General As GeneralStartupOption
        Dim Debugger As DebuggerOptios
        Dim Valid As String
        Dim SerialPortBaud() As Byte
        Dim UdmaExtendedCycle As Byte
        Dim Adapters As Byte
        Dim EzCopySourceDrive As Byte
        Dim MaxHostRetryCommand As Short
        Dim SmartOperation As Byte
        Dim SmartAtribute As Byte
        Dim InformationBufferLog As Byte
        Dim MirrorBackupDrive As Byte
        Dim AtapiWriteProtect As Byte
        Dim LastKey As Byte
        Dim LoggingPath As Byte
        Dim LogSerialPortData As Byte
        Dim KeyLockPosition As Byte
        Dim FourceEzBackupAsFixedDisk As Byte
        Dim AtapiUtilityReqest As Byte
        Dim EzCopyTargetDrive As Byte
        Dim EzCopyTransferMode As Byte
        Dim WriteProtect As Byte
        Dim PowerOnMount As Byte
        Dim EnableDisableWriteProtect As Byte
        Dim Phase As Byte
        Dim PowerKeySequance As Byte
        Dim Constant_A5 As Byte
    End Structure

    Public Structure TimersInfo
        Dim ScreenUpdates As Integer
        Dim RTCUpdates As Integer
    End Structure

    Public Structure USBDevicesInfo
        Dim TotalDevices As Integer
        Dim Ports() As block_dev_desc
    End Structure

    Public Enum UsbModeTypes
        Device
        Host
    End Enum

    ''' <summary>
    ''' Matches the volume, device, command and sub-command arguments of SendNew_DD4Command, plus
    ''' Protocol and Status bytes.
    ''' </summary>
    Public Structure UtilityCommand
        Dim Volume As Char
        Dim Device As Byte
        Dim Command As Byte
        Dim SubCommand As Byte
        Dim Protocol As Byte
        Dim Status As Byte
    End Structure

    Public Enum dd5_ATASpeed
        speed_3__0_bps
        speed_1__5_bps
        speed_6_bps
    End Enum

    Public Enum dd5_HostConnection
        SATA
        USB
        Esata
        Network
        SAS
        Serial_Port
        Parallel_IDE
    End Enum

    Public Enum dd5_ProductFormfactor
        BayMount
        MicroRaid
        FlexMount
        DualSwap
    End Enum

    Public Enum dd5_pid
        Standard_Unit = 0
        Dictaphone = 1
        Firewire = 32
        EzBackup_ST = 37
        Serial_ATA = 48
        Evaluation_Unit = 254
    End Enum

    Public Structure solrotia_flash_BaseAddress
        Dim Uboot As UInteger
        Dim Env As UInteger
        Dim uImage As UInteger
        Dim uImage_size As UInteger
        Dim RootsFS As UInteger
        Dim RootsFS_size As UInteger
        Dim Configuration As UInteger
    End Structure

    Public Structure solrotia_flash_UpgardeAddress
        Dim uImage As UInteger
        Dim uImage_size As UInteger
        Dim RootsFS As UInteger
        Dim RootsFS_size As UInteger
    End Structure

    ''' <summary>
    ''' Base holds the base-image addresses and sizes, including the env and configuration areas.
    ''' Upgarde holds only the uImage and root file system addresses and sizes.
    ''' </summary>
    Public Structure solrotia_flash_addr
        Dim Base As solrotia_flash_BaseAddress
        Dim Upgarde As solrotia_flash_UpgardeAddress
    End Structure

    Public Enum mv6192MemberInfo
        UART
        SATA
        SPI
        Windows
        USB
        PCIExpress
        GbeMAC
        XORReg
        SecurityAccelerator
        SDIO
        TDM
        AUDIO
        TS
        SerialPorts
    End Enum

    Public Enum mvAttribuate
        NandFlah = 47
        SPIFlah = 30
        BootRom = 29
        PCiExpressIO = 224
        PCiExpressmemory = 232
    End Enum

    ''' <summary>
    ''' Fields follow MvChannelMemberOffset one for one, with Ports added at the end.
    ''' </summary>
    Public Structure mvSataChannel
        Dim channelNumber As Byte
        Dim requestQueuePciHiAddress As UInteger
        Dim requestQueuePciLowAddress As UInteger
        Dim responseQueuePciHiAddress As UInteger
        Dim responseQueuePciLowAddress As UInteger
        Dim DRQDataBlockSize As Byte
        Dim mvSataAdapter As UInteger
        Dim eDmaRegsOffset As UInteger
        Dim EdmaActive As Byte
        Dim queuedDMA As Byte
        Dim outstandingCommands As Byte
        Dim queueCommandsEnabled As Byte
        Dim noneUdmaOutstandingCommands As Byte
        Dim EdmaQueuedCommands As Byte
        Dim commandsQueueSize As Byte
        Dim reqInPtr As Byte
        Dim rspOutPtr As Byte
        Dim EDMAQueuePtrMask As Byte
        Dim EDMARequestInpMask As UInteger
        Dim PMSupported As Byte
        Dim deviceType As Byte
        Dim FBSEnabled As Byte
        Dim use128Entries As Byte
        Dim recoveredErrorsCounter As Byte
        Dim IsExt As Byte
        Dim protocolType As Byte
        Dim numberOfPorts As Byte
        Dim connected As Byte
        Dim vendorId As UShort
        Dim deviceId As UShort
        Dim productRevision As UShort
        Dim PMSpecRevision As Byte
        Dim pm_numberOfPorts As Byte
        Dim Ports() As block_dev_desc
    End Structure

    Public Structure mvWindow
        Dim Address As UInteger
        Dim ControlReg As UInteger
        Dim BaseReg As UInteger
        Dim ReMapLowReg As UInteger
        Dim ReMapHighReg As UInteger
        Dim Description As String
    End Structure
#End Region

End Class
