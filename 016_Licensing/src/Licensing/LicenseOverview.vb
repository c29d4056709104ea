' Declares the licensing vocabulary as plain data: two enumerations for the licensing scheme and
' the activation outcome, and four structures of Boolean flags for features, menus and popups.
' AllowedFeatures holds a LicenseFeaturedAllowed in its License field, so one value carries both
' sets of flags. None of these types contains logic. Every structure is a value type whose flags
' start as False, and assigning one copies all of its flags.
Namespace Licensing
    ''' <summary>
    ''' Members are numbered 0 to 5 in declaration order, so SoftwareKey is the value of an unset
    ''' variable, and reordering changes any number already stored.
    ''' </summary>
    Public Enum LicensingScheme

        SoftwareKey
        SoftwarePassport
        SoftSearch
        Assign_by_CustomerID
        EzBackup_Classic
        EzBackup_DoMaintenance

    End Enum

    ''' <summary>
    ''' Members take the values 0 to 11 in this order, so NotActivated is 0 and is the value of an
    ''' unset variable. Inserting or reordering members renumbers the later ones and changes any
    ''' value stored or compared as a number.
    ''' </summary>
    Public Enum ActivationStatus

        NotActivated

        Activated
        LicenseReachedLimit

        CannotReachSever

        CouldNotVerify

        ErrorOccurred
        Demo
        WrongProduct
        ContinueWithFullDemo
        Registered
        FullDemo
        ActivationFailure
    End Enum

    ''' <summary>
    ''' A newly declared instance has every flag False, including the flags nested inside License,
    ''' so any flag that is never assigned reads False.
    ''' </summary>
    Public Structure AllowedFeatures
        Dim DeticatedBackup As Boolean
        Dim OverWriteOption As Boolean
        Dim FileBackupOption As Boolean
        Dim SharedBackup As Boolean
        Dim Application As Boolean
        ''' <summary>
        ''' This is a nested structure held by value, so changing License on a copy of
        ''' AllowedFeatures leaves the original's License unchanged.
        ''' </summary>
        Dim License As LicenseFeaturedAllowed
        Dim ApplicationLogging As Boolean
        Dim BackupToUserSelectedVolume As Boolean
        Dim AllowedUserToSelectOtherVolumes As Boolean
        Dim EzImageLogging As Boolean

        Dim EzTouchSupport As Boolean
        Dim WakeMeUp As Boolean
        Dim DesktopNotification As Boolean
        Dim AllowUpdates As Boolean
        Dim AllowUpgrades As Boolean
        Dim AllowIncremetal As Boolean
        Dim AllowMirroring As Boolean
        Dim AllowImageBackup As Boolean
        Dim AllowSelectFilesBackup As Boolean
        Dim AllowSharingExistingLocation As Boolean
        Dim AutoCheckForUpdates As Boolean
        Dim FourceSoureDriveToSystemDrive As Boolean
        Dim AllowWarrningMessageToBeSkiped As Boolean
        Dim FourceBackupDriveToEzBackupSwap As Boolean
        Dim VirtualDriveSupport As Boolean
        Dim AllowFTPSupport As Boolean
        Dim AllowCarbonCopy As Boolean
        Dim HideDriveLetters As Boolean
        Dim AllowJournaling As Boolean
    End Structure

    Public Structure LicenseFeaturedAllowed

        Dim EzBackup101 As Boolean
        Dim EzBackupProfesinal As Boolean
        Dim EzBackupPremier As Boolean
        Dim Mirroring As Boolean
        Dim ImageOnly As Boolean
        Dim Incremental As Boolean
        Dim FileBackup As Boolean
    End Structure

    ''' <summary>
    ''' All eleven flags default to False, as in the other flag structures.
    ''' </summary>
    Public Structure AllowedMenus
        Dim ConfigurationWizard As Boolean
        Dim RecoveryWizard As Boolean
        Dim SchedulingWizard As Boolean
        Dim QuickBackupWizard As Boolean
        Dim Editors As Boolean
        Dim BackupHistory As Boolean
        Dim BackupLocator As Boolean
        Dim Consolidation As Boolean
        Dim ExactCopy As Boolean
        Dim Rotation As Boolean
        Dim ViewEzWatch As Boolean
    End Structure

    ''' <summary>
    ''' All six flags start False until they are assigned.
    ''' </summary>
    Public Structure AllowedPopups
        Dim Recovery_CD As Boolean
        Dim Maintenance As Boolean
        Dim Buy_Maintenance_Now As Boolean
        Dim Buy_License_Now As Boolean
        Dim Discount_Coupon As Boolean
        Dim UnInstall_Coupon As Boolean
    End Structure

End Namespace
