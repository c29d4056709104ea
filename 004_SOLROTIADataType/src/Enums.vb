''' <summary>
''' Enums gathers the program's shared numeric codes as nested enumerations, plus a few shared
''' read-only GUID strings; it has no methods and no instance state. Regions group the codes by
''' area: ATA identify-buffer offsets and opcodes, controller command and error codes, array and
''' channel status, imaging results, VHD fields, firmware, swap-dock state, file-system search
''' options, mounting, monitor and service commands, licensing, grid display, scheduling, backup,
''' boot configuration, drive letters and partition types. Three kinds of enumeration appear. Some
''' give every member an explicit hardware or on-disk number. Some take each value from the member's
''' position, so inserting a member renumbers all later ones. Some declare aliases that share a
''' value with another member.
''' </summary>
Public Class Enums

#Region "Disk Drives"

    Public Enum PassThruTypes
        ATA = 0
        VendorSpecific = 1
        SCSI = 2
    End Enum

    ''' <summary>
    ''' Values are byte offsets into the 512-byte IDENTIFY DEVICE data, so ATA word n sits at byte
    ''' 2n. For example, Serial_Number 20 is word 10, Model_Number 54 is word 27 and
    ''' CommandSetSupportA 164 is word 82.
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
        ''' <summary>
        ''' Where fields run back to back, the gap to the next entry is the field's length.
        ''' Serial_Number runs from 20 to 40, which is 20 bytes. Revison runs from 46 to 54, which
        ''' is 8 bytes. Model_Number runs from 54 to 94, which is 40 bytes.
        ''' </summary>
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
        'Words [54-57]
        CurrentValid = 106
        'Translated Cylinders
        CurrCylinder = 108
        'Translated Heads
        CurrtHeads = 110
        'Translated Sectors
        CurrtSecTrack = 112
        'Lower word of capacity in LBA mode
        CurrentSectors = 114
        CurrentMultiple = 118
        ''' <summary>
        ''' LbaTotalSectors spans bytes 120 to 124, so it is a 4-byte count (words 60 and 61).
        ''' LbaTotalLarge spans 200 to 208, so it is 8 bytes (words 100 to 103), wide enough for
        ''' 48-bit sector counts.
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
        'word 85
        CommandSetEnableA = 170
        'word 86
        CommandSetEnableB = 172
        'word 87
        CommandSetEnableC = 174
        UltraDmaModes = 176
        MaxTimeForSecurityEarse = 178
        MaxTimeForEnhanced = 180
        CurrentAdvancedPowerMang = 182
        MasterPassword = 184
        HardwreResetResult = 186
        VendorRecomendedAcoustic = 188
        Reserved6 = 190
        LbaTotalLarge = 200
        Reserved7 = 208
        RemovableMediaFeatureSetSupport = 254
        ''' <summary>
        ''' SecurityStatus at byte 256 is word 128. Its bits are the flags named in
        ''' SecurityStatusValues.
        ''' </summary>
        SecurityStatus = 256
        Reserved8 = 258
        ''' <summary>
        ''' IdenBufferSig and IDBufferCheckSum are the two bytes of word 255. They are the only
        ''' entries one byte apart instead of a whole word. Under ATA, the high byte is set so that
        ''' all 512 bytes sum to zero modulo 256.
        ''' </summary>
        IdenBufferSig = 510
        IDBufferCheckSum = 511

    End Enum

    ''' <summary>
    ''' The codes follow a pattern: the low bit gives direction (0 in, 1 out) and the high nibble
    ''' gives the transfer kind (1 PIO, 2 DMA).
    ''' </summary>
    Public Enum SunPlusProtocols
        NoData = 0
        PioDataIn = &H10
        PioDataOut = &H11
        DmaDataIn = &H20
        DmaDataOut = &H21
        ''' <summary>
        ''' FirmWare_Update has no explicit value, so it continues from DmaDataOut and becomes
        ''' &amp;H22.
        ''' </summary>
        FirmWare_Update
    End Enum

    Public Enum EzTouchIndetification
        None = 0
        Prolific = 1
        SunPlus = 2
        ''' <summary>
        ''' Identified follows SunPlus and so takes 3.
        ''' </summary>
        Identified
    End Enum

#End Region

