' Declares data classes whose public read/write properties map to and from XML elements through
' XmlSerializer. Each property wraps exactly one private field: every getter returns that field
' and every setter stores the incoming value unchanged, so nothing is validated, trimmed, copied
' or derived anywhere in the file. The types nest by reference. EzConfiguration carries
' LicenseInfo and IncrementalVolume. RotartionDrive and Statistic carry arrays of DayDriveRotation
' and Detail. EzUpdatesInfo carries VersionInfo and EzFilesVersions records, and MessagesDetails
' carries WebMessages, each with a LinkProperty. No state is shared between instances and no call
' order is required; any rule linking two fields has to be kept by whoever fills the object.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    ''' <summary>
    ''' XmlType puts this type in the service's XML namespace, so the other side only matches the
    ''' elements if it uses the same namespace string; changing it breaks reading and writing alike.
    ''' DebuggerStepThrough makes the debugger skip these accessors when stepping, and
    ''' DesignerCategory("code") makes the designer open the class as code. Every class below
    ''' carries the same attribute set. This class groups six independent Boolean flags with two
    ''' byte arrays, and it ties none of them together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class DD4Security
        
        ''' <summary>
        ''' Booleans default to False, and a value type is serialized even when never set. As a
        ''' result, the receiving side cannot tell an untouched flag from one explicitly set to
        ''' False.
        ''' </summary>
        Private securitySupportField As Boolean
        
        Private securityFrozenField As Boolean
        
        ''' <summary>
        ''' The element name comes from the property name SeturityEnable. That spelling is part of
        ''' the XML exchanged, and renaming the property would stop the value from matching what the
        ''' other side sends or expects.
        ''' </summary>
        Private seturityEnableField As Boolean
        
        Private securityLockField As Boolean
        
        ''' <summary>
        ''' Holds only True or False; no numeric level is stored here, whatever the name suggests.
        ''' </summary>
        Private securityLevelField As Boolean
        
        Private securityCountExpireField As Boolean
        
        ''' <summary>
        ''' Arrays are held by reference. The getter returns the very array the setter received, so
        ''' changing its bytes afterwards changes what this object serializes.
        ''' </summary>
        Private masterPasswordField() As Byte
        
        Private userPasswordField() As Byte
        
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
        ''' DataType base64Binary writes the bytes as Base64 text inside the element. For example,
        ''' the three bytes 1, 2, 3 become the text AQID. A Nothing array produces no element, while
        ''' a zero-length array produces an empty one.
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
        ''' Encoded the same way as MasterPassword. The two arrays are stored independently, and
        ''' nothing here checks their length or compares them.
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
    ''' Pairs a Rotation flag with a list of DayDriveRotation entries. The class does not check that
    ''' the two agree, so Rotation False with a filled list is stored and sent exactly as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class RotartionDrive
        
        Private rotationField As Boolean
        
        ''' <summary>
        ''' Nothing until set. XmlSerializer writes no WeekDay element for Nothing, but it writes an
        ''' empty wrapper element for a zero-length array.
        ''' </summary>
        Private weekDayField() As DayDriveRotation
        
        Public Property Rotation() As Boolean
            Get
                Return Me.rotationField
            End Get
            Set
                Me.rotationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items are written as DayDriveRotation elements inside a WeekDay wrapper. With IsNullable
        ''' false, a Nothing entry is skipped rather than written as nil. For example, an array of
        ''' three with one Nothing entry serializes as two items and comes back with length 2, so
        ''' positions can shift after a round trip.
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
    ''' One rotation entry: validity and change flags, an identifier, a reminder time, and several
    ''' text fields. Frequency, WeekDay, ModelNumber, SerialNumber and LastTimeConnected are
    ''' Strings, so no format is imposed on them and whatever text the caller sets is sent verbatim.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class DayDriveRotation
        
        Private isValidField As Boolean
        
        ''' <summary>
        ''' No setter touches this flag, so changing another property leaves Modified as it was.
        ''' Whoever edits the entry sets it explicitly.
        ''' </summary>
        Private modifiedField As Boolean
        
        Private idField As String
        
        Private frequencyField As String
        
        Private lastConfiguredField As Boolean
        
        ''' <summary>
        ''' Date defaults to DateTime.MinValue and, being a value type, is written even when unset.
        ''' An entry whose reminder was never assigned therefore goes out carrying that minimum
        ''' value rather than leaving the element out.
        ''' </summary>
        Private reminderTimeField As Date
        
        Private weekDayField As String
        
        Private modelNumberField As String
        
        Private serialNumberField As String
        
        ''' <summary>
        ''' Kept as a String, unlike ReminderTime, so it is not parsed or checked as an XML
        ''' dateTime. Sender and receiver must agree on its text format themselves.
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
        
        ''' <summary>
        ''' A Nothing ID produces no element, so after deserialization ID can be Nothing, not just
        ''' empty.
        ''' </summary>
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
        
        ''' <summary>
        ''' A single String here, while RotartionDrive.WeekDay is the array of these entries. The
        ''' two share an element name but sit under different parent elements, so they do not
        ''' collide.
        ''' </summary>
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
    ''' Describes one volume through several independent strings (drive letter, serial number,
    ''' symbolic name, device name) plus shared and image paths and an IsValid flag. None of these
    ''' strings is derived from another, so they can disagree, and any left as Nothing are omitted
    ''' from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class IncrementalVolume
        
        ''' <summary>
        ''' Set only by callers; no other property here reads or updates it, so it says nothing
        ''' about whether the strings below are filled.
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
    ''' Couples a LicenseFlag value with an IsValid flag. The two are stored independently, and
    ''' LicenseType is serialized whatever IsValid holds, because an enum cannot be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class LicenseInfo
        
        Private isValidField As Boolean
        
        ''' <summary>
        ''' XmlSerializer writes an enum by member name, not by number. A value that matches no
        ''' member, and is not a combination of members of a flags enum, makes serialization fail
        ''' with an exception.
        ''' </summary>
        Private licenseTypeField As LicenseFlag
        
        Public Property IsValid() As Boolean
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
            End Set
        End Property
        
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
    ''' Collects one configuration as a single record: validity, version and user identity, product
    ''' and license, backup and image modes, last-image statistics, current and previous source and
    ''' backup drives with consistency flags and symbolic names, an incremental volume,
    ''' shared-volume access details, and package and boot-drive identifiers. Nested objects are
    ''' held by reference, so assigning one DiskDrive to both SourceDrive and PreviosSourceDrive
    ''' makes them share an object; after an XmlSerializer round trip they come back as two separate
    ''' objects, because shared references are not preserved.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class EzConfiguration
        
        ''' <summary>
        ''' Stored only as given; nothing in this class computes it from the other fields, so it can
        ''' be True while, for example, License is Nothing.
        ''' </summary>
        Private isValidConfigurationField As Boolean
        
        Private versionField As String
        
        Private userField As String
        
        Private user_Computer_IDField As String
        
        ''' <summary>
        ''' Serialized by enum member name, under the same rules as LicenseInfo.LicenseType.
        ''' </summary>
        Private productTypeField As EzBackupProductType
        
        ''' <summary>
        ''' Nothing until assigned, and a Nothing License produces no element. Code reading a
        ''' deserialized configuration therefore has to handle License being Nothing.
        ''' </summary>
        Private licenseField As LicenseInfo
        
        ''' <summary>
        ''' Like every Date in this file, it defaults to DateTime.MinValue and is written even if
        ''' never set.
        ''' </summary>
        Private initialization_DateField As Date
        
        Private backupModeField As BackupModes
        
        Private imageTypeField As DedicationModes
        
        Private containsValidImageField As Boolean
        
        ''' <summary>
        ''' Independent of ContainsValidImage; this date keeps whatever was last assigned even when
        ''' that flag is False.
        ''' </summary>
        Private lastImage_BackupDateField As Date
        
        Private lastBackupUpdateDateField As Date
        
        ''' <summary>
        ''' ULong ranges from 0 to 18446744073709551615 and is written as xsd:unsignedLong, so
        ''' negative values cannot be held. With VB's default overflow checking, computing 5 - 7 in
        ''' ULong throws OverflowException instead of storing a wrapped value.
        ''' </summary>
        Private lastImage_BytesTransferred_MBField As ULong
        
        ''' <summary>
        ''' Same unsigned range and serialization as the transferred-size field. The two are not
        ''' linked, so no rate is derived here from size and time.
        ''' </summary>
        Private lastImage_TimeTaken_MinsField As ULong
        
        ''' <summary>
        ''' A Date cannot be Nothing and is written even when unset. This flag is therefore the only
        ''' field in the record that can mark LastImage_RestoreDate as having no meaningful value.
        ''' </summary>
        Private lastImage_RestoreDate_IsValidField As Boolean
        
        Private lastImage_RestoreDateField As Date
        
        ''' <summary>
        ''' Nothing until set, in which case no SourceDrive element is written. The reader then gets
        ''' Nothing back, not an empty drive object.
        ''' </summary>
        Private sourceDriveField As DiskDrive
        
        Private backupDriveField As DiskDrive
        
        ''' <summary>
        ''' A plain reference set by callers. Assigning a new SourceDrive does not move the old one
        ''' here, so shifting current to previous is up to the code that updates the record.
        ''' </summary>
        Private previosSourceDriveField As DiskDrive
        
        Private previosBackupDriveField As DiskDrive
        
        ''' <summary>
        ''' Set independently of SourceDrive; replacing the drive does not reset this flag.
        ''' </summary>
        Private sourceDriveIsConsistentField As Boolean
        
        Private backupDriveIsConsistentField As Boolean
        
        ''' <summary>
        ''' Kept separately from SourceDrive, so it is not updated when the drive object changes,
        ''' and the two can describe different volumes.
        ''' </summary>
        Private sourceDriveSymbolicNameField As String
        
        Private backupDriveSymbolicNameField As String
        
        ''' <summary>
        ''' The property shares its name with its type, IncrementalVolume. Inside this class the
        ''' name can refer to either, and the property name also becomes the element name.
        ''' </summary>
        Private incrementalVolumeField As IncrementalVolume
        
        Private configurationFilePathField As String
        
        ''' <summary>
        ''' SharedVolume and its serial number, user name and password are four independent Strings.
        ''' Nothing groups or checks them together, and any Nothing member is simply omitted from
        ''' the XML.
        ''' </summary>
        Private sharedVolumeField As String
        
        Private sharedVolumeSerialNumberField As String
        
        Private sharedVolumeUserNameField As String
        
        Private sharedVolumePasswordField As String
        
        ''' <summary>
        ''' Serialized by enum member name; the property name WindoswsVersion is the element name as
        ''' spelled.
        ''' </summary>
        Private windoswsVersionField As WindowsVersions
        
        Private exactCopyField As ExactCopyInfo
        
        Private ezBackupPackageField As String
        
        ''' <summary>
        ''' Kept as text rather than System.Guid, so no format check happens when it is set or
        ''' deserialized.
        ''' </summary>
        Private bootDriveGuidField As String
        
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
        
        Public Property SharedVolumeUserName() As String
            Get
                Return Me.sharedVolumeUserNameField
            End Get
            Set
                Me.sharedVolumeUserNameField = value
            End Set
        End Property
        
        Public Property SharedVolumePassword() As String
            Get
                Return Me.sharedVolumePasswordField
            End Get
            Set
                Me.sharedVolumePasswordField = value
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
        
        Public Property BootDriveGuid() As String
            Get
                Return Me.bootDriveGuidField
            End Get
            Set
                Me.bootDriveGuidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One counted event: a time, a free-text type, a count, and source and target identifiers.
    ''' Statistic.Details holds a list of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class Detail
        
        Private timeField As Date
        
        Private typeField As String
        
        ''' <summary>
        ''' Signed 32-bit and written even when unset. A default of 0 looks the same as an explicit
        ''' 0, and negative values are accepted as they are.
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
        ''' Brackets escape the keyword Type so it can serve as a property name. The XML element is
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
    ''' Per-user summary carrying a Detail list. InstallTime is a String, so unlike Detail.Time it
    ''' is not checked as an XML dateTime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class Statistic
        
        Private userIdField As String
        
        Private userNameField As String
        
        Private userEmailField As String
        
        Private installTimeField As String
        
        ''' <summary>
        ''' Nothing until set; an XmlSerializer round trip distinguishes Nothing (no element) from a
        ''' zero-length array (empty wrapper).
        ''' </summary>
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
        ''' Entries are written as Detail elements inside a Details wrapper. With IsNullable false,
        ''' Nothing entries are dropped, so an array of four with one Nothing entry returns with
        ''' length 3.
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
    ''' One exception report: a user ID, a time, assembly and build identifiers, free-text details
    ''' and component versions, and two paths. Only ExceptionDate is typed; every other field is
    ''' text passed through as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class ExceptionLoging
        
        Private userIDField As String
        
        ''' <summary>
        ''' A value type, so the element is present even if no time was assigned; it then carries
        ''' DateTime.MinValue.
        ''' </summary>
        Private exceptionDateField As Date
        
        Private ezBackupAssemblyField As String
        
        Private ezBackupBuildField As String
        
        Private execptionDetailsField As String
        
        Private componentsVerstionsField As String
        
        Private configurationPathField As String
        
        ''' <summary>
        ''' The field and property names are used as they stand. The element is named
        ''' ExcptionFilePathPath, so the other side has to use exactly that spelling.
        ''' </summary>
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
    ''' Uninstall record: user and email, a LisenceScheme value, OEM, build and version strings, a
    ''' statistic file path, a survey flag with its text, and a day count.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class UnInstallRegistration
        
        Private userIDField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Typed as LisenceScheme, not the LicenseFlag used by LicenseInfo, so values cannot be
        ''' passed between the two classes without conversion.
        ''' </summary>
        Private licenseTypeField As LisenceScheme
        
        Private oEMField As String
        
        Private buildField As String
        
        Private versionField As String
        
        Private statisticFilePathField As String
        
        Private surveyField As Boolean
        
        ''' <summary>
        ''' Independent of Survey. If Survey is False but SurveyInfo holds text, the text is still
        ''' sent.
        ''' </summary>
        Private surveyInfoField As String
        
        ''' <summary>
        ''' Signed and written even when unset, so 0 cannot be told apart from a count that was
        ''' never filled. Negative counts are stored as given.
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
    ''' Coupon data: a status code, a path, a license scheme and build, a category, a discount code,
    ''' value and validity span, an expiration date, a discount link, a product ID and body text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class RequestCoupon
        
        ''' <summary>
        ''' A plain Integer; the meaning of each code is not defined in this class, and any value,
        ''' including negatives, is carried as is.
        ''' </summary>
        Private statusField As Integer
        
        Private pathField As String
        
        Private licenseTypeField As LisenceScheme
        
        Private ezBackupBuildField As String
        
        Private catagoryField As String
        
        Private discountCodeField As String
        
        ''' <summary>
        ''' CouponValue and ValidFor are bare Integers with no unit or range attached here. Zero and
        ''' negative numbers are stored and sent unchanged.
        ''' </summary>
        Private couponValueField As Integer
        
        Private validForField As Integer
        
        ''' <summary>
        ''' Not computed from ValidFor or any other field, so the two can disagree. It defaults to
        ''' DateTime.MinValue when unset.
        ''' </summary>
        Private experationDateField As Date
        
        ''' <summary>
        ''' Held as text, not System.Uri, so an unparsable link is accepted and sent as it is.
        ''' </summary>
        Private discountUrlField As String
        
        Private productIDField As String
        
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
    ''' Describes one file: name, version and size as text, two last-write times, installer and
    ''' description text, and three paths. EzUpdatesInfo uses it both singly and in three lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class EzFilesVersions
        
        Private nameField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' Size is a String, so it cannot be summed or compared numerically without parsing; for
        ''' example, "900" sorts after "1000" as text.
        ''' </summary>
        Private sizeField As String
        
        ''' <summary>
        ''' Stored separately from LastWriteTime, with neither derived from the other. Setting only
        ''' this one leaves LastWriteTime at DateTime.MinValue.
        ''' </summary>
        Private lastWriteTimeUtcField As Date
        
        Private lastWriteTimeField As Date
        
        ''' <summary>
        ''' A String, not a Boolean, so any text is accepted and no True/False form is enforced.
        ''' </summary>
        Private installerRequiredField As String
        
        Private descriptionField As String
        
        Private relativeInstallPathField As String
        
        ''' <summary>
        ''' RelativeInstallPath, CurrentFilePath and PhysicalPath are three independent Strings;
        ''' none is combined with or checked against another here.
        ''' </summary>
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
    ''' Identifies one release by assembly and build strings, a release date and a setup file.
    ''' EzUpdatesInfo holds three of these, for the current, previous and last versions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class VersionInfo
        
        Private assemblyField As String
        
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
    ''' Update context for one user: identity and OEM text, three VersionInfo records, a file count
    ''' and an update type, two platform flags, an upgrade file, one modified file with its path and
    ''' index, and lists of features and of modified, current and upgrade files.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class EzUpdatesInfo
        
        ''' <summary>
        ''' Plain text; nothing in this class ties UserDomain, UserEmail or OEMNam to the version or
        ''' file data below.
        ''' </summary>
        Private userDomainField As String
        
        Private userEmailField As String
        
        Private oEMNamField As String
        
        ''' <summary>
        ''' CurrentVer, PreviosVer and LastVer are separate references. Assigning one VersionInfo to
        ''' two of them makes them share an object until one is replaced, and after deserialization
        ''' they are distinct objects.
        ''' </summary>
        Private currentVerField As VersionInfo
        
        Private previosVerField As VersionInfo
        
        Private lastVerField As VersionInfo
        
        ''' <summary>
        ''' Not computed from any of the file lists, so it can differ from their lengths unless the
        ''' caller keeps them in step.
        ''' </summary>
        Private totalFilesField As Integer
        
        Private updateTypeField As UpdateType
        
        ''' <summary>
        ''' Is64bitOs and IsWindows2000 are independent flags; both can be True at once because
        ''' nothing here checks them against each other.
        ''' </summary>
        Private is64bitOsField As Boolean
        
        Private isWindows2000Field As Boolean
        
        Private upgardeFileField As String
        
        Private modifiedFileField As EzFilesVersions
        
        Private modifiedFilePathField As String
        
        ''' <summary>
        ''' Nothing here checks that this index falls inside ModifiedFilesList or matches
        ''' ModifiedFile. Its default of 0 is also a valid first position, so 0 alone cannot mean
        ''' that no file is selected.
        ''' </summary>
        Private modifiedFileIndexField As Integer
        
        Private modifiedItemsField() As Feature
        
        ''' <summary>
        ''' The three file lists are separate arrays. A single EzFilesVersions object can appear in
        ''' more than one list, but after an XmlSerializer round trip each list holds its own
        ''' copies.
        ''' </summary>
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
        ''' Features are written as Feature elements inside a ModifiedItems wrapper; with IsNullable
        ''' false, Nothing entries are dropped rather than written as nil.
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
        ''' Items are named EzFilesVersions, as in the other two file lists. The wrapper element,
        ''' named after the property, is what keeps the three lists apart in the XML.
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
        
        ''' <summary>
        ''' Same item naming and null-skipping rules as ModifiedFilesList. A Nothing entry shortens
        ''' the array after a round trip, so positions used by ModifiedFileIndex can shift.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CurrentVerFilesList() As EzFilesVersions()
            Get
                Return Me.currentVerFilesListField
            End Get
            Set
                Me.currentVerFilesListField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rules again. A Nothing array writes no UpgardeVerFilesList element and comes back
        ''' as Nothing, while a zero-length array comes back as a zero-length array.
        ''' </summary>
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
    ''' A link attached to a message: a visibility flag, display text and a URL string.
    ''' WebMessages.Link holds one of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class LinkProperty
        
        Private visbleField As Boolean
        
        Private textField As String
        
        ''' <summary>
        ''' A plain String, not System.Uri, so no link format is checked when it is set or read.
        ''' </summary>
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
        ''' The lowercase property name produces an element named text. XML names are
        ''' case-sensitive, so an element named Text from the other side would not bind to it.
        ''' </summary>
        Public Property text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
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
    ''' One message for a user: identifiers, display style, execution schedule and message type
    ''' values, a body in plain and RTF forms, a time, an optional link, and a Dispose flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class WebMessages
        
        ''' <summary>
        ''' The element name follows the property as spelled, UsetID, so the receiving side has to
        ''' use the same name.
        ''' </summary>
        Private usetIDField As String
        
        Private messageIDField As String
        
        Private styleField As StyleModes
        
        Private ecxectionTimeField As EcxecutionSchedules
        
        Private messageTypeField As MessagesTypes
        
        ''' <summary>
        ''' Boddy and Rtf are stored independently; either may be Nothing, and a Nothing one is
        ''' simply left out of the XML.
        ''' </summary>
        Private boddyField As String
        
        Private rtfField As String
        
        Private timeField As Date
        
        ''' <summary>
        ''' Nothing until set, and a Nothing Link writes no element. Readers of a deserialized
        ''' message must allow for Link being Nothing even when the other fields are filled.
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
        ''' A Boolean property named Dispose, not a method. The class does not implement
        ''' IDisposable, so a Using block does not apply, and the value is serialized like any other
        ''' flag.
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
    ''' A batch of messages with a pending count. TotalPendding is not derived from Messages, so it
    ''' can be 10 while three messages are present, or 0 while messages are present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class MessagesDetails
        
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
        ''' Messages are written as WebMessages elements inside a Messages wrapper; with IsNullable
        ''' false, Nothing entries are skipped, so the returned array can be shorter than the one
        ''' sent.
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
    
End Namespace
