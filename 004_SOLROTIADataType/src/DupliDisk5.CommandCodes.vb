' Defines the numeric codes of the unit's utility protocol. MIVEZO_Commands supplies the command
' byte and the *_Sub enums supply the sub-command byte, which the request builders write into
' command bytes 5 and 6. Other enums number the fields of the unit's buffers. SendDD5CommandStatus
' lists the transport results that the send routines return alongside the unit's own nonzero
' status bytes. Nearly every enum counts by position from 0, so a member's value is its place in
' the list, and moving a member changes what is sent or compared; the few explicit values are
' marked where they occur.
Partial Public Class DupliDisk5
#Region "Utility Command Request"

    ''' <summary>
    ''' Command codes are positional from 0 and sent in command byte 5; the DD5 members continue the
    ''' same count. MIVEZO_FlashSupports is 12, MIVEZO_ScanChannel 20, DD5_EreaseDrives 21 and
    ''' DD5_General_Functions 35. IsStatusBuferValid compares the code the unit echoes, so adding or
    ''' removing a member renumbers every later command.
    ''' </summary>
    Public Enum MIVEZO_Commands As Integer


        MIVEZO_Initilization = 0
        MIVEZO_SetPointers
        MIVEZO_ResetPointers
        MIVEZO_SelectChannel
        ''' <summary>
        ''' 4. If this code is sent and the unit echoes MIVEZO_RebuildChannel (11), or the reverse,
        ''' IsStatusBuferValid reports a silent mismatch and shows no message box.
        ''' </summary>
        MIVEZO_ReadBuffers
        ''' <summary>
        ''' 5. ProcessDD5SerialCommand gives this command the longest serial timeout, 100000, where
        ''' most commands get 1000.
        ''' </summary>
        MIVEZO_WriteBuffers
        MIVEZO_ReadIDBuffer
        MIVEZO_ArrayControl
        MIVEZO_BuzzerControl
        MIVEZO_QualifyChannel
        MIVEZO_SetFactoryValues
        ''' <summary>
        ''' 11. ProcessDD5AtaPortCommand copies the first 512 reply bytes back to the caller only
        ''' for this code, MIVEZO_FlashSupports (12) and DD5_Start_Backup (41).
        ''' </summary>
        MIVEZO_RebuildChannel
        MIVEZO_FlashSupports
        MIVEZO_Reboot
        MIVEZO_AbortLastCommand
        MIVEZO_LibrarySupports
        MIVEZO_RealTimeClock
        MIVEZO_LcdControl
        MIVEZO_MountDisMount
        MIVEZO_Diagnostic
        ''' <summary>
        ''' 20. On the serial path, ProcessDD5SerialCommand waits one second after sending it,
        ''' discards whatever arrived and reports Success without checking a reply.
        ''' </summary>
        MIVEZO_ScanChannel
        DD5_EreaseDrives                            'DD5
        DD5_Compare_Drives                          'DD5
        DD5_Diagnos_Drives                          'DD5
        DD5_Get_Adapter_Channel_Port_Information    'DD5
        ''' <summary>
        ''' 25. SaveDupliDiskBufferValue and ModifyDupliDiskBufferValue both send it but place the
        ''' buffer type and value in different bytes; the serial timeout for it is 10000.
        ''' </summary>
        DD5_Modify_Buffer_Value                     'DD5
        MIVEZO_Securitys                               'DD5
        MIVEZO_SwitchDeviceType                        'DD5
        MIVEZO_Duplicate                               'DD5
        ''' <summary>
        ''' 29. It gets the same 10000 serial timeout as DD5_Modify_Buffer_Value.
        ''' </summary>
        DD5_Read_DiskData
        DD5_Get_USB_Device_Port_Information         'DD5
        DD5_Device_Specific_Request                 'DD5
        ''' <summary>
        ''' 32. SPIFunctions sends it, and ReadEnvInformation uses its ReadSegment sub-code to fetch
        ''' the env area 512 bytes at a time.
        ''' </summary>
        DD5_Spi_Functios                            'DD5
        DD5_Raid_Array_Functions                    'DD5
        DD5_UpLoadFiles_Functions                   'DD5
        DD5_General_Functions                       'DD5
        ''' <summary>
        ''' 36. ClearUpgradePointer sends it before any HEX file is written, and SetUpgardePointer
        ''' sends it after every file has been written.
        ''' </summary>
        DD5_Set_Clear_Flags                         'DD5
        DD5_SelectProdcutType                       'DD5
        DD5_Debug_Commands                          'DD5
        DD5_Set_Channel_LED                         'DD5
        DD5_Get_Backup_Device_Port_Information      'DD5
        DD5_Start_Backup                            'DD5
    End Enum
    Public Enum DD5_ScanChannels_Sub
        ScanAll
        SecificDevice
    End Enum
    Public Enum DD5_General_Sub_Functions
        Configuration_buffer_ReInitalize
        Configuration_buffer_Delete
        Start_user_mode_Program
        RTC_SetTime
        RTC_GetTime

        TrunLcdPowerOn
        TrunLcdPowerOff

        General_Function_Send_UserCommand
        General_Function_VBUS_Enable
        General_Function_VBUS_Disable
        General_Function_Erase_Enav
        General_Function_UnLoad_USB_Host
        General_Function_Load_USB_Host
        General_Function_UnLoad_USB_Device
        General_Function_Load_USB_Device
        General_Function_I2C_DisplayOn
        General_Function_I2C_DisplayOff
        General_Function_I2C_DisplayVersionn
        General_Function_I2c_Sarchaddr
        General_Function_AIO_Read
        ''' <summary>
        ''' An explicit 29 breaks the count here; the member above is 19.
        ''' </summary>
        Configuration_buffer_Display = 29
        ''' <summary>
        ''' Counting restarts at 20, so the members below take 21 to 27 and no member has the value
        ''' 28.
        ''' </summary>
        General_Function_NCQ_Setting = 20
        General_Function_UnMountTheUSBDevice
        General_Function_Downgrade_Firmware
        General_Function_Set_Upgarde_Pointers
        General_Function_List_Env
        General_Function_DownLoad_Firmware
        General_Function_Configuration_Clear
        General_Function_UnMountTheSATADevice
    End Enum
    Public Enum EzMount_category As Integer
        UtilityCommands
        DD5_ShowDevice
        DD5_HideDevice
        DD5_Read_Device_Data
        DD5_Write_Device_Data
        DD5_Upload_Dev_Desc
        DD5_UnMountDevice
    End Enum
    Public Enum DD5_Diagnosic_Sub
        Diagnose_DupliDisk
        Diagnose_Channel
        DiagNose_RTC
        Diagnose_LCD
        Stop_Channel_Diagnostic
    End Enum
    Public Enum DD5_Backup_Sub_Functions
        ''' <summary>
        ''' Starts at 1, so no member is 0 and Clear_status is 5.
        ''' </summary>
        Start_Backup = 1
        Pause_Backup
        Stop_Backup
        Get_Backup_Status
        Clear_status
    End Enum
    Public Enum DD5_Debug_Setting_Sub
        Set_debugLed_off
        Set_debugLed_On
        Set_debugLed_Blink
    End Enum
    Public Enum DD5_ModifyBuffer_Sub
        Configuration
        RaidArray
    End Enum
    Public Enum DD5_Raid_Array_Functions
        Initalize
        ReInitalize
        Add_Channel
        Remove_Channel
        Delete_Array
        ClearArray_Updated_Flag
        Wipe_Array
        Force_Array_Intilization
        ReInitalize_Logical_Buffer
    End Enum

    ''' <summary>
    ''' Same two members and values as DD5_Reset_Pointers; only the enum name tells them apart.
    ''' </summary>
    Public Enum DD5_Set_Pointers
        IdenticalFlag
        UpgradeFlag
    End Enum
    Public Enum DD5_Reset_Pointers
        IdenticalFlag
        UpgradeFlag
    End Enum
    Public Enum DD5_SPIFunctions_Sub
        none
        ReadSegment
        EraseSegment
        ProgramSegment
        VerifySegment
    End Enum
    Public Enum DD5_UpLoadFiles_Sub_Functions
        GetHandle
        WriteDataSegment
        CloseHandle
    End Enum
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
        Adapters

    End Enum
    Public Enum MIVEZO_WriteBuffers_Sub
        Write_ConfigurationBuffer
    End Enum
    Public Enum MIVEZO_SetFactoryValues_Sub
        Factory_Reserved
        GeneralTabSetting
        BuzzerSetting
        RaidUnitSetting
        HostUnitSetting
        ErrorLoggingSetting
        Setting_Channel
        AllSetting
    End Enum
    Public Enum DD5_FlashSupports_Sub
        ReadData
        ''' <summary>
        ''' 1. ComplyDD5Command fills in the flash address and area type only for this sub-code and
        ''' WrireData (2).
        ''' </summary>
        EraseData
        WrireData
        VerifyData
        ''' <summary>
        ''' 4. SaveEnvInformation writes the env area with this sub-code, 512 bytes per call.
        ''' </summary>
        SaveEnv
        UnLockFlash
        LockFlash
        GetFlashMemInfo
        ''' <summary>
        ''' 8. ProcessFlashFiledd5 sends it once per file, after the checksum pass and before
        ''' programming.
        ''' </summary>
        UpdateFlashAddress
        ''' <summary>
        ''' 9. GetDD5SflahEreaseStatus polls with it and reads the result at the DD5_EraseStatus
        ''' offset of the returned buffer.
        ''' </summary>
        GetEraseProgress
        ReadConfigurationData
        SaveConfigurationData
    End Enum

    ''' <summary>
    ''' ClearUpgradePointer sends ClearUpgradeFlag (6) and SetUpgardePointer sends SetUpgradeFlag
    ''' (5), each with DD5_Set_Clear_Flags.
    ''' </summary>
    Public Enum DD5_SetClearPointers_Sub
        None
        SetMirrorFlag
        ClearMirrorFlag
        SetIdenticalFlag
        ClearIdenticalFlag
        SetUpgradeFlag
        ClearUpgradeFlag
    End Enum

    Public Enum DD5_Device_Specific_Request_Sub
        Device_Specific_None
        Device_Specific_ShowDevice
        Device_Specific_HideDevice
    End Enum

    Public Enum DD5_BuzzerControl_Sub
        Buzzer_Off
        Buzzer_On
    End Enum

    Public Enum DD5_ChannelStatus
        channel_missing
        channel_ok
        channel_failed
        channel_Removed
        channel_Replaced
    End Enum

    Public Enum DD5_EreaseChannel_Sub
        Reseved = 0
        ''' <summary>
        ''' 1. All three send routines copy 512 user bytes into the command block at 0x110 when
        ''' DD5_EreaseDrives goes out with this sub-code.
        ''' </summary>
        StartEraesing = 1
        Cancel_Global_Request = 2
        Cancel_Specific_Port = 3
        Pause_Global_Request = 4
        Get_Ereasing_Status = 5
        Get_Exdended_Status = 6
        ''' <summary>
        ''' 8 and 10 leave 7 and 9 unused. The target-status and target-context codes therefore keep
        ''' the numbers they have in DD5_RebuildChannel_Sub, where the source-side members hold 7
        ''' and 9.
        ''' </summary>
        Get_Specific_Target_Eraesing_Status = 8
        Get_Target_Disk_Context = 10
    End Enum

    Public Enum DD5_RebuildChannel_Sub
        Reseved
        StartDuplication
        Cancel_Global_Request
        ''' <summary>
        ''' 3. ElteRaCancelRebuilding and ElteRaCancelPortDupication both send MIVEZO_RebuildChannel
        ''' with this sub-code for one adapter, channel and port.
        ''' </summary>
        Cancel_Specific_Port
        Pause_Global_Request
        Get_Duplication_Status
        Get_Exdended_Status
        Get_Source_Duplication_Status
        Get_Specific_Target_Duplication_Status
        Get_Source_Disk_Context
        Get_Target_Disk_Context
        Rebuild_Array
    End Enum

    Public Enum DD5_Get_Adapter_Channel_Port_Information_Sub
        Adapters
        Channel
        Port
        Partitions
    End Enum

    ''' <summary>
    ''' Partitions is 2 here and in the USB enum but 3 in
    ''' DD5_Get_Adapter_Channel_Port_Information_Sub. ReadDeviceDescriptorInfo sends this enum's
    ''' value with the adapter, channel and port information command.
    ''' </summary>
    Public Enum DD5_Get_Backup_Device_Port_Information_Sub
        TotalDevices
        Get_backup_dev_Info
        Partitions
    End Enum

    Public Enum DD5_Get_USB_Device_Port_Information_Sub
        TotalDevices
        Get_usbstor_dev_Info
        Partitions
    End Enum

    Public Enum DD5_Lcd_Sub_Functions
        lcd_on
        lcd_off
        lcd_clear
        lcd_blink_on
        lcd_blink_off
        lcd_write_text
    End Enum

    Public Enum DD5_Mount_DisMount_Devices
        None
        Mount_USB_Device
        UnMount_USB_Device
        Mount_SATA_Device
        UnMount_SATA_Device
    End Enum

    ''' <summary>
    ''' The numbers differ from DD5_Mount_DisMount_Devices. There None is 0, Mount_USB_Device is 1
    ''' and Mount_SATA_Device is 3; here SATA is 0 and USB is 1.
    ''' </summary>
    Public Enum DD5_Mount_Sub
        Mount_Sata_Device
        Mount_Usb_Device
    End Enum

    Public Enum DD5_UnMount_Sub
        UnMount_Sata_Device
        UnMount_Usb_Device
    End Enum

    Public Enum DD5_Raid_ArrayBuffermemberInfo
        StartSig
        ArrayType
        SubArrayType
        NumberOfChannels
        ActiveChannel
        PrimaryChannel
        MirroredChannel
        SpareChannel
        BackupChannel
        Array_Status
        NotUsedSubStatus
        Identical
        Mirror
        AutoRebuild
        Array_AutoScan
        RebuildUnitStatus
        RebuildUnitSubStatus
        RebuilSourceChannel
        RebuildTargetChannel
        UpdateArray
        WriteLog
        HostErrorLog
        InformationLog
        Copy_CompareLog
        ChannelErrorsLog
        AlteranteReads
        SelectedLibraryPartition
        _StatusLEDState
        LogicalDriveCapacity
        Channel_Adapter_IsValid
        Channel_Adapter_SerialToUSB
        Channel_Adapter_ProductCode
        Channel_Adapter_ImageType
        Channel_ServiceMode
        Channel_Status
        Channel_Mounted
        Channel_FailureType_KeyLock
        Channel_FailureType_PowerLose
        Channel_FailureType_HardErrors
        Channel_FailureType_SoftErrors
        Channel_FailureType_FailCounter
        Channel_ArrayTime_InitTime
        Channel_ArrayTime_BrokenTime
        Channel_PortInfo_pAdapter
        Channel_PortInfo_channelIndex
        Channel_PortInfo_port
        Channel_ModelNumber
        Channel_SerialNumber
        Channel_StaringLba
        Channel_EndingLba
        Channel_Capacity
        Channel_LedStatus
        Channel_OperationMode
        Channel_ChannelErrorLog
        Channel_Removed
        LogicalDevice_valid
        Buzzer_State
        Channel_AutoScan
        Channel_Errors_timeOut_errors
        Channel_Errors_device_errors
        Channel_Errors_crc_errors
        Channel_Errors_links_errors
        Channel_Errors_lost_writes
        Channel_Errors_total_errors
        Channel_TimeoutThreshold
        Channel_deviceErrordThreshold
        Channel_crcErrordThreshold
        Channel_DisconnectThreshold
        Channel_lostLinksThreshold
        Channel_UnCorectableECCThreshold
        Channel_CorectableECCThreshold
        Channel_rejectThreshold
        Channel_reservedThreshold
        Channel_SymbolicName
        Channel_USBAllowAccess
        Channel_USBAccessLevel
        Chahhel_sata_speed
        Channel_Get_RunningTasks
        ''' <summary>
        ''' Each task slot repeats the same five members in order, so slot n's fields sit 5 × n past
        ''' slot 0's: Channel_Get_Task_Type2 is Channel_Get_Task_Type0 + 10.
        ''' </summary>
        Channel_Get_Task_Type0
        Channel_Get_Task_TaskNumber0
        Channel_Get_Task_Progress0
        Channel_Get_Task_Errors0
        Channel_Get_Task_Pointer0
        Channel_Get_Task_Type1
        Channel_Get_Task_TaskNumber1
        Channel_Get_Task_Progress1
        Channel_Get_Task_Errors1
        Channel_Get_Task_Pointer1
        Channel_Get_Task_Type2
        Channel_Get_Task_TaskNumber2
        Channel_Get_Task_Progress2
        Channel_Get_Task_Errors2
        Channel_Get_Task_Pointer2
        Channel_Get_Task_Type3
        Channel_Get_Task_TaskNumber3
        Channel_Get_Task_Progress3
        Channel_Get_Task_Errors3
        Channel_Get_Task_Pointer3
        Channel_NCQ
        AutoRebuildInProgress
        Device_current_time
        Device_current_date
    End Enum

    Public Enum SendDD5CommandStatus
        ''' <summary>
        ''' Must stay 0. The process routines return the unit's status byte only when it is nonzero,
        ''' and callers such as ReadDeviceDescriptorInfo and EraseCurrentSector treat any nonzero
        ''' result as failure.
        ''' </summary>
        Success
        InvalidHeader
        ''' <summary>
        ''' 2. Returned when the serial reply is empty or shorter than the expected length;
        ''' SendDD5Command retries on it.
        ''' </summary>
        CompalteDataWasNotRecived
        ''' <summary>
        ''' 3. IsStatusBuferValid failures map to it, and the flash code also returns it for a
        ''' missing list file or a HEX record whose checksum does not match.
        ''' </summary>
        InavlidChecksum
        InavlidConstant_5A
        InalidLastCommand
        ''' <summary>
        ''' 6. Each process routine's Catch returns it. SendDD5Command also returns it at once,
        ''' without retry, when the calling thread already holds the serial port.
        ''' </summary>
        Execption
    End Enum

#End Region

    ''' <summary>Command and sub-command codes of the adapter's serial-port requests.</summary>
    Public Class EzCodes
        Public Enum DD5CommandCode As Byte
            Set_Serial_Port
        End Enum
        Public Enum DD5SetSerialPortSubCommand As Byte
            Get_Descriptor_Info
        End Enum
    End Class

    ''' <summary>Member numbers for GetDupliDiskFlashInfoMemberOffset.</summary>
    Public Enum eFlashMember As Byte
        uboot_base
        uimage_base
        rootfs_base
        uimage_standBy
        rootfs_standBy
        EnvironmentOffs
    End Enum

End Class

''' <summary>The flash-info members dd5_env reads, numbered as DupliDisk5.eFlashMember.</summary>
Public Enum DupliDiskFlashInfoMembers As Byte
    ''' <summary>
    ''' Takes its value, 5, from eFlashMember so that the two enums cannot drift apart.
    ''' </summary>
    EnvironmentOffs = DupliDisk5.eFlashMember.EnvironmentOffs
End Enum