#Region "MIVEZO"
    ''' <summary>
    ''' Command codes are positional, from 0 (MIVEZO_Initilization) to 23 (MIVEZO_Duplicate). A command
    ''' inserted anywhere but the end moves every later code.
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
        MIVEZO_QualifyChannel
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
        ''' <summary>
        ''' Send_Device_Type_Command comes after the 24 positional commands and takes 24.
        ''' </summary>
        Send_Device_Type_Command
    End Enum

    Public Enum MIVEZO_ResetPointers_Sub
        ResetIdenticalPointer = 0
        ResetFlashUpgardePointers
    End Enum

    ''' <summary>
    ''' The sub-codes are positional, from Configuration 0 to AtapiBuffer 10.
    ''' </summary>
    Public Enum MIVEZO_ReadBuffers_Sub
        Configuration = 0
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

    Public Enum MIVEZO_Buzzer_Sub
        Buzzer_ON = 0
        ''' <summary>
        ''' Buffer_OFF takes 1, following Buzzer_ON's explicit 0.
        ''' </summary>
        Buffer_OFF
    End Enum

    Public Enum MIVEZO_DeviveType_Sub
        ATapiDevice = 0
        FixedIDE
        Removable
    End Enum

    ''' <summary>
    ''' The sub-commands are consecutive from &amp;HF1 to &amp;HF6. none is 0 and lies outside that
    ''' run.
    ''' </summary>
    Public Enum MIVEZO_Security_Sub
        none = &H0
        SetPassword = &HF1
        Unlock = &HF2
        EreasePrepare = &HF3
        EreaseUnit = &HF4
        FreezeLock = &HF5
        DisablePassword = &HF6
    End Enum

    ''' <summary>
    ''' High 0 and Maximum 1 line up with the clear and set states of the SecurityLevel bit
    ''' (&amp;H100) in SecurityStatusValues.
    ''' </summary>
    Public Enum MIVEZO_SecurityLevel
        High = 0
        Maximum
    End Enum

    ''' <summary>
    ''' Numbering starts at 10, so the values 0 to 9 name no member. Each later product adds one,
    ''' ending with the last entry at 26.
    ''' </summary>
    Public Enum MIVEZO_Products
        EzRaid_Bay = 10
        EzBackup
        ZRaid
        EzBackupSwap
        EzCopy
        HSwap
        MicroRaid
        EzCopy_P
        Flex
        EzBackup247
        Duplicator
        EZ_solution_powerHouse_
        SATA_Flex_Mount_External_Hard_Drive_Mounting_Docks_3_5_PERSONAL_
        VT101_USB_FireWire_Enclosure_3_5__with_optional_Mulit_Drive_Rotator_1_to_1
        VT111_SATA_Triple_Hot_Swap_3_5__HDD_Dock
        VTOP_100_ATA_External_to_SATA_RAID_Enclosure__5_25_Form_Factor
        VTOP_200_SATA_Dual_Hot_Swap_3_5__HDD_Dock
    End Enum


    Public Enum ATAXPPassthruCommand
        ''' <summary>
        ''' ID_DRIVE has the same value, &amp;HEC, as ATACommands.Indentify_ATA_Device and
        ''' ATACommands.Identify_Device.
        ''' </summary>
        ID_DRIVE = &HEC
    End Enum

    Public Enum VStatus
        Success
    End Enum

    ''' <summary>
    ''' Every member here carries an explicit ATA opcode. The 48-bit "Ext" forms have opcodes of
    ''' their own and are not derived from the 28-bit ones; for example, Read_Verify is &amp;H40 and
    ''' Read_Verify_Extended is &amp;H42.
    ''' </summary>
    Public Enum ATACommands
        Recalibrate = &H10
        Indentify_ATA_Device = &HEC
        ''' <summary>
        ''' &amp;HA1 identifies a packet (ATAPI) device, while &amp;HEC identifies an ATA device.
        ''' Both return a 512-byte buffer laid out as in ATAIDBuffer.
        ''' </summary>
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
        ''' <summary>
        ''' Each native-max command comes as a pair of 28-bit and 48-bit opcodes: read is F8 and 27,
        ''' and set is F9 and 37.
        ''' </summary>
        Read_Native_Max_Address = &HF8
        Read_Native_Max_Address_Ext = &H27
        Set_Native_Max_Address = &HF9
        Set_Native_Max_Address_Ext = &H37
        ''' <summary>
        ''' This alias shares &amp;HEC with Indentify_ATA_Device. When several names share a value,
        ''' [Enum].ToString may return any one of them, so text produced from &amp;HEC is not fixed
        ''' to either name.
        ''' </summary>
        Identify_Device = Indentify_ATA_Device
        Read_Sectors_Ext = &H24
        Set_Features = &HEF
        Enter_Sleep_Mode = &HE6
        Pakcet = &HA0
    End Enum

    ''' <summary>
    ''' None is last, so it is 4. A variable that is never assigned holds 0, which is ATAPIBuffer,
    ''' not None.
    ''' </summary>
    Public Enum DD4ProtocolTransfer
        ATAPIBuffer
        ATABuffer
        FileTransfer
        SerialPort
        None
    End Enum


    ''' <summary>
    ''' The values are positions from _Validation 0 to _UserPassword 19, not byte offsets.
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

    ''' <summary>
    ''' Every value comes from the member's position, apart from the explicit 35 and 36 below.
    ''' Converting a device's number with CType succeeds even when no member matches, so
    ''' [Enum].IsDefined is how to tell a known code from an unknown one.
    ''' </summary>
    Public Enum DD4ErrorCodes
        Err_NotUsed_0
        Err_NotUsed_1
        Err_NotUsed_2   '                               2
        Err_NotUsed_3   '                               3
        Err_NotUsed_4        '                            4
        Err_NotUsed_5        '                            5

        Err_NotUsed_6      '                              6
        Err_NotUsed_7    '                                7
        Err_NotUsed_8   '                                8
        Err_NotUsed_9    '                               9
        Err_NotUsed_10    '                              10
        Err_NotUsed_11    '                              11
        Err_NotUsed_12 ' 12 'Command Completed successfully, but data is not valid

        Err_NotUsed_13    '                              13
        Err_NotUsed_14    '                              14
        Err_NotUsed_15  '                                15
        Err_NotUsed_16     '                             16
        Err_NotUsed_17  '                                17
        Err_NotUsed_18     '                             18
        Err_NotUsed_19       '                           19
        Err_NotUsed_20    '                              20
        Err_NotUsed_21        '                           21
        Err_NotUsed_22 ' 22 'Command code changed in the middle of the Transaction
        Err_NotUsed_23    '                              23
        Err_NotUsed_24       '                           24
        '   Data buffer selector or Data Offset address or both, is invalid
        Err_NotUsed_25       '                           25

        Err_NotUsed_26    '                              26
        Err_NotUsed_27    '                              27
        Err_NotUsed_28      '                            28
        'Command is rejected, because of Invalid combination of parameters
        Err_NotUsed_29     '                             29

        Err_NotUsed_30     '                             30
        Err_NotUsed_31     '                             31
        Err_NotUsed_32     '                             32
        Err_InvalidChannel '                            33
        Err_TargetDriveIsSmallerThenActiveChannel ' 34 'Target is smaller then the  Active Channel
        ''' <summary>
        ''' The explicit 35 equals the position this member would take anyway. Removing "= 35" would
        ''' leave every value unchanged, as long as the members above keep their count.
        ''' </summary>
        Err_UtilityCommandError = 35 'in middil of utility command
        ''' <summary>
        ''' The explicit 36 restarts the count, and every entry below follows on
        ''' from 36: Err_DupliDiskIsBusy is 40, Err_InavlidSecurityPassword is 81 and
        ''' Msg_MustBePowerCycle is 105.
        ''' </summary>
        Err_UtilityCommandNotSupported = 36 'command is Not Supported
        Err_UtilitySubCommandNotSupported 'Subcommand is not supported     '     37
        Err_BrokenArray
        Err_MemoryTedtFailure
        Err_DupliDiskIsBusy  '                         40
        Err_ChannelIsBusy  '                           41
        Err_InavlidDataBuffer  '                       42
        Err_LogBufferIsFull  '                         43
        Err_FlashUpgradeFailure  '                     44
        Err_Channel_1_KeyLockIsOpen  '                 45
        Err_Channel_2_KeyLockIsOpen  '                 46
        Err_Channel_3_KeyLockIsOpen  '                 47
        Err_Channel_1_NotInstalled  '                  48
        Err_Channel_2_NotInstalled  '                  49
        Err_Channel_3_NotInstalled  '                  50
        Err_CanNotQualifyTheActiveChannel  '           51
        Err_RequestedChannelIsNotQualified  '          52
        Err_CommandBlockChecksumError  '               53
        Err_CommandBlockConstantError  '               54
        Err_CommandBlockParameterError  '              55
        Err_CommandBlockDataNotValid  '                56
        Err_Channel_1_PowerIsOff  '                    57
        Err_Channel_2_PowerIsOff  '                    58
        Err_Channel_3_PowerIsOff  '                    59
        Err_InvalidFlashRequest  '                     60
        Err_Undefined  '                               61
        Err_FalshSegmetIsnotErased  '                  62
        Err_FlashProgrammingHasFailed  '               63
        Err_ChennalsAreNotInMirrorMode  '              64
        Err_FalshProgrammingChecksumError  '           65
        Err_TagetIsSmaller  '                          66
        Err_InvalidSource  '                           67
        Err_InavlidTagets  '                           68
        Err_LibraryChecksumError  '                    69
        Err_LibraryModelNumberError  '                 70
        Err_LibrarySerialNumberError '                 71
        Err_LibraryCapacityError  '                    72
        Err_TotalPartitionCapacityError  '             73
        Err_InvalidLibraryPartition  '                 74
        Err_TargetDriveDoNotSupport48Bit '             75
        Err_WrongUpgradeFile  '                        76
        ''' <summary>
        ''' These placeholder suffixes are the codes in hexadecimal: &amp;H4D is 77, &amp;H4E is 78
        ''' and &amp;H4F is 79.
        ''' </summary>
        Err_NotUsed_4D  '                              77
        Err_NotUsed_4E  '                              78
        Err_NotUsed_4F  '                              79
        Err_DriveIsAlradyLocked '                      80
        Err_InavlidSecurityPassword     '              81
        ''' <summary>
        ''' The placeholders from here to Err_NotUsed_5F cover 82 (&amp;H52) to 95 (&amp;H5F), with
        ''' the hexadecimal suffix again naming the value.
        ''' </summary>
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

        ''' <summary>
        ''' The message codes begin at 96 (&amp;H60), the first value after the Err_NotUsed_5F
        ''' placeholder.
        ''' </summary>
        Msg_RequestedChannelIsQualified
        Msg_ScanningForDriveInTheRequestedChannel
        Msg_UdmaMode
        Msg_PioMode
        Msg_ScanningBackupChannel
        Msg_ChannelDiagnosticIsOver
        Msg_CanNotExecuteDiagWithCurrentChannel
        Msg_InvalidDiagnosticRequest
        Msg_SettingdiskWriterArray
        Msg_MustBePowerCycle
    End Enum

    Public Enum JornalTypes
        JornalType_Directories
        JornalType_Specific_Flies
        JornalType_Extension
    End Enum

    Public Enum KeyLock
        Locked
        UnLocked
    End Enum

    Public Enum Channels
        Primay
        Mirrored
    End Enum

    Public Enum DIPSwitch
        OFF_
        ON_
    End Enum

    ''' <summary>
    ''' The values are single-bit flags meant to be combined with Or and tested with And. For
    ''' example, a status of &amp;H7 means supported, enabled and locked, and (&amp;H7 And
    ''' SecurityFrozen) is 0, meaning not frozen.
    ''' </summary>
    Public Enum SecurityStatusValues
        none = &H0
        SecuritySuported = &H1
        SecurityEnabled = &H2
        SecurityLocked = &H4
        SecurityFrozen = &H8
        SecurityCountExpire = &H10
        SecurityEnhacedEraseSupported = &H20
        ''' <summary>
        ''' SecurityLevel is bit 8, so it needs the whole 16-bit status word. All the other flags
        ''' fit in its low byte.
        ''' </summary>
        SecurityLevel = &H100
    End Enum

#End Region

#Region "Array"

    ''' <summary>
    ''' An unassigned ArrayStatus reads as 0, which is ArrayIsNotValid.
    ''' </summary>
    Public Enum ArrayStatus
        ArrayIsNotValid     ' = 0 : the array is corupted
        ArrayIsNotInitialized    '  = 1 : A MIVEZO just arrives by plugged into empty slot
        ArrayIsInitilized '= 2 : the array is running
        ArrayIsBroken '3 : one of the drives resomve from the array; next check which drive Removed
        ArrayIsInTheProcessofBuilding ' = 4, during build this wil be the state
        Array_Drive_Was_Removed        '= 5
    End Enum

    Public Enum ArraySubStatus
        ''' <summary>
        ''' The numbering starts at 1, so 0 matches no member.
        ''' </summary>
        BothDrivesAreMissing = 1
        OneDriveIsMissing = 2
    End Enum

    Public Enum ChannelsStatus
        ''' <summary>
        ''' The values are ok 1, failed 2 and removed 3, and 0 names no member.
        ''' </summary>
        channel_ok = 1
        channel_failed
        channel_Removed
    End Enum

    Public Enum RaidModes
        SingleMode
        MirrorMode
    End Enum

