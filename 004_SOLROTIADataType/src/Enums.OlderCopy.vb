''' <summary>
''' Names the numeric codes the program passes around, grouped as nested enumerations in one class
''' that holds no fields or methods. The groups cover product and application identity, job outcomes
''' and error numbers, ATA command bytes and identify-block byte offsets, device command and
''' sub-command codes, schedule and request states, a monitor command set, VHD structure fields and
''' maintenance queries. There is no shared state and no call order; the only contract is each
''' member's number. A member without an explicit value takes the previous value plus one, starting
''' at 0, so inserting or reordering members renumbers everything after them, while members given
''' explicit values keep their numbers wherever they sit.
''' </summary>
Public Class Enums

    ''' <summary>
    ''' EzMigration is 0 and EzBackup is 1; Application_Type below is a separate type with its own
    ''' numbering, so a cast between the two carries the number, not the meaning:
    ''' ApplicationType.EzBackup (1) becomes Application_Type.DotNet.
    ''' </summary>
    Public Enum ApplicationType
        EzMigration
        EzBackup
    End Enum


    Public Enum Application_Type
        VB6
        DotNet
        Debug
        EzBackup50
    End Enum


    ''' <summary>
    ''' Positions 0 to 7 in declared order, EzBackup 0 through EzEraser 7; EzBackup50 is 4 here but
    ''' 3 in Application_Type.
    ''' </summary>
    Public Enum ProductsType
        EzBackup
        EzBackupOEM
        EzBackup101
        EzMigration
        EzBackup50
        PartitionExpress
        EzDuplicator
        EzEraser
    End Enum

    ''' <summary>
    ''' ShowAll is 3, the last value; a location inserted before it would push ShowAll to 4.
    ''' </summary>
    Public Enum BackupLocations
        Local
        Other
        Offsite
        ShowAll
    End Enum

    ''' <summary>
    ''' Outcome values run 0 to 23 by position, DoneSuccesfully 0 through
    ''' ModifiedSignatureCompletedSuccesfully 23, and the error block is pinned to start at 24 right
    ''' after them.
    ''' </summary>
    Public Enum EzImageStatus
        DoneSuccesfully
        DoneWithErrors

        SourceDriveIsMissing
        BackupDrivesIsMissing

        InvalidSignature
        InvalidLicense

        TargetDriveIsSmall
        AbortedByUser


        BothHandleAreIdentcal
        IvalidSourceDevice
        IvalidBackupDevice

        DriveSuccesfullyInitiliazed
        DriveFailedInitiliazed

        SuccesfullBackup
        SuccesfullRestore

        ConsolidationIsOver
        Consolodation_SourceDrivesIsMissing
        Consolodation_BackupDrivesIsMissing

        BootSectorSuccssfullyEreased
        EntireDiskSuccesfullyEreased
        EntireDiskRequestFailed

        DuplicationComletedSuccesfully
        DuplicationComletedWithErrors

        ''' <summary>
        ''' This member is 23, one below the pinned 24 of Err_OpenningFile; a new outcome added
        ''' after it would also be 24 and equal Err_OpenningFile, since Visual Basic accepts
        ''' duplicate enum values.
        ''' </summary>
        ModifiedSignatureCompletedSuccesfully 'these both value are not used by EzMigration



        'starting the erorr number from 24
        Err_OpenningFile = 24
        ''' <summary>
        ''' Errors after the pinned 24 count on by one: Err_GettingFileHandle 25,
        ''' Err_GettingVolumeHandle 26, up to Err_EzMountDriveIsNotInstalled 58; the blank line
        ''' before Err_InvalidRequest does not skip a number.
        ''' </summary>
        Err_GettingFileHandle
        Err_GettingVolumeHandle
        Err_ReadingFlashData
        Err_InvalidFlashDataRecord
        Err_InvalidZBackupDevice
        Err_ExecuteingDD4Command
        Err_FlashUpagrdeFailed
        Err_SendingATACommand
        Err_InvalidPartitionStructure
        Err_NotIplementedYet
        Err_UnidentifiedExtendedPartition
        Err_UnableToLockVolume
        Err_Marge_InvalidVhdFile
        Err_Marge_InvalidSnapFile
        Err_DD4IsNotInstalled
        Err_WritingData
        Err_RemovingDevice
        Err_RequiresReboot
        Err_FixingVistaBoot
        Err_ScanningInProgress
        Err_InvalidSourecDriveCapacity
        Err_InvalidTargetDriveCapacity
        Err_DisMountingDevice
        Err_InvalidPath
        Err_InvalidParameters
        Err_Allocating_Memory
        Err_UnableToIndentifyVolume
        Err_BufferSizeTooSmall
        Err_UnableToIndentifySourceDevice
        Err_InvalidVhdFileFormat
        Err_TragetDeviceIsNotFunctioning
        Err_UnableToIndentifyMIVEZO
        Err_DeletingSwapPartition
        Err_EzMountDriveIsNotInstalled

        ''' <summary>
        ''' The count continues from Err_InvalidRequest 59 through Err_FILEAtribuate_SPARSE 85.
        ''' </summary>
        Err_InvalidRequest
        Err_ErrorCreatingDeviceObject
        Err_CreatingSymbolincLink
        Err_InvalidSnapFileFormat
        Err_CreatingFile
        Err_ReadingBlockAllocationTable
        Err_InvalidDiskIndex
        Err_ReadingLDMBuffer
        Err_ReadingPrivateHeader
        Err_ReadingTOCTable
        Err_InvalidTOCTable
        Err_ReadingDataBaseHeader
        Err_InvalidDataBaseHeader
        Err_ReadingLDMRecords
        Err_ReadingFileData
        Err_VolumeIsNotMounted
        Err_FailedToSetDriveLayOut
        Err_DynamivDiskNotSupported
        Err_ReadingBootRecord
        Err_InavlidBootRecord
        Err_InvalidBoorRecordMarker
        Err_Compare_FileSizeMisMatch
        Err_ReadingData
        Err_Compare_FileDataFailed
        Err_FileAtribute_Compress
        Err_FileAtribute_ENCRYPTED
        Err_FILEAtribuate_SPARSE


    End Enum


    ''' <summary>
    ''' Each command byte is assigned explicitly, so order here carries no meaning and members can
    ''' be moved or added without changing any other value; the extended forms are separate codes,
    ''' e.g. Read_Verify &amp;H40 and Read_Verify_Extended &amp;H42.
    ''' </summary>
    Public Enum ATACommands
        Recalibrate = &H10
        Indentify_ATA_Device = &HEC
        Indentify_ATA_PIDrive = &HA1
        Set_Drive_Param = &H91

        Read_Multiple = &HC4
        Write_Multiple = &HC5
        Read_Verify = &H40
        Read_Ext_Multiple = &H29
        Write_Ext_Multiple = &H39
        Read_Udma = &HC8
        Write_Udma = &HCA
        Read_Extended_Udma = &H25
        Write_Extended_Udma = &H35
        Read_Verify_Extended = &H42


        Read_Native_Max_Address = &HF8
        Read_Native_Max_Address_Ext = &H27
        Set_Native_Max_Address = &HF9
        Set_Native_Max_Address_Ext = &H37

    End Enum


    ''' <summary>
    ''' Byte offsets into the 512-byte ATA identify block, where word N begins at byte 2N, e.g.
    ''' Model_Number 54 is word 27 and SecurityStatus 256 is word 128. The distance to the next
    ''' member gives a field's width: Serial_Number 20 to BufferType 40 is 20 bytes, and
    ''' Model_Number 54 to MultipleCommand 94 is 40 bytes.
    ''' </summary>
    Public Enum ATAIDBuffer
        General = 0
        CylPerDsk = 2
        Reserved1 = 4
        HdPerDsk = 6
        BytePerTrack = 8
        BytePerSector = 10
        SecPerTrack = 12
        reserved2 = 14
        Serial_Number = 20
        BufferType = 40
        BufferSize = 42
        NumberOfEcc = 44
        Revison = 46
        Model_Number = 54
        MultipleCommand = 94
        DoubleWordIO = 96
        DmaCompatbility = 98
        Capabilities = 100
        PIOTimingMode = 102
        DMATimingMode = 104
        CurrentValid = 106
        CurrCylinder = 108
        CurrtHeads = 110
        CurrtSecTrack = 112
        CurrentSectors = 114
        CurrentMultiple = 118
        ''' <summary>
        ''' LbaTotalSectors at 120 and SingalWordDma at 124 leave a 4-byte field.
        ''' </summary>
        LbaTotalSectors = 120
        SingalWordDma = 124
        MultiWordDma = 126
        AdvancedPIO = 128
        MinMultiWord = 130
        RecMultiWord = 132
        MinPIOWithIO = 134
        MinPIOWithOut = 136
        Reserved4 = 138
        QueueDepth = 150
        SataFeatureSupport = 152
        SATA = 154
        ATAMode = 160
        MinorVersion = 162
        CommandSetSupportA = 164
        CommandSetSupportB = 166
        CommandSetExten = 168
        CommandSetEnableA = 170
        CommandSetEnableB = 172
        CommandSetEnableC = 174
        UltraDmaModes = 176
        MaxTimeForSecurityEarse = 178
        MaxTimeForEnhanced = 180
        CurrentAdvancedPowerMang = 182
        MasterPassword = 184
        HardwreResetResult = 186
        VendorRecomendedAcoustic = 188
        Reserved6 = 190
        ''' <summary>
        ''' LbaTotalLarge at 200 and Reserved7 at 208 leave an 8-byte field.
        ''' </summary>
        LbaTotalLarge = 200
        Reserved7 = 208
        RemovableMediaFeatureSetSupport = 254
        SecurityStatus = 256
        Reserved8 = 258
        ''' <summary>
        ''' IdenBufferSig 510 and IDBufferCheckSum 511 are the two single bytes of the last word;
        ''' 511 is the only odd offset in the list.
        ''' </summary>
        IdenBufferSig = 510
        IDBufferCheckSum = 511

    End Enum

    Public Enum HPAOptions
        RemoveHPA
        CreateHPA
    End Enum

    Public Enum ImageType
        DedicatedImage
        SharedImage
    End Enum

    ''' <summary>
    ''' Each member after none is one bit, bits 0 to 5 and bit 8, so values combine with Or and are
    ''' tested with And, e.g. supported, enabled and locked give 1 Or 2 Or 4 = 7. Without the Flags
    ''' attribute, ToString on such a combination prints the number rather than the names.
    ''' </summary>
    Public Enum SecurityStatusValues
        none = 0
        SecuritySuported = 1
        SecurityEnabled = 2
        SecurityLocked = 4
        SecurityFrozen = 8
        SecurityCountExpire = &H10
        SecurityEnhacedEraseSupported = &H20
        SecurityLevel = &H100
    End Enum

    ''' <summary>
    ''' Values are pinned and run 10 (&amp;HA) through 20 (&amp;H14) with no gaps, so reordering the
    ''' list changes no code.
    ''' </summary>
    Public Enum MIVEZO_Products
        EzRaid_Bay = &HA
        EzBackup = &HB
        ZRaid = &HC
        EzBackupSwap = &HD
        EzCopy = &HE
        HSwap = &HF
        MicroRaid = &H10
        EzCopy_P = &H11
        Flex = &H12
        EzBackup247 = &H13
        Duplicator = &H14

    End Enum

    ''' <summary>
    ''' Sub-codes by position, Configuration 0 through AtapiBuffer 10.
    ''' </summary>
    Public Enum MIVEZO_ReadBuffers_Sub
        Configuration
        FlashConfigurationData
        ArrayBuffer
        InformationLogBuffer
        CopyCompareLogBuffer
        WriteLogBuffer
        MemoryBuffer
        ChannelsErrorsLogBuffers
        HostErrorsLogBuffers
        LibraryBuffer
        AtapiBuffer
    End Enum

    Public Enum MIVEZO_ResetPointers_Sub
        ResetIdenticalPointer
        ResetFlashUpgardePointers
    End Enum

    ''' <summary>
    ''' ATapiDevice 0, FixedIDE 1, Removable 2, whereas SwapIntefarceType below numbers REmovable 1
    ''' and Fixed 2, so converting between the two by value swaps fixed and removable.
    ''' </summary>
    Public Enum MIVEZO_DeviveType_Sub
        ATapiDevice
        FixedIDE
        Removable
    End Enum

    ''' <summary>
    ''' Buzzer_ON is 0 and Buffer_OFF is 1, so the on state is the zero value an unset variable
    ''' holds.
    ''' </summary>
    Public Enum MIVEZO_Buzzer_Sub
        Buzzer_ON
        Buffer_OFF
    End Enum

    ''' <summary>
    ''' Pinned so that a bit value of 0 or 1 converts directly to OFF_ or ON_.
    ''' </summary>
    Public Enum DIPSwitch
        OFF_ = 0
        ON_ = 1
    End Enum

    ''' <summary>
    ''' Locked is 0, so a fresh KeyLock variable reads as Locked.
    ''' </summary>
    Public Enum KeyLock
        Locked
        UnLocked
    End Enum

    ''' <summary>
    ''' none through Solid_Red take 0 to 6 by position; Solid_Green_FixedMode is pinned to 15
    ''' (&amp;HF), leaving 7 to 14 unnamed, so a color added after Solid_Red gets 7 without
    ''' disturbing it.
    ''' </summary>
    Public Enum SwapLedValues
        none
        Flashing_Orange
        Flashing_Red
        Flashing_Green
        Solid_Green
        Flashing_Green_Red
        Solid_Red
        Solid_Green_FixedMode = &HF
    End Enum

    ''' <summary>
    ''' Positions 0 to 25, _Type 0 through _DetectedDrive 25, e.g. _LedPosition 9 and
    ''' _DiskModelNumber 22; any insertion shifts every later member's number.
    ''' </summary>
    Public Enum SwapOffsets
        _Type
        _Interface
        _DriveCondition
        _MountUnMount
        _StartupWriteProtect
        _WriteProtectStatus
        _DipSwitchPosition
        _KeyLockPosition
        _BiosType
        _LedPosition
        _FPGARevistionLevel
        _FrimwareRevision
        _PowerCondition
        _StartupMountUnMount
        _ControllerSerialNumber
        _OpertaionMode
        _TransferMode
        _DllVersion
        _Channel
        _MasterSlave
        _AllowedFeatures
        _SelectedLogicalUnit
        _DiskModelNumber
        _DiskSerialNumber
        _RotationPhase
        _DetectedDrive
    End Enum

    Public Enum SwapIntefarceType
        ATAPI
        REmovable
        Fixed
    End Enum

    ''' <summary>
    ''' Positions 0 to 19, _Validation 0 through _UserPassword 19; _KeyLockPosition is 12 here but 7
    ''' in SwapOffsets, so the two lists cannot share one index.
    ''' </summary>
    Public Enum DD4DeviceOffsets
        _Validation
        _DD4Protocol
        _DD4DeviceType
        _ATASupport
        _BaseBiosVersion
        _FpgaBaseCodeRev
        _UpgardeBiosVersion
        _FpgaUpgardeCodeRev
        _CurrentRunningBios
        _DD4SerialNumber
        _DriveModelNumber
        _DriveSerialNumber
        _KeyLockPosition
        _LedColor
        _DIPSwitchPositions
        _InterfaceType
        _SecurityLevel
        _SecurityStatus
        _MasterPassword
        _UserPassword
    End Enum

    'EzBackup Enumertations
    Public Enum ReturnCodes
        ''' <summary>
        ''' SUCCESS is 0, so CBool on a ReturnCodes value gives False for success and True for
        ''' FAILURE or Cancled.
        ''' </summary>
        SUCCESS
        FAILURE
        Cancled
    End Enum

    ''' <summary>
    ''' Ready is 0, the value an unassigned ScheduleStatus holds; Missed is 6.
    ''' </summary>
    Public Enum ScheduleStatus
        Ready
        Running
        Success
        Failed
        Canceled
        Disabled
        Missed
    End Enum

    ''' <summary>
    ''' None takes 0, pushing Sunday to 1 and Saturday to 7, one above System.DayOfWeek where Sunday
    ''' is 0; converting needs that offset, e.g. DayOfWeek.Monday (1) corresponds to
    ''' DaysOfTheWeek.Monday (2).
    ''' </summary>
    Public Enum DaysOfTheWeek
        None
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

