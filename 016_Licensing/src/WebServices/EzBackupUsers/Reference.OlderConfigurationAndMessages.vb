' Declares plain data classes that XmlSerializer turns into XML and back. Each class keeps one
' private backing field per public read/write property and holds no logic of its own. The classes
' nest into larger messages: EzConfiguration holds a LicenseInfo and an IncrementalVolume,
' RotartionDrive holds DayDriveRotation entries, Statistic holds Detail entries, EzUpdatesInfo
' holds VersionInfo and EzFilesVersions objects, and MessagesDetails holds WebMessages, each of
' which may carry a LinkProperty. Data moves only through the getters and setters, called either
' by code or by the serializer. No object shares state with another and no call order is required.
' Nothing validates or derives a value, so any consistency between members is up to the code that
' fills them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzBackupUsers

    ''' <summary>
    ''' Groups six Boolean switches and two byte-array secrets into one XML complex type.
    ''' XmlSerializer maps each public read/write property to a child element named after it, in
    ''' declaration order and qualified by the XmlType namespace. Serializable also allows
    ''' field-based runtime serialization. DebuggerStepThrough stops the debugger from halting
    ''' inside these accessors. DesignerCategory "code" makes the IDE open the file in the code
    ''' editor rather than a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class DD4Security

        ''' <summary>
        ''' Each backing field starts at the CLR default: False for every Boolean here and Nothing
        ''' for both arrays. An element missing from incoming XML leaves that default in place.
        ''' </summary>
        Private securitySupportField As Boolean

        Private securityFrozenField As Boolean

        Private seturityEnableField As Boolean

        Private securityLockField As Boolean

        ''' <summary>
        ''' The field is Boolean, so this level can carry only two states. XmlConvert writes it as
        ''' "true" or "false", and also accepts "1" and "0" when reading.
        ''' </summary>
        Private securityLevelField As Boolean

        Private securityCountExpireField As Boolean

        ''' <summary>
        ''' Stays Nothing until assigned. While it is Nothing, XmlSerializer leaves the element out
        ''' rather than writing an empty one.
        ''' </summary>
        Private masterPasswordField As Byte()

        Private userPasswordField As Byte()

        Public Property SecuritySupport() As Boolean
            Get
                Return Me.securitySupportField
            End Get
            Set
                Me.securitySupportField = value
            End Set
        End Property

        Public Property SecurityFrozen() As Boolean
            Get
                Return Me.securityFrozenField
            End Get
            Set
                Me.securityFrozenField = value
            End Set
        End Property

        ''' <summary>
        ''' The wire element takes the property name exactly as spelled here, so renaming the
        ''' property changes the element name and stops values from binding with a peer that uses
        ''' this spelling.
        ''' </summary>
        Public Property SeturityEnable() As Boolean
            Get
                Return Me.seturityEnableField
            End Get
            Set
                Me.seturityEnableField = value
            End Set
        End Property

        Public Property SecurityLock() As Boolean
            Get
                Return Me.securityLockField
            End Get
            Set
                Me.securityLockField = value
            End Set
        End Property

        Public Property SecurityLevel() As Boolean
            Get
                Return Me.securityLevelField
            End Get
            Set
                Me.securityLevelField = value
            End Set
        End Property

        Public Property SecurityCountExpire() As Boolean
            Get
                Return Me.securityCountExpireField
            End Get
            Set
                Me.securityCountExpireField = value
            End Set
        End Property

        ''' <summary>
        ''' The base64Binary data type makes the bytes travel as Base64 text. The three bytes 1, 2,
        ''' 3 become "AQID", and n bytes take 4 × ceiling(n / 3) characters, so a 16-byte value
        ''' needs 24. The getter returns the stored array itself, so a caller that edits its
        ''' elements changes this object's value too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property MasterPassword() As Byte()
            Get
                Return Me.masterPasswordField
            End Get
            Set
                Me.masterPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' Encoded and shared by reference the same way as MasterPassword. The two arrays are
        ''' independent, and nothing compares their lengths or contents.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property UserPassword() As Byte()
            Get
                Return Me.userPasswordField
            End Get
            Set
                Me.userPasswordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs one Boolean switch with a list of DayDriveRotation entries. It is the only type in
    ''' this file that contains DayDriveRotation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class RotartionDrive

        Private rotationField As Boolean

        ''' <summary>
        ''' Stays Nothing until assigned. With no array, the WeekDay element is left out of the XML
        ''' entirely.
        ''' </summary>
        Private weekDayField() As DayDriveRotation

        ''' <summary>
        ''' Nothing in this class ties the flag to WeekDay, so an entry list can be present while
        ''' Rotation is False.
        ''' </summary>
        Public Property Rotation() As Boolean
            Get
                Return Me.rotationField
            End Get
            Set
                Me.rotationField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a WeekDay wrapper with one DayDriveRotation child per entry, in array
        ''' order. Two entries give
        ''' &lt;WeekDay&gt;&lt;DayDriveRotation&gt;…&lt;/DayDriveRotation&gt;&lt;DayDriveRotation&gt;…&lt;/DayDriveRotation&gt;&lt;/WeekDay&gt;.
        ''' Because IsNullable is false, a Nothing entry is written as no element at all, so an
        ''' array of 3 holding one Nothing reads back with 2 entries.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property WeekDay() As DayDriveRotation()
            Get
                Return Me.weekDayField
            End Get
            Set
                Me.weekDayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one entry of the rotation list with a mix of typed and text fields. Several values
    ''' that look like times or identifiers are Strings, so the serializer copies their text as-is
    ''' without parsing or checking a format.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class DayDriveRotation

        ''' <summary>
        ''' Both flags are stored values only. Setting another property neither raises Modified nor
        ''' clears IsValid, so callers must keep them current.
        ''' </summary>
        Private isValidField As Boolean

        Private modifiedField As Boolean

        ''' <summary>
        ''' Text only, with no uniqueness check across the WeekDay array, so two entries may share
        ''' an ID.
        ''' </summary>
        Private idField As String

        Private frequencyField As String

        Private lastConfiguredField As Boolean

        ''' <summary>
        ''' Date is a value type, so this is never Nothing. An unset value serializes as
        ''' 0001-01-01T00:00:00, and a missing element deserializes to that same minimum.
        ''' </summary>
        Private reminderTimeField As Date

        ''' <summary>
        ''' Free text, not a day type, so a name, a number or an empty string are all accepted. This
        ''' String WeekDay and the array WeekDay in RotartionDrive share only a name.
        ''' </summary>
        Private weekDayField As String

        Private modelNumberField As String

        Private serialNumberField As String

        ''' <summary>
        ''' Stored as String rather than Date, so no format is enforced. Whatever text the sender
        ''' writes is what a reader must parse.
        ''' </summary>
        Private lastTimeConnectedField As String

        Private notesField As String

        Public Property IsValid() As Boolean
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
            End Set
        End Property

        Public Property Modified() As Boolean
            Get
                Return Me.modifiedField
            End Get
            Set
                Me.modifiedField = value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Frequency() As String
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property

        Public Property LastConfigured() As Boolean
            Get
                Return Me.lastConfiguredField
            End Get
            Set
                Me.lastConfiguredField = value
            End Set
        End Property

        Public Property ReminderTime() As Date
            Get
                Return Me.reminderTimeField
            End Get
            Set
                Me.reminderTimeField = value
            End Set
        End Property

        Public Property WeekDay() As String
            Get
                Return Me.weekDayField
            End Get
            Set
                Me.weekDayField = value
            End Set
        End Property

        Public Property ModelNumber() As String
            Get
                Return Me.modelNumberField
            End Get
            Set
                Me.modelNumberField = value
            End Set
        End Property

        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property

        Public Property LastTimeConnected() As String
            Get
                Return Me.lastTimeConnectedField
            End Get
            Set
                Me.lastTimeConnectedField = value
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups the identifiers and paths of one volume into seven flat fields. All but IsValid are
    ''' Strings that pass through without any path or format check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class IncrementalVolume

        ''' <summary>
        ''' Defaults to False, so a new instance, or one read from XML that lacks the element,
        ''' reports not valid until something sets it.
        ''' </summary>
        Private isValidField As Boolean

        Private driveLetterField As String

        Private serialNumberField As String

        Private symbolicNameField As String

        Private deviceNameField As String

        Private sharedPathField As String

        Private imagePathField As String

        Public Property IsValid() As Boolean
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
            End Set
        End Property

        ''' <summary>
        ''' Any string is accepted, so "C", "C:" and "C:\" are three distinct values to code that
        ''' compares them.
        ''' </summary>
        Public Property DriveLetter() As String
            Get
                Return Me.driveLetterField
            End Get
            Set
                Me.driveLetterField = value
            End Set
        End Property

        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property

        Public Property SymbolicName() As String
            Get
                Return Me.symbolicNameField
            End Get
            Set
                Me.symbolicNameField = value
            End Set
        End Property

        Public Property DeviceName() As String
            Get
                Return Me.deviceNameField
            End Get
            Set
                Me.deviceNameField = value
            End Set
        End Property

        Public Property SharedPath() As String
            Get
                Return Me.sharedPathField
            End Get
            Set
                Me.sharedPathField = value
            End Set
        End Property

        Public Property ImagePath() As String
            Get
                Return Me.imagePathField
            End Get
            Set
                Me.imagePathField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A two-member record: a validity flag and a LicenseType typed as LicenseFlag. EzConfiguration
    ''' holds one through its License property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class LicenseInfo

        Private isValidField As Boolean

        Private licenseTypeField As LicenseFlag

        Public Property IsValid() As Boolean
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as assigned. This class adds no check that the value agrees with IsValid.
        ''' </summary>
        Public Property LicenseType() As LicenseFlag
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The largest aggregate in this file. It nests LicenseInfo, IncrementalVolume and four
    ''' DiskDrive values beside dates, counters and paths, so serializing it walks each nested
    ''' object in turn. License and IncrementalVolume are classes and start as Nothing, in which
    ''' case their elements are omitted. Readers must null-check them before use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class EzConfiguration

        Private isValidConfigurationField As Boolean

        Private versionField As String

        Private userField As String

        Private user_Computer_IDField As String

        Private productTypeField As EzBackupProductType

        Private licenseField As LicenseInfo

        ''' <summary>
        ''' Every Date in this class is a value type. An unset one serializes as
        ''' 0001-01-01T00:00:00, which a reader cannot tell apart from a value deliberately set to
        ''' that minimum.
        ''' </summary>
        Private initialization_DateField As Date

        Private backupModeField As BackupModes

        Private imageTypeField As DedicationModes

        Private containsValidImageField As Boolean

        Private lastImage_BackupDateField As Date

        Private lastBackupUpdateDateField As Date

        ''' <summary>
        ''' ULong covers 0 through 18446744073709551615 and travels as xs:unsignedLong. With VB's
        ''' default overflow checking, converting a negative value such as -1 into it throws
        ''' OverflowException instead of wrapping.
        ''' </summary>
        Private lastImage_BytesTransferred_MBField As ULong

        ''' <summary>
        ''' Same ULong range and whole numbers only. Converting a Double rounds halves to even, so
        ''' 90.5 stores 90 and 91.5 stores 92.
        ''' </summary>
        Private lastImage_TimeTaken_MinsField As ULong

        ''' <summary>
        ''' Kept apart from LastImage_RestoreDate. Nothing here sets or clears it when the date
        ''' changes, so callers must update the two together.
        ''' </summary>
        Private lastImage_RestoreDate_IsValidField As Boolean

        Private lastImage_RestoreDateField As Date

        Private sourceDriveField As DiskDrive

        Private backupDriveField As DiskDrive

        ''' <summary>
        ''' Independent of sourceDriveField. Assigning SourceDrive does not move the old value here,
        ''' so a previous drive is kept only if a caller copies it across before overwriting.
        ''' </summary>
        Private previosSourceDriveField As DiskDrive

        Private previosBackupDriveField As DiskDrive

        ''' <summary>
        ''' Both consistency flags are stored, not computed from the drive fields, and hold whatever
        ''' was last assigned.
        ''' </summary>
        Private sourceDriveIsConsistentField As Boolean

        Private backupDriveIsConsistentField As Boolean

        ''' <summary>
        ''' These names are strings kept beside the DiskDrive values and can diverge from them,
        ''' since no code synchronizes the two.
        ''' </summary>
        Private sourceDriveSymbolicNameField As String

        Private backupDriveSymbolicNameField As String

        Private incrementalVolumeField As IncrementalVolume

        ''' <summary>
        ''' Plain text. The path is neither checked for existence nor normalized.
        ''' </summary>
        Private configurationFilePathField As String

        Private sharedVolumeField As String

        Private sharedVolumeSerialNumberField As String

        ''' <summary>
        ''' The element is named WindoswsVersion exactly as the property is spelled, so both peers
        ''' must use that spelling for the value to bind.
        ''' </summary>
        Private windoswsVersionField As WindowsVersions

        Private exactCopyField As ExactCopyInfo

        Private ezBackupPackageField As String

        ''' <summary>
        ''' Not derived from the other members. It defaults to False and is only as accurate as its
        ''' last assignment.
        ''' </summary>
        Public Property IsValidConfiguration() As Boolean
            Get
                Return Me.isValidConfigurationField
            End Get
            Set
                Me.isValidConfigurationField = value
            End Set
        End Property

        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return Me.userField
            End Get
            Set
                Me.userField = value
            End Set
        End Property

        Public Property User_Computer_ID() As String
            Get
                Return Me.user_Computer_IDField
            End Get
            Set
                Me.user_Computer_IDField = value
            End Set
        End Property

        Public Property ProductType() As EzBackupProductType
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property

        Public Property License() As LicenseInfo
            Get
                Return Me.licenseField
            End Get
            Set
                Me.licenseField = value
            End Set
        End Property

        Public Property Initialization_Date() As Date
            Get
                Return Me.initialization_DateField
            End Get
            Set
                Me.initialization_DateField = value
            End Set
        End Property

        Public Property BackupMode() As BackupModes
            Get
                Return Me.backupModeField
            End Get
            Set
                Me.backupModeField = value
            End Set
        End Property

        Public Property ImageType() As DedicationModes
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property

        Public Property ContainsValidImage() As Boolean
            Get
                Return Me.containsValidImageField
            End Get
            Set
                Me.containsValidImageField = value
            End Set
        End Property

        Public Property LastImage_BackupDate() As Date
            Get
                Return Me.lastImage_BackupDateField
            End Get
            Set
                Me.lastImage_BackupDateField = value
            End Set
        End Property

        Public Property LastBackupUpdateDate() As Date
            Get
                Return Me.lastBackupUpdateDateField
            End Get
            Set
                Me.lastBackupUpdateDateField = value
            End Set
        End Property

        Public Property LastImage_BytesTransferred_MB() As ULong
            Get
                Return Me.lastImage_BytesTransferred_MBField
            End Get
            Set
                Me.lastImage_BytesTransferred_MBField = value
            End Set
        End Property

        Public Property LastImage_TimeTaken_Mins() As ULong
            Get
                Return Me.lastImage_TimeTaken_MinsField
            End Get
            Set
                Me.lastImage_TimeTaken_MinsField = value
            End Set
        End Property

        Public Property LastImage_RestoreDate_IsValid() As Boolean
            Get
                Return Me.lastImage_RestoreDate_IsValidField
            End Get
            Set
                Me.lastImage_RestoreDate_IsValidField = value
            End Set
        End Property

        Public Property LastImage_RestoreDate() As Date
            Get
                Return Me.lastImage_RestoreDateField
            End Get
            Set
                Me.lastImage_RestoreDateField = value
            End Set
        End Property

        Public Property SourceDrive() As DiskDrive
            Get
                Return Me.sourceDriveField
            End Get
            Set
                Me.sourceDriveField = value
            End Set
        End Property

        Public Property BackupDrive() As DiskDrive
            Get
                Return Me.backupDriveField
            End Get
            Set
                Me.backupDriveField = value
            End Set
        End Property

        Public Property PreviosSourceDrive() As DiskDrive
            Get
                Return Me.previosSourceDriveField
            End Get
            Set
                Me.previosSourceDriveField = value
            End Set
        End Property

        Public Property PreviosBackupDrive() As DiskDrive
            Get
                Return Me.previosBackupDriveField
            End Get
            Set
                Me.previosBackupDriveField = value
            End Set
        End Property

        Public Property SourceDriveIsConsistent() As Boolean
            Get
                Return Me.sourceDriveIsConsistentField
            End Get
            Set
                Me.sourceDriveIsConsistentField = value
            End Set
        End Property

        Public Property BackupDriveIsConsistent() As Boolean
            Get
                Return Me.backupDriveIsConsistentField
            End Get
            Set
                Me.backupDriveIsConsistentField = value
            End Set
        End Property

        Public Property SourceDriveSymbolicName() As String
            Get
                Return Me.sourceDriveSymbolicNameField
            End Get
            Set
                Me.sourceDriveSymbolicNameField = value
            End Set
        End Property

        Public Property BackupDriveSymbolicName() As String
            Get
                Return Me.backupDriveSymbolicNameField
            End Get
            Set
                Me.backupDriveSymbolicNameField = value
            End Set
        End Property

        Public Property IncrementalVolume() As IncrementalVolume
            Get
                Return Me.incrementalVolumeField
            End Get
            Set
                Me.incrementalVolumeField = value
            End Set
        End Property

        Public Property ConfigurationFilePath() As String
            Get
                Return Me.configurationFilePathField
            End Get
            Set
                Me.configurationFilePathField = value
            End Set
        End Property

        Public Property SharedVolume() As String
            Get
                Return Me.sharedVolumeField
            End Get
            Set
                Me.sharedVolumeField = value
            End Set
        End Property

        Public Property SharedVolumeSerialNumber() As String
            Get
                Return Me.sharedVolumeSerialNumberField
            End Get
            Set
                Me.sharedVolumeSerialNumberField = value
            End Set
        End Property

        Public Property WindoswsVersion() As WindowsVersions
            Get
                Return Me.windoswsVersionField
            End Get
            Set
                Me.windoswsVersionField = value
            End Set
        End Property

        Public Property ExactCopy() As ExactCopyInfo
            Get
                Return Me.exactCopyField
            End Get
            Set
                Me.exactCopyField = value
            End Set
        End Property

        Public Property EzBackupPackage() As String
            Get
                Return Me.ezBackupPackageField
            End Get
            Set
                Me.ezBackupPackageField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry of a Statistic: a Date, a text type, a count and two text IDs. Statistic carries
    ''' these in its Details array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class Detail

        Private timeField As Date

        Private typeField As String

        ''' <summary>
        ''' Integer spans -2147483648 to 2147483647. Negative counts are not rejected, and
        ''' arithmetic past the top raises OverflowException under VB's default checks.
        ''' </summary>
        Private countField As Integer

        Private sourceIDField As String

        Private targetIDField As String

        Public Property Time() As Date
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets only escape the VB keyword Type. The property and its XML element are both
        ''' still named Type.
        ''' </summary>
        Public Property [Type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        Public Property Count() As Integer
            Get
                Return Me.countField
            End Get
            Set
                Me.countField = value
            End Set
        End Property

        Public Property SourceID() As String
            Get
                Return Me.sourceIDField
            End Get
            Set
                Me.sourceIDField = value
            End Set
        End Property

        Public Property TargetID() As String
            Get
                Return Me.targetIDField
            End Get
            Set
                Me.targetIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bundles identity text with an array of Detail entries. InstallTime is text, unlike
    ''' Detail.Time, so no date format is enforced for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class Statistic

        Private userIdField As String

        Private userNameField As String

        Private userEmailField As String

        Private installTimeField As String

        Private detailsField() As Detail

        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property

        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property

        Public Property UserEmail() As String
            Get
                Return Me.userEmailField
            End Get
            Set
                Me.userEmailField = value
            End Set
        End Property

        Public Property InstallTime() As String
            Get
                Return Me.installTimeField
            End Get
            Set
                Me.installTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a Details wrapper with one Detail child per entry, in order. Nothing entries
        ''' are skipped because IsNullable is false, so 4 entries with 1 Nothing read back as 3.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Details() As Detail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries one error report as a user ID, a Date, and text for build, details, component
    ''' versions and two paths. Any structured detail must be flattened into a string by the caller
    ''' before assignment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class ExceptionLoging

        Private userIDField As String

        Private exceptionDateField As Date

        Private ezBackupAssemblyField As String

        Private ezBackupBuildField As String

        Private execptionDetailsField As String

        Private componentsVerstionsField As String

        Private configurationPathField As String

        Private excptionFilePathPathField As String

        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property

        Public Property ExceptionDate() As Date
            Get
                Return Me.exceptionDateField
            End Get
            Set
                Me.exceptionDateField = value
            End Set
        End Property

        Public Property EzBackupAssembly() As String
            Get
                Return Me.ezBackupAssemblyField
            End Get
            Set
                Me.ezBackupAssemblyField = value
            End Set
        End Property

        Public Property EzBackupBuild() As String
            Get
                Return Me.ezBackupBuildField
            End Get
            Set
                Me.ezBackupBuildField = value
            End Set
        End Property

        ''' <summary>
        ''' Free text of any length. XmlSerializer escapes characters such as &lt; and &amp; on
        ''' output, so the text needs no pre-escaping. Characters not allowed in XML, such as a null
        ''' character, make writing fail.
        ''' </summary>
        Public Property ExecptionDetails() As String
            Get
                Return Me.execptionDetailsField
            End Get
            Set
                Me.execptionDetailsField = value
            End Set
        End Property

        Public Property ComponentsVerstions() As String
            Get
                Return Me.componentsVerstionsField
            End Get
            Set
                Me.componentsVerstionsField = value
            End Set
        End Property

        Public Property ConfigurationPath() As String
            Get
                Return Me.configurationPathField
            End Get
            Set
                Me.configurationPathField = value
            End Set
        End Property

        Public Property ExcptionFilePathPath() As String
            Get
                Return Me.excptionFilePathPathField
            End Get
            Set
                Me.excptionFilePathPathField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Records one uninstall report: identity text, a LisenceScheme value, build and version text,
    ''' a survey flag with its text, and a day count.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class UnInstallRegistration

        Private userIDField As String

        Private emailField As String

        Private licenseTypeField As LisenceScheme

        Private oEMField As String

        Private buildField As String

        Private versionField As String

        Private statisticFilePathField As String

        ''' <summary>
        ''' Not linked to SurveyInfo, so SurveyInfo can hold text while this flag is False.
        ''' </summary>
        Private surveyField As Boolean

        Private surveyInfoField As String

        ''' <summary>
        ''' Integer with no range check, so 0 or a negative number is stored as given.
        ''' </summary>
        Private daysToUnInstallField As Integer

        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property LicenseType() As LisenceScheme
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property

        Public Property OEM() As String
            Get
                Return Me.oEMField
            End Get
            Set
                Me.oEMField = value
            End Set
        End Property

        Public Property Build() As String
            Get
                Return Me.buildField
            End Get
            Set
                Me.buildField = value
            End Set
        End Property

        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property

        Public Property StatisticFilePath() As String
            Get
                Return Me.statisticFilePathField
            End Get
            Set
                Me.statisticFilePathField = value
            End Set
        End Property

        Public Property Survey() As Boolean
            Get
                Return Me.surveyField
            End Get
            Set
                Me.surveyField = value
            End Set
        End Property

        Public Property SurveyInfo() As String
            Get
                Return Me.surveyInfoField
            End Get
            Set
                Me.surveyInfoField = value
            End Set
        End Property

        Public Property DaysToUnInstall() As Integer
            Get
                Return Me.daysToUnInstallField
            End Get
            Set
                Me.daysToUnInstallField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a coupon exchange: a numeric Status, several text identifiers, two Integers and an
    ''' expiry Date. No field is computed from another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class RequestCoupon

        Private statusField As Integer

        Private pathField As String

        Private licenseTypeField As LisenceScheme

        Private ezBackupBuildField As String

        Private catagoryField As String

        Private discountCodeField As String

        ''' <summary>
        ''' Plain Integers. Nothing relates ValidFor to ExperationDate, so setting ValidFor to 30
        ''' leaves the date unchanged.
        ''' </summary>
        Private couponValueField As Integer

        Private validForField As Integer

        ''' <summary>
        ''' Defaults to 0001-01-01 when never set or missing from the XML, so an absent expiry reads
        ''' as a date long past.
        ''' </summary>
        Private experationDateField As Date

        Private discountUrlField As String

        Private productIDField As String

        ''' <summary>
        ''' Text body whose element is named Boddy as spelled, the same name WebMessages uses for
        ''' its body text.
        ''' </summary>
        Private boddyField As String

        Public Property Status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return Me.pathField
            End Get
            Set
                Me.pathField = value
            End Set
        End Property

        Public Property LicenseType() As LisenceScheme
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property

        Public Property EzBackupBuild() As String
            Get
                Return Me.ezBackupBuildField
            End Get
            Set
                Me.ezBackupBuildField = value
            End Set
        End Property

        Public Property Catagory() As String
            Get
                Return Me.catagoryField
            End Get
            Set
                Me.catagoryField = value
            End Set
        End Property

        Public Property DiscountCode() As String
            Get
                Return Me.discountCodeField
            End Get
            Set
                Me.discountCodeField = value
            End Set
        End Property

        Public Property CouponValue() As Integer
            Get
                Return Me.couponValueField
            End Get
            Set
                Me.couponValueField = value
            End Set
        End Property

        Public Property ValidFor() As Integer
            Get
                Return Me.validForField
            End Get
            Set
                Me.validForField = value
            End Set
        End Property

        Public Property ExperationDate() As Date
            Get
                Return Me.experationDateField
            End Get
            Set
                Me.experationDateField = value
            End Set
        End Property

        Public Property DiscountUrl() As String
            Get
                Return Me.discountUrlField
            End Get
            Set
                Me.discountUrlField = value
            End Set
        End Property

        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property

        Public Property Boddy() As String
            Get
                Return Me.boddyField
            End Get
            Set
                Me.boddyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one file: name, version and size as text, two write times, and four further
    ''' strings. EzUpdatesInfo uses it once on its own and in three arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class EzFilesVersions

        Private nameField As String

        Private versionField As String

        ''' <summary>
        ''' Size is a String, so "1024" and "1 KB" are both accepted. Arithmetic needs parsing
        ''' first.
        ''' </summary>
        Private sizeField As String

        ''' <summary>
        ''' Both write times are stored independently and neither converts into the other. For 10:00
        ''' UTC in a UTC+2 zone, the caller must put 10:00 here and 12:00 into LastWriteTime.
        ''' </summary>
        Private lastWriteTimeUtcField As Date

        Private lastWriteTimeField As Date

        ''' <summary>
        ''' Text rather than Boolean, so any value passes. Comparisons must match the sender's exact
        ''' text, including case.
        ''' </summary>
        Private installerRequiredField As String

        Private descriptionField As String

        ''' <summary>
        ''' Three path strings sit side by side with no check that one is derived from another.
        ''' </summary>
        Private relativeInstallPathField As String

        Private currentFilePathField As String

        Private physicalPathField As String

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property

        Public Property Size() As String
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
            End Set
        End Property

        Public Property LastWriteTimeUtc() As Date
            Get
                Return Me.lastWriteTimeUtcField
            End Get
            Set
                Me.lastWriteTimeUtcField = value
            End Set
        End Property

        Public Property LastWriteTime() As Date
            Get
                Return Me.lastWriteTimeField
            End Get
            Set
                Me.lastWriteTimeField = value
            End Set
        End Property

        Public Property InstallerRequired() As String
            Get
                Return Me.installerRequiredField
            End Get
            Set
                Me.installerRequiredField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property

        Public Property RelativeInstallPath() As String
            Get
                Return Me.relativeInstallPathField
            End Get
            Set
                Me.relativeInstallPathField = value
            End Set
        End Property

        Public Property CurrentFilePath() As String
            Get
                Return Me.currentFilePathField
            End Get
            Set
                Me.currentFilePathField = value
            End Set
        End Property

        Public Property PhysicalPath() As String
            Get
                Return Me.physicalPathField
            End Get
            Set
                Me.physicalPathField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Three text fields and one Date. EzUpdatesInfo holds three of these as CurrentVer, PreviosVer
    ''' and LastVer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class VersionInfo

        Private assemblyField As String

        ''' <summary>
        ''' Build is text, so comparing builds as strings puts "10" before "9". Parse to numbers
        ''' before ordering them.
        ''' </summary>
        Private buildField As String

        Private releasedDateField As Date

        Private setupFileField As String

        Public Property Assembly() As String
            Get
                Return Me.assemblyField
            End Get
            Set
                Me.assemblyField = value
            End Set
        End Property

        Public Property Build() As String
            Get
                Return Me.buildField
            End Get
            Set
                Me.buildField = value
            End Set
        End Property

        Public Property ReleasedDate() As Date
            Get
                Return Me.releasedDateField
            End Get
            Set
                Me.releasedDateField = value
            End Set
        End Property

        Public Property SetupFile() As String
            Get
                Return Me.setupFileField
            End Get
            Set
                Me.setupFileField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Aggregates three VersionInfo objects, a single modified file with its path and index, a
    ''' Feature array and three EzFilesVersions arrays. Counts and indexes are stored rather than
    ''' computed, so they keep whatever the caller set even when the arrays change.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class EzUpdatesInfo

        Private userDomainField As String

        Private userEmailField As String

        Private oEMNamField As String

        Private currentVerField As VersionInfo

        Private previosVerField As VersionInfo

        Private lastVerField As VersionInfo

        ''' <summary>
        ''' Not recalculated from any list. If CurrentVerFilesList holds 12 entries, this can still
        ''' be 0 until assigned.
        ''' </summary>
        Private totalFilesField As Integer

        Private updateTypeField As UpdateType

        ''' <summary>
        ''' Two independent Booleans. Nothing here stops both from being True at once.
        ''' </summary>
        Private is64bitOsField As Boolean

        Private isWindows2000Field As Boolean

        Private upgardeFileField As String

        ''' <summary>
        ''' A single EzFilesVersions kept apart from the arrays. Assigning it does not add it to
        ''' ModifiedFilesList.
        ''' </summary>
        Private modifiedFileField As EzFilesVersions

        Private modifiedFilePathField As String

        ''' <summary>
        ''' No bounds check against any array. A reader that indexes a list with it must confirm 0
        ''' &lt;= index &lt; Length first; for example, 3 is out of range for a 3-entry list.
        ''' </summary>
        Private modifiedFileIndexField As Integer

        Private modifiedItemsField() As Feature

        Private modifiedFilesListField() As EzFilesVersions

        Private currentVerFilesListField() As EzFilesVersions

        Private upgardeVerFilesListField() As EzFilesVersions

        Public Property UserDomain() As String
            Get
                Return Me.userDomainField
            End Get
            Set
                Me.userDomainField = value
            End Set
        End Property

        Public Property UserEmail() As String
            Get
                Return Me.userEmailField
            End Get
            Set
                Me.userEmailField = value
            End Set
        End Property

        Public Property OEMNam() As String
            Get
                Return Me.oEMNamField
            End Get
            Set
                Me.oEMNamField = value
            End Set
        End Property

        Public Property CurrentVer() As VersionInfo
            Get
                Return Me.currentVerField
            End Get
            Set
                Me.currentVerField = value
            End Set
        End Property

        Public Property PreviosVer() As VersionInfo
            Get
                Return Me.previosVerField
            End Get
            Set
                Me.previosVerField = value
            End Set
        End Property

        Public Property LastVer() As VersionInfo
            Get
                Return Me.lastVerField
            End Get
            Set
                Me.lastVerField = value
            End Set
        End Property

        Public Property TotalFiles() As Integer
            Get
                Return Me.totalFilesField
            End Get
            Set
                Me.totalFilesField = value
            End Set
        End Property

        Public Property UpdateType() As UpdateType
            Get
                Return Me.updateTypeField
            End Get
            Set
                Me.updateTypeField = value
            End Set
        End Property

        Public Property Is64bitOs() As Boolean
            Get
                Return Me.is64bitOsField
            End Get
            Set
                Me.is64bitOsField = value
            End Set
        End Property

        Public Property IsWindows2000() As Boolean
            Get
                Return Me.isWindows2000Field
            End Get
            Set
                Me.isWindows2000Field = value
            End Set
        End Property

        Public Property UpgardeFile() As String
            Get
                Return Me.upgardeFileField
            End Get
            Set
                Me.upgardeFileField = value
            End Set
        End Property

        Public Property ModifiedFile() As EzFilesVersions
            Get
                Return Me.modifiedFileField
            End Get
            Set
                Me.modifiedFileField = value
            End Set
        End Property

        Public Property ModifiedFilePath() As String
            Get
                Return Me.modifiedFilePathField
            End Get
            Set
                Me.modifiedFilePathField = value
            End Set
        End Property

        Public Property ModifiedFileIndex() As Integer
            Get
                Return Me.modifiedFileIndexField
            End Get
            Set
                Me.modifiedFileIndexField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a ModifiedItems wrapper holding one child per Feature entry. Nothing entries
        ''' are dropped on output because IsNullable is false.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property ModifiedItems() As Feature()
            Get
                Return Me.modifiedItemsField
            End Get
            Set
                Me.modifiedItemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Each of the three EzFilesVersions lists serializes under its own wrapper. XmlSerializer
        ''' keeps no object identity, so one instance placed in two lists reads back as two separate
        ''' copies.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property ModifiedFilesList() As EzFilesVersions()
            Get
                Return Me.modifiedFilesListField
            End Get
            Set
                Me.modifiedFilesListField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CurrentVerFilesList() As EzFilesVersions()
            Get
                Return Me.currentVerFilesListField
            End Get
            Set
                Me.currentVerFilesListField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property UpgardeVerFilesList() As EzFilesVersions()
            Get
                Return Me.upgardeVerFilesListField
            End Get
            Set
                Me.upgardeVerFilesListField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A visibility flag, display text and an address string. WebMessages holds one of these as
    ''' Link.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class LinkProperty

        Private visbleField As Boolean

        Private textField As String

        Private urlField As String

        Public Property Visble() As Boolean
            Get
                Return Me.visbleField
            End Get
            Set
                Me.visbleField = value
            End Set
        End Property

        ''' <summary>
        ''' The lower-case name becomes the element name "text". XML names are case-sensitive, so a
        ''' sender writing "Text" leaves this property Nothing.
        ''' </summary>
        Public Property text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property

        ''' <summary>
        ''' A String rather than a Uri, so a malformed address passes through unchecked.
        ''' </summary>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One message: text IDs, StyleModes, EcxecutionSchedules and MessagesTypes settings, a plain
    ''' body and an Rtf body, a Date, an optional LinkProperty and a Boolean Dispose flag.
    ''' MessagesDetails carries these in its Messages array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class WebMessages

        Private usetIDField As String

        Private messageIDField As String

        Private styleField As StyleModes

        Private ecxectionTimeField As EcxecutionSchedules

        Private messageTypeField As MessagesTypes

        Private boddyField As String

        ''' <summary>
        ''' Held separately from boddyField, and the two bodies are never synchronized. RTF markup
        ''' is kept as literal text, which the serializer escapes on output.
        ''' </summary>
        Private rtfField As String

        Private timeField As Date

        ''' <summary>
        ''' Nothing by default, in which case no Link element is written. Readers must null-check it
        ''' before reading Visble, text or Url.
        ''' </summary>
        Private linkField As LinkProperty

        Private disposeField As Boolean

        Public Property UsetID() As String
            Get
                Return Me.usetIDField
            End Get
            Set
                Me.usetIDField = value
            End Set
        End Property

        Public Property MessageID() As String
            Get
                Return Me.messageIDField
            End Get
            Set
                Me.messageIDField = value
            End Set
        End Property

        Public Property Style() As StyleModes
            Get
                Return Me.styleField
            End Get
            Set
                Me.styleField = value
            End Set
        End Property

        Public Property EcxectionTime() As EcxecutionSchedules
            Get
                Return Me.ecxectionTimeField
            End Get
            Set
                Me.ecxectionTimeField = value
            End Set
        End Property

        Public Property MessageType() As MessagesTypes
            Get
                Return Me.messageTypeField
            End Get
            Set
                Me.messageTypeField = value
            End Set
        End Property

        Public Property Boddy() As String
            Get
                Return Me.boddyField
            End Get
            Set
                Me.boddyField = value
            End Set
        End Property

        Public Property Rtf() As String
            Get
                Return Me.rtfField
            End Get
            Set
                Me.rtfField = value
            End Set
        End Property

        Public Property Time() As Date
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
            End Set
        End Property

        Public Property Link() As LinkProperty
            Get
                Return Me.linkField
            End Get
            Set
                Me.linkField = value
            End Set
        End Property

        ''' <summary>
        ''' Only a Boolean property, serialized as an element named Dispose. The class does not
        ''' implement IDisposable, so it cannot sit in a Using block, and nothing calls this during
        ''' disposal.
        ''' </summary>
        Public Property Dispose() As Boolean
            Get
                Return Me.disposeField
            End Get
            Set
                Me.disposeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps an array of WebMessages together with a separately stored pending total.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class MessagesDetails

        ''' <summary>
        ''' Not derived from Messages. A value of 5 can arrive with a 2-entry array, so use
        ''' Messages.Length when the real count matters.
        ''' </summary>
        Private totalPenddingField As Integer

        Private messagesField() As WebMessages

        Public Property TotalPendding() As Integer
            Get
                Return Me.totalPenddingField
            End Get
            Set
                Me.totalPenddingField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a Messages wrapper with WebMessages children. A Nothing array omits the
        ''' wrapper, while a zero-length array writes it empty.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Messages() As WebMessages()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Two independent members. Valid is not computed from ExperaionDate, so a past date with Valid
    ''' True is stored as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class MaintenenceInfo

        Private validField As Boolean

        Private experaionDateField As Date

        Public Property Valid() As Boolean
            Get
                Return Me.validField
            End Get
            Set
                Me.validField = value
            End Set
        End Property

        ''' <summary>
        ''' An unset or missing date reads as 0001-01-01, which is earlier than any real date it
        ''' might be compared with.
        ''' </summary>
        Public Property ExperaionDate() As Date
            Get
                Return Me.experaionDateField
            End Get
            Set
                Me.experaionDateField = value
            End Set
        End Property
    End Class

End Namespace