#End Region

#Region "Disk Image "

    ''' <summary>
    ''' No member has an explicit value, so each code is its position. Success and error codes are
    ''' interleaved, so a code cannot be classed as success or failure by sign or range; for
    ''' example, Err_InvalidPath is 48 and ErasingComletedSuccesfully is 88.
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
        ModifiedSignatureCompletedSuccesfully
        Err_OpenningFile    '                          24
        Err_GettingFileHandle  '                       25
        Err_GettingVolumeHandle  '                     26
        Err_ReadingFlashData  '                        27
        Err_InvalidFlashDataRecord  '                  28
        Err_InvalidZBackupDevice  '                    29
        Err_ExecuteingDD4Command  '                    30
        Err_FlashUpagrdeFailed  '                      31
        Err_SendingATACommand  '                       32
        Err_InvalidPartitionStructure  '               33
        Err_NotIplementedYet   '                       34
        Err_UnidentifiedExtendedPartition
        Err_UnableToLockVolume 'volume is locked, thow an error          36'
        Err_Marge_InvalidVhdFile
        Err_Marge_InvalidSnapFile
        Err_DD4IsNotInstalled
        Err_WritingData
        Err_RemovingDevice
        Err_RequiresReboot
        Err_FixingVistaBoot
        Err_ScanningInProgress
        Err_InvalidSourecDriveCapacity  '              45
        Err_InvalidTargetDriveCapacity  '              46
        Err_DisMountingDevice
        Err_InvalidPath        '                       48
        Err_InvalidParameters    '                     49
        Err_Allocating_Memory   '                      50
        Err_UnableToIndentifyVolume '                  51
        Err_BufferSizeTooSmall   '                     52
        Err_UnableToIndentifySourceDevice '            53
        Err_InvalidVhdFileFormat  '                    54
        Err_TragetDeviceIsNotFunctioning   '           55
        Err_UnableToIndentifyMIVEZO ' 56, Alerady defined in BuffreAndGlobals
        Err_DeletingSwapPartition  '                   57
        Err_EzMountDriveIsNotInstalled ' 58, Alerady defined in BuffreAndGlobals
        Err_InvalidRequest    '                        59
        Err_ErrorCreatingDeviceObject    '             60
        Err_CreatingSymbolincLink      '               61
        Err_InvalidSnapFileFormat ' Alerady defined in BuffreAndGlobals
        ''' <summary>
        ''' The trailing numbers stop here, but the count carries on. Err_CreatingFile is 63,
        ''' Err_ReadingLDMRecords is 72 and Err_InvalidBoorRecordMarker is 79.
        ''' </summary>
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
        Err_Thereisnotenoughspaceonthedisk
        Err_MustBeAtLeastOneValidTarget
        ErasingComletedSuccesfully
        DiagnosticComletedSuccesfully
        Err_Invalid_Source_Device_Handle
        Err_Invalid_Target_Device_Handle
        ''' <summary>
        ''' Msg_DuplicationInProgress is 92, and the message codes run to
        ''' Msg_BackupComletedSuccesfully at 101.
        ''' </summary>
        Msg_DuplicationInProgress
        Msg_InvalidRequestBuffer
        Msg_EreasingInProgress
        Msg_EzDuplicatorIsInstalled
        Msg_EzDuplicatorIsNotInstalled
        Msg_DiagnosticInProgress
        Err_Primary_Channel_Failed
        Err_Mirrored_Channel_Failed
        Msg_BackupInProgress
        Msg_BackupComletedSuccesfully
        FAILED_COULD_NOT_DISMOUNT_DISK
        FAILED_SUCESS_PARTIAL_BOOT_PARTITION
        SUCCESS_IMAGED
        TargetDriveTooSmall
        Target_Drive_Requires_Defrag
        ''' <summary>
        ''' Success is 107, which is not the 0 of DoneSuccesfully. Code that treats 0 as the only
        ''' success value misses this member.
        ''' </summary>
        Success
        EzRet_File_Sizes_Are_Different
        EzRet_No_Action_Required
        ''' <summary>
        ''' This is the last member, at 110.
        ''' </summary>
        EzRet_Operation_Canceled_By_The_User
    End Enum


    Public Enum ImageType
        DedicatedImage
        SharedImage
        Image
        VHD
    End Enum

    Public Enum FileDuplication_CallBack
        Disabled
        Enabled
    End Enum

    Public Enum RequestType
        Backup
        Restore
        Compare
    End Enum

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
        CalculatingSize
        CreateImage
        Creating
        Restore
        Transfer
    End Enum

#End Region

#Region "VHD"
    ''' <summary>
    ''' Each value counts footer fields in their on-disk order, from Vhd_Cockie 0 to Vhd_SavedState
    ''' 14. They are not byte offsets: Vhd_Features is 1 even though it follows an 8-byte cookie.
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
    ''' The members are positional from 0, so Footer comes last at 18.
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
        Footer
    End Enum

    Public Enum VhdDataType
        DiskFooter
        DynamicDiskHeader
        BlockAllocationTable
        SpecificData
        ''' <summary>
        ''' The explicit 5 skips 4, so no member holds 4. Bat, Bitmap and HeaderFooter continue at
        ''' 6, 7 and 8.
        ''' </summary>
        CurrentBlock = 5
        Bat
        Bitmap
        HeaderFooter
    End Enum


#End Region

#Region "Firmware Update"

    ''' <summary>
    ''' The values follow the declaration order, so CountingRecords is 4, after CompletedwithErrors.
    ''' </summary>
    Public Enum FirmWareUpgradePhase
        Erasing
        Programing
        CompletedSuccessfully
        CompletedwithErrors
        CountingRecords
    End Enum