#Region "DD4ErrorCodes"
    ''' <summary>
    ''' Codes are positional from 0, and the Err_NotUsed members hold places so that named codes
    ''' land on their numbers: Err_NotUsed_0 to Err_NotUsed_32 fill 0 to 32, putting
    ''' Err_InvalidChannel at 33.
    ''' </summary>
    Public Enum DD4ErrorCodes

        'error codes defined in EzBackup mivezo class 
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
        Err_InvalidChannel                                                  'Error_33
        Err_TargetDriveIsSmallerThenActiveChannel
        ''' <summary>
        ''' The pinned 35 and 36 equal what position gives, so they change nothing now; removing a
        ''' member above would leave 34 unused with these still at 35 and 36, and adding one would
        ''' make Err_TargetDriveIsSmallerThenActiveChannel 35 as well.
        ''' </summary>
        Err_UtilityCommandError = 35
        Err_UtilityCommandNotSupported = 36
        ''' <summary>
        ''' Counting resumes from the pinned 36: Err_UtilitySubCommandNotSupported 37,
        ''' Err_BrokenArray 38, Err_MemoryTedtFailure 39.
        ''' </summary>
        Err_UtilitySubCommandNotSupported
        Err_BrokenArray
        Err_MemoryTedtFailure                                               'Error_39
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
        ''' <summary>
        ''' Later Err_NotUsed members carry hex suffixes equal to their values: Err_NotUsed_4D is
        ''' &amp;H4D = 77, Err_NotUsed_52 is 82, Err_NotUsed_5F is 95.
        ''' </summary>
        Err_NotUsed_4D                                                              'Error_77
        Err_NotUsed_4E
        Err_NotUsed_4F
        ''' <summary>
        ''' Err_DriveIsAlradyLocked is 80 (&amp;H50) and Err_InavlidSecurityPassword 81 (&amp;H51).
        ''' </summary>
        Err_DriveIsAlradyLocked
        Err_InavlidSecurityPassword
        Err_NotUsed_52                                                               'Error_82
        Err_NotUsed_53
        Err_NotUsed_54
        Err_NotUsed_55
        Err_NotUsed_56
        Err_NotUsed_57                                                                  'Error_87
        Err_NotUsed_58
        Err_NotUsed_59
        Err_NotUsed_5A
        Err_NotUsed_5B
        Err_NotUsed_5C
        Err_NotUsed_5D
        Err_NotUsed_5E
        Err_NotUsed_5F
        '********************************  Messages  **************************************
        '-----------------------------------------------------------------------------------

        Msg_RequestedChannelIsQualified                               'Error_96
        ''' <summary>
        ''' Messages share the numbering after the errors, Msg_RequestedChannelIsQualified 96
        ''' (&amp;H60) through Msg_MustBePowerCycle 105, so messages and errors differ only by
        ''' range: 96 and above are the Msg_ members.
        ''' </summary>
        Msg_ScanningForDriveInTheRequestedChannel
        Msg_UdmaMode
        Msg_PioMode
        Msg_ScanningBackupChannel
        Msg_ChannelDiagnosticIsOver
        Msg_CanNotExecuteDiagWithCurrentChannel
        Msg_InvalidDiagnosticRequest
        Msg_SettingdiskWriterArray
        Msg_MustBePowerCycle                                                        'Message_105


    End Enum