#End Region

#Region "Swap Drive"

    Public Enum SwapIntefarceType
        ATAPI
        REmovable
        Fixed
    End Enum

    Public Enum TransferMode
        PIO
        UDMA
    End Enum

    ''' <summary>
    ''' The values are positions, from _Type 0 to _DetectedDrive 25.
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

    ''' <summary>
    ''' The colours run 0 to 6 and then jump to 15, so 7 to 14 name no member.
    ''' </summary>
    Public Enum SwapLedValues
        none = 0
        Flashing_Orange
        Flashing_Red
        Flashing_Green
        Solid_Green
        Flashing_Green_Red
        Solid_Red
        Solid_Green_FixedMode = 15
        ''' <summary>
        ''' Fast_Blinking through Rotation_Solid_Yellow_red_Green continue from 15 and take 16 to
        ''' 19.
        ''' </summary>
        Fast_Blinking
        Slow_Blinking
        Rotation_Solid_Red_Yellow_Green
        Rotation_Solid_Yellow_red_Green
    End Enum

    Public Enum SwapDriveConnection
        Ejected
        Loaded
    End Enum

    ''' <summary>The dock's key-lock byte, as Enums.KeyLock reads it (0 locked).</summary>
    Public Enum SwapkeyLockCloseOpen
        Close
        Open
    End Enum

#End Region

#Region "File System"

    Public Enum SerachValues
        value
        stringvalue
        sequensw
    End Enum

    Public Enum NumberTypes
        byte_
        word_
        long_
        ulong_
    End Enum

    Public Enum Occurrances
        First
        Last
        All
        Number
    End Enum

    ''' <summary>
    ''' Only the first four members have values of their own: bbbb 0, None 1, Performance 2 and
    ''' QuickRemoval 3. Every later name is an alias for 2 or 3, so converting a stored 2 back to
    ''' text can produce any of its names.
    ''' </summary>
    Public Enum OptimizeDriveFor
        bbbb
        None
        Performance
        QuickRemoval
        BestPerformance = Performance
        BestRemoval = QuickRemoval
        PerformanceRemoval = Performance
        Removal = QuickRemoval
        quick_removal = QuickRemoval
        better_performance = Performance
    End Enum

#End Region

#Region "Auto Mounting"

    ''' <summary>
    ''' The style values, MBR 0, GPT 1 and RAW 2, keep the same order as the Windows PARTITION_STYLE
    ''' values.
    ''' </summary>
    Public Enum PartitionStyles
        Partition_style_MBR
        Partition_style_GPT
        Partition_style_RAW
        MBR = Partition_style_MBR
        GPT = Partition_style_GPT
        RAW = Partition_style_RAW
    End Enum

    Public Enum Application_Type
        VB6
        DotNet
        Debug
        EzBackup50
    End Enum

    Public Enum ApplicationType
        EzMigration
        EzBackup
    End Enum


#End Region

#Region "SPY"

    ''' <summary>
    ''' The commands are positional, from EzStartMonitor 0 to Do_IniFile_Action 50. The journal
    ''' group (9 to 18) and the exclude group (19 to 28) list the same ten operations in the same
    ''' order, so matching commands differ by exactly 10.
    ''' </summary>
    Public Enum Spy_COMMANDs
        EzStartMonitor = 0
        EzStopMonitor
        EzEnableLogWrites
        EzDisableLogWrites
        EzGetVersion
        EzSwitchLogFile
        EzCloseCurrentHandle
        GetCurrentFilePointer
        EreaseMofidfiedFile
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
        ''' The source-volume commands are 29 to 31, but SourceDrive_RemoveAllVolumes comes later at
        ''' 35, so the group is not contiguous.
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
        EreaseRenameFilesList '44
        EzSwitchRenameFilesList
        EreaseMasterLogFilesList
        EzSwitchMasterLogFilesList
        NewBackupModeSetting
        Exclude_ModifyGuid
        Do_IniFile_Action
    End Enum

    ''' <summary>
    ''' These commands run from 128 to 137, which does not overlap Spy_COMMANDs, whose values end at
    ''' 50.
    ''' </summary>
    Public Enum Service_Commands
        EzBackup_Starting = &H80 '= 128
        EzBackup_Clsoing = &H81
        EzGuard_SourceArival = &H82
        EzGuard_BackupArival = &H83
        EzGuard_SourceRemoved = &H84
        EzGuard_BackupRemoved = &H85
        EzGuard_Disable_ConsentPromptBehaviorAdmin = &H86
        EzGuard_Revert_ConsentPromptBehaviorAdmin = &H87
        EzGuard_IsRunning = &H88
        EzBackup_SaveHandle = &H89
    End Enum

    Public Enum MyApplications
        EzBackup
        EzGuard
    End Enum