#End Region

#Region "MIVEZO Support Commands"
    ''' <summary>
    ''' Command codes by position from 0: MIVEZO_QualifyChannel is 9 as its note says, and
    ''' MIVEZO_Duplicate is 23. Inserting in the middle renumbers every later command.
    ''' </summary>
    Public Enum MIVEZO_Commands
        MIVEZO_Initilization
        MIVEZO_SetPointers
        MIVEZO_ResetPointers
        MIVEZO_SelectChannel
        MIVEZO_ReadBuffers
        MIVEZO_WriteBuffers
        MIVEZO_ReadIDBuffer
        MIVEZO_ArrayControl
        MIVEZO_BuzzerControl
        MIVEZO_QualifyChannel                               'Main_Command_9   
        MIVEZO_SetFactoryValues
        MIVEZO_RebuildChannel
        MIVEZO_FlashSupports
        MIVEZO_Reboot
        MIVEZO_AbortLastCommand
        MIVEZO_LibrarySupports
        MIVEZO_RealTimeClock
        MIVEZO_LcdControl
        MIVEZO_MountDisMount
        MIVEZO_Diagnostic
        MIVEZO_Security
        MIVEZO_SwitchDeviceType
        MIVEZO_ScanChannel
        MIVEZO_Duplicate

    End Enum

    ''' <summary>
    ''' none is 0 and SetPassword is pinned to &amp;HF1 (241); the rest count on from it, Unlock
    ''' &amp;HF2 through DisablePassword &amp;HF6 (246), so inserting a member above DisablePassword
    ''' renumbers it.
    ''' </summary>
    Public Enum MIVEZO_Security_Sub
        none = &H0
        SetPassword = &HF1
        Unlock
        EreasePrepare
        EreaseUnit
        FreezeLock
        DisablePassword
    End Enum

    Public Enum MIVEZO_SecurityLevel

        High
        Maximum

    End Enum

#End Region

#Region "Buffer Handling"
    Public Enum PassThruTypes
        ATA
        VendorSpecific
    End Enum

    ''' <summary>
    ''' None is last at 4, so an unassigned DD4ProtocolTransfer holds ATAPIBuffer (0), not None.
    ''' </summary>
    Public Enum DD4ProtocolTransfer
        ATAPIBuffer
        ATABuffer
        FileTransfer
        SerialPort
        None
    End Enum