#End Region

#Region "Register/Activation/License"
    ''' <summary>
    ''' Aliases are placed in the middle of this list, and the next implicit value always continues
    ''' from the value just before it. ezBackup5 through Dupliskin5 reuse 4, 6, 5 and 9, so
    ''' DCProductType becomes 10, not 14.
    ''' </summary>
    Public Enum ProductsType
        EzBackup
        EzBackupOEM
        EzBackup101
        EzMigration
        EzBackup50
        PartitionExpress
        EzDuplicator
        EzEraser '    'New product
        HexEditor '   'New product
        DupliDisk5
        ezBackup5 = EzBackup50
        EZDuplicarot = EzDuplicator
        PartitionEx = PartitionExpress
        Dupliskin5 = DupliDisk5
        DCProductType
        DISKIMAGEEXPRESS
        DISKPARTITIONEXPRESS
        DupliDisk
        DupliDisk4
        DuplidiskV
        ElteRa
        Enterprise
        EzBackup_Professional
        EzClone
        EzComparePro
        EzDiskEditor
        EzDuplicator_Pro
        EzHexEditor
        EzMigrate
        EzMigrationLicense
        EzPartitioner
        PartitionExpress_Pro
        Primary
        RecoveryWizard1
        SafeZone
        ''' <summary>
        ''' All comes out at 31 by that count, and the two aliases after it reuse 3.
        ''' </summary>
        All
        ' 008's name for its own product (its logs and disk lists)
        EzGood_OEM = EzMigration
        EzMig = EzMigration
    End Enum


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
        MargeDataBase
    End Enum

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

    Public Enum ServerTypes
        FTP
        WEB
        Automatic
    End Enum

    Public Enum ServerType
        Access
        Sql
        Both
    End Enum

    Public Enum UpdateType
        Minor
        Major
        Intermediate
        Modified
    End Enum

    ''' <summary>
    ''' Two members report success: SUCCESS at 0 and SC_SUCCESS at 3.
    ''' </summary>
    Public Enum ReturnCodes
        SUCCESS
        FAILURE
        Cancled
        SC_SUCCESS
        PR_FL
    End Enum

    Public Enum MaintenenceOptions
        Extened
        Expired
    End Enum

#End Region

#Region "Icons"

    Public Enum DataValues
        HexValue
        DecimalValue
        Ascii
    End Enum

    ''' <summary>
    ''' Bytes to Quads are the shift that turns 16 bytes a row into the cells a row shows (16, 8, 4,
    ''' 2); ONE_BYTE to EIGHT_BYTES name the same four.
    ''' </summary>
    Public Enum GridSize
        Bytes
        Words
        Longs
        Quads
        ''' <summary>
        ''' Bit_512 through ViewHardDiskIDBUffer take 4 to 7, which lies past the four shift values
        ''' that the aliases below name again.
        ''' </summary>
        Bit_512
        GRID_SIZE_8
        Grid512
        ViewHardDiskIDBUffer
        ONE_BYTE = Bytes
        TWO_BYTES = Words
        FOUR_BYTES = Longs
        EIGHT_BYTES = Quads
    End Enum

    Public Enum HPAOptions
        RemoveHPA
        CreateHPA
        SetHPALBA
    End Enum

#End Region

#Region "Task Manager"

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
    ''' Sunday is 1 and Saturday is 7, whereas System.DayOfWeek has Sunday at 0. Converting between
    ''' the two needs a plus or minus one, and None at 0 has no counterpart there.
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

    Public Enum WakupTimersModes
        Create
        Remove
    End Enum

    ''' <summary>
    ''' Invalid is last at 4, so an unassigned BackupModes reads as ImageBackup, not Invalid.
    ''' </summary>
    Public Enum BackupModes
        ImageBackup
        Mirroring
        IncrementalPartition
        FileBackup
        Invalid
    End Enum

#End Region

#Region "Backup Restore"

    Public Enum DedicationModes
        DedicatedDrive
        SharedDrive
        Dedicated = DedicatedDrive
        ''' <summary>
        ''' Shared is a Visual Basic keyword, so it needs brackets to be used as a member name.
        ''' </summary>
        [Shared] = SharedDrive
    End Enum

    Public Enum DataIdenticalModes
        NotIdentical
        Identical
    End Enum

    ''' <summary>
    ''' The locations are positional, from Local 0 to CCopy 19.
    ''' </summary>
    Public Enum BackupLocations
        Local
        Other
        Offsite
        ShowAll
        AlternatePath
        Application
        BackupDevice
        CommandCenter
        FTPNetwork
        LocalAndRemovedableMedia
        LocalDevices
        Local_Volume
        Not_Selected
        Offsite_Account
        Ozio
        Remote
        Same
        SharedVolume
        Virtual
        CCopy
    End Enum
#End Region

#Region "Boot Manager"
    ''' <summary>
    ''' The BCD_ codes run from 0 to 5. Success and Succeeded alias 5, and Failed aliases 3.
    ''' </summary>
    Enum BcdDataReturnCods
        BCD_None
        BCD_BackupTargetMissing
        BCD_ErrorReadingTragetFile
        BCD_Faild
        BCD_Exception
        BCD_Success
        Success = BCD_Success
        Succeeded = BCD_Success
        Failed = BCD_Faild
        ''' <summary>
        ''' Without this explicit value, NoVolume would follow Failed (3) and take 4, which collides
        ''' with BCD_Exception. Setting it to BCD_Success + 1 makes it 6, so ModifingBcdError to
        ''' Repair_Boot_File_Failed become 7 to 9.
        ''' </summary>
        NoVolume = BCD_Success + 1
        ModifingBcdError
        DISKPART_returnd_error
        Repair_Boot_File_Failed
    End Enum