#End Region


#Region "EzBackup 200"

#Region "Hidden Protected Areas(HPA)"

    ''' <summary>
    ''' Invalid is 4, the last value; the zero default is ImageBackup, so an unset BackupModes reads
    ''' as ImageBackup, not Invalid.
    ''' </summary>
    Public Enum BackupModes
        ImageBackup
        Mirroring
        IncrementalPartition
        FileBackup
        Invalid
    End Enum

    Public Enum ServerTypes
        FTP
        WEB

    End Enum

#End Region

#Region "EzBackup 200"
  
    ''' <summary>
    ''' DedicatedDrive 0 and SharedDrive 1 line up with ImageType's DedicatedImage 0 and SharedImage
    ''' 1, so a cast between the two keeps the meaning.
    ''' </summary>
    Public Enum DedicationModes
        DedicatedDrive
        SharedDrive
    End Enum

    Public Enum ServerType
        Access
        Sql
        Both
    End Enum

    ''' <summary>
    ''' Commands by position, EzStartMonitor 0 through Exclude_ModifyGuid 49; only appending at the
    ''' end leaves existing numbers unchanged.
    ''' </summary>
    Public Enum Spy_COMMANDs

        EzStartMonitor
        EzStopMonitor
        EzEnableLogWrites
        EzDisableLogWrites
        EzGetVersion
        EzSwitchLogFile
        EzCloseCurrentHandle
        GetCurrentFilePointer
        EreaseMofidfiedFile
        ''' <summary>
        ''' The journal block 9 to 18 and the exclude block 19 to 28 list matching operations in the
        ''' same order, so each Exclude_ member is its journal counterpart plus 10, e.g.
        ''' Jorna_AddFile 9 and Exclude_AddFile 19.
        ''' </summary>
        Jorna_AddFile
        Jorna_RemoveFile
        Jornal_Enable
        Jornal_Disable
        GetJornalFileList
        GetJornalInformation
        Jornal_Enable_Debug
        Jornal_Disable_Debug
        Jornal_Update_List
        Jornal_DispplayList
        Exclude_AddFile
        Exclude_RemoveFile
        Exclude_Enable
        Exclude_Disable
        GetExcludeFileList
        GetExcludeInformation
        Exclude_Enable_Debug
        Exclude_Disable_Debug
        Exclude_Update_List
        Exclude_DispplayList
        ''' <summary>
        ''' SourceDrive_AddVolume is 29 and SourceDrive_RemoveAllVolumes 35, with the delete-list
        ''' members at 32 to 34 between them.
        ''' </summary>
        SourceDrive_AddVolume
        SourceDrive_RemoveVolume
        SourceDrive_DispplayList
        EreaseDeleteFilesList
        EzSwitchDeleteFilesList
        GetCurrentDeleteFilesListPointer
        SourceDrive_RemoveAllVolumes
        RegisterForNotification
        GetMountPoints
        SetLastUpdateDate
        GetSymbolicNameMountPoint
        LogDeleteFiles_Enable
        LogDeleteFiles_Disable
        LogDiagnosticItem_Enable
        LogDiagnosticItem_Disable
        EreaseRenameFilesList
        EzSwitchRenameFilesList
        EreaseMasterLogFilesList
        EzSwitchMasterLogFilesList
        NewBackupModeSetting
        Exclude_ModifyGuid

    End Enum

#End Region

#End Region


#Region "EzBackup GUI"

    Public Enum EzTouchIndetification
        None
        Prolific
        SunPlus
    End Enum

    ''' <summary>
    ''' Pinned codes where the high hex digit gives the mode, 1 for PIO and 2 for DMA, and the low
    ''' digit the direction, 0 for in and 1 for out; NoData is 0.
    ''' </summary>
    Public Enum SunPlusProtocols
        NoData = 0
        PioDataIn = &H10
        PioDataOut = &H11
        DmaDataIn = &H20
        DmaDataOut = &H21

    End Enum

    ''' <summary>
    ''' CountingRecords is 4, after both completion phases, so a test such as phase &gt;=
    ''' CompletedSuccessfully also matches it.
    ''' </summary>
    Public Enum FirmWareUpgradePhase
        Erasing
        Programing
        CompletedSuccessfully
        CompletedwithErrors
        CountingRecords
    End Enum

    Public Enum JornalTypes
        JornalType_Directories
        JornalType_Specific_Flies
        JornalType_Extension
    End Enum


    ''' <summary>
    ''' EzBackup_Starting is pinned to 128 and the rest follow by one, EzBackup_Clsoing 129 through
    ''' EzBackup_SaveHandle 137.
    ''' </summary>
    Public Enum Service_Commands
        EzBackup_Starting = 128
        EzBackup_Clsoing
        EzGuard_SourceArival
        EzGuard_BackupArival
        EzGuard_SourceRemoved
        EzGuard_BackupRemoved
        EzGuard_Disable_ConsentPromptBehaviorAdmin
        EzGuard_Revert_ConsentPromptBehaviorAdmin
        EzGuard_IsRunning
        EzBackup_SaveHandle

    End Enum


    Public Enum MyApplications
        EzBackup
        EzGuard
    End Enum

#End Region


    Public Enum RequestType
        Backup
        Restore
        Compare

    End Enum


    ''' <summary>
    ''' Positions 0 to 11, Copy 0 through ExpendingFile 11.
    ''' </summary>
    Public Enum RequestPhase
        Copy
        DuplicatingData
        ComparingData
        SizeCalculation
        MergingFiles
        DuplicateVhdFile
        SnapFilesConsildation
        CreatingNewVhd
        CreateNewDisk_MergingNewData
        Compressing 
        Formating 
        ExpendingFile
    End Enum

    ''' <summary>
    ''' bbbb takes 0 and None 1, so a variable never assigned reads as bbbb rather than None.
    ''' </summary>
    Public Enum OptimizeDriveFor     'this structure is used when duplicate files to another storage device. 
        bbbb                        'This is used only to verify if this structure variable is selected in EzBackup Gui 
        None                        'This is the default type 
        Performance                 'this type is used to avoid the pre optimized drive letter
        QuickRemoval                'this type is used to avoid the pre optimized drive letter
    End Enum

    ''' <summary>
    ''' Disabled is 0, the value an unset field of this type holds.
    ''' </summary>
    Public Enum FileDuplication_CallBack    'this enumeration is used to identify if the invoked call back method is sent from
        Disabled                            'direct file call bak or from EzBackup 
        Enabled
    End Enum

    Public Enum DLEditCommnads
        AssignPressistDriveLetter
        RemovePressistDriveLetter
        AssignTemporaryDLetter
        RemoveTemporaryDLetter

    End Enum


#Region "EzSwapUtility"

#Region "Flash Commands"
    Public Enum TransferMode
        PIO
        UDMA

    End Enum

#End Region

#End Region


#Region "Vhd Related Enumerations"
    ''' <summary>
    ''' DiskFooter through SpecificData take 0 to 3; CurrentBlock is pinned to 5, leaving 4 without
    ''' a name.
    ''' </summary>
    Public Enum VhdDataType
        DiskFooter
        DynamicDiskHeader           'Dynamic and Differencial
        BlockAllocationTable        'Dynamic and Differencial
        SpecificData                 'Only Differencial
        CurrentBlock = 5
    End Enum

    ''' <summary>
    ''' Fields numbered by position, Vhd_Cockie 0 through Vhd_SavedState 14, e.g. Vhd_CurrentSize 9
    ''' and Vhd_CheckSum 12.
    ''' </summary>
    Public Enum VHD_FooterBuffer
        Vhd_Cockie
        Vhd_Features
        Vhd_FileFormatVer
        Vhd_DataOffset
        Vhd_TimeStamp
        Vhd_CreatorApplication
        Vhd_CreatorVersion
        Vhd_CreatorHostOS
        Vhd_OriginalSize
        Vhd_CurrentSize
        Vhd_DiskGeometry
        Vhd_DiskType
        Vhd_CheckSum
        Vhd_UniqueId
        Vhd_SavedState
    End Enum



    ''' <summary>
    ''' By position 0 to 17; the eight locator entries take 10 through 17, so
    ''' VhdDisk_ParentLocatorEntry N is 9 + N.
    ''' </summary>
    Public Enum VHD_DynamicBuffer
        VhdDisk_Cockie
        VhdDisk_DataOffset
        VhdDisk_TableOffset
        VhdDisk_HeaderVersion
        VhdDisk_MaxtableEnries
        VhdDisk_BlockSize
        VhdDisk_CheckSum
        VhdDisk_ParentUniqeId
        VhdDisk_ParentTimeStamp
        VhdDisk_ParentUniqeName
        VhdDisk_ParentLocatorEntry1
        VhdDisk_ParentLocatorEntry2
        VhdDisk_ParentLocatorEntry3
        VhdDisk_ParentLocatorEntry4
        VhdDisk_ParentLocatorEntry5
        VhdDisk_ParentLocatorEntry6
        VhdDisk_ParentLocatorEntry7
        VhdDisk_ParentLocatorEntry8
    End Enum