#End Region

#Region "Drive Letter Editor"

    Public Enum DLEditCommnads
        AssignPressistDriveLetter
        RemovePressistDriveLetter
        AssignTemporaryDLetter
        RemoveTemporaryDLetter
    End Enum
#End Region
#Region "Partion"
    ''' <summary>
    ''' The GPT type GUIDs are kept as lowercase, hyphenated text without braces. This is the form
    ''' Guid.ToString() produces, so comparing against that text works directly. Uppercase or braced
    ''' text needs a case-insensitive comparison or Guid.Parse before comparing.
    ''' </summary>
    Public Shared ReadOnly PARTITION_BASIC_DATA_GUID As String = "ebd0a0a2-b9e5-4433-87c0-68b6b72699c7"
    Public Shared ReadOnly PARTITION_ENTRY_UNUSED_GUID As String = "00000000-0000-0000-0000-000000000000"
    Public Shared ReadOnly PARTITION_SYSTEM_EFI_GUID As String = "c12a7328-f81f-11d2-ba4b-00a0c93ec93b"
    Public Shared ReadOnly PARTITION_MSFT_RESERVED_GUID = "e3c9e316-0b5c-4db8-817d-f92df00215ae"
    Public Shared ReadOnly PARTITION_LDM_METADATA_GUID As String = "5808c8aa-7e8f-42e0-85d2-e1e90434cfb3"
    Public Shared ReadOnly PARTITION_LDM_DATA_GUID As String = "af9b60a0-1431-4f62-bc68-3311714a69ad"
    Public Shared ReadOnly PARTITION_MSFT_RECOVERY_GUID As String = "de94bba4-06d1-4d40-a16a-bfd50179d6ac"

#End Region


End Class