#End Region

#Region "Maintenence Options"

    Public Enum MaintenenceOptions

        Extened
        Expired

    End Enum


    ''' <summary>
    ''' MaintenenceDate 0 through IsActivated 7.
    ''' </summary>
    Public Enum QueryType

        MaintenenceDate
        GetPendingTotalMessages
        GetPenddingMessages
        AnyUpdateUpgardeAvalible
        GetUserID
        UserInformation
        IsRegistered
        IsActivated

    End Enum

    ''' <summary>
    ''' Minor 0, Major 1, Intermediate 2, so numeric order does not follow size: UpdateType.Major
    ''' &lt; UpdateType.Intermediate is True.
    ''' </summary>
    Public Enum UpdateType

        Minor
        Major
        Intermediate

    End Enum

    ''' <summary>
    ''' NewUser 0 through UpdateMaintenanceDate 9.
    ''' </summary>
    Public Enum NotificationType
        NewUser
        Activation
        UpdateUserConactInfo
        RecoveryCDDownLoad
        RecoveryCDCreation
        UnInstall
        ExipredDemo
        ExistingUser
        UpdateRegNowUser
        UpdateMaintenanceDate

    End Enum

#End Region

#Region "RTC Commands"

    ''' <summary>
    ''' Create is 0, the value an unset mode holds, and Remove is 1.
    ''' </summary>
    Public Enum WakupTimersModes
        Create
        Remove


    End Enum
#End Region


End Class
