' Declares the data shapes exchanged with the EzBackupUsers web service. DiskDrive sits at the top
' and nests an EzBackupSignature and a DeviceLayOut, which holds UnitLayOut entries, plus a
' DD4Device. None of the types has logic: every property is a plain get/set over one private
' field, so values pass unchanged between callers and the serializer. Going out, XmlSerializer
' writes each public read/write property as an element named after the property in the service
' namespace. Coming in, it reads them back the same way. Nothing validates input, checks one field
' against another or needs calls in a set order, so callers must keep every relation between
' values.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    ''' <summary>
    ''' Serializable lets runtime serialization copy the private fields by name, so renaming a field
    ''' breaks streams stored earlier. XmlTypeAttribute places the type in the service's XML
    ''' namespace, so property names must keep matching the service schema. DebuggerStepThrough
    ''' makes stepping pass over the accessors, and DesignerCategory("code") opens the class in the
    ''' code view. XmlSerializer needs the implicit public parameterless constructor, so adding a
    ''' constructor with parameters also requires declaring a parameterless one.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class DiskDrive
        
        ''' <summary>
        ''' The m_-prefixed fields back the m_-named properties, and an independent camel-case set
        ''' further down backs properties such as Guid and ModelNumber. The two sets are not linked:
        ''' assigning m_Guid leaves Guid untouched, and each is written as its own XML element. A
        ''' caller must therefore set whichever property matches the element the receiver reads.
        ''' </summary>
        Private m_DiskIndexField As Integer
        
        ''' <summary>
        ''' Value-type members such as this Integer start at 0 or False. With no DefaultValue
        ''' attribute or Specified companion, XmlSerializer always writes them, so an index that was
        ''' never set is sent as 0 rather than left out.
        ''' </summary>
        Private m_EzImageIndexField As Integer
        
        ''' <summary>
        ''' A String member left as Nothing is omitted from the XML, while an empty string is
        ''' written as an empty element, so the receiver can tell an unset value from a blank one.
        ''' </summary>
        Private m_ModelNumberField As String
        
        Private m_VendorModelNumberField As String
        
        Private m_SerialNumberField As String
        
        Private m_InterfaceTypeField As String
        
        ''' <summary>
        ''' ULong maps to xs:unsignedLong, range 0 to 18,446,744,073,709,551,615. Copying it into
        ''' EzBackupSignature's Long capacity members works up to 9,223,372,036,854,775,807. A
        ''' larger value makes VB's default checked conversion throw OverflowException.
        ''' </summary>
        Private m_CapacityField As ULong
        
        Private m_IsBootableField As Boolean
        
        Private m_IsSystemDiskField As Boolean
        
        Private m_VolumeField As String
        
        Private m_FirstDriveLetterField As String
        
        ''' <summary>
        ''' The four Object() arrays accept items of any type. XmlSerializer writes each item as an
        ''' anyType element carrying xsi:type, and throws InvalidOperationException for an item
        ''' whose type it does not know. An array left as Nothing is omitted, and an empty array
        ''' becomes an empty element.
        ''' </summary>
        Private m_DriveLettersField() As Object
        
        Private m_VolumeSerialNumberField() As Object
        
        Private m_VolumeNameField() As Object
        
        Private m_PartitionsField() As Object
        
        Private m_IsFixedDiskField As Boolean
        
        Private m_MediaIsLoadedField As Boolean
        
        Private m_IncrementalVolume_SerialNumberField As String
        
        Private m_RemovedField As Boolean
        
        ''' <summary>
        ''' Holds the nested EzBackupSignature by reference. The getter hands out that same
        ''' instance, so edits made through it show up in this DiskDrive and in its next
        ''' serialization.
        ''' </summary>
        Private m_SigField As EzBackupSignature
        
        Private m_VirtualField As Boolean
        
        Private m_TypeField As String
        
        Private m_ProductIDField As String
        
        Private m_VendorIDField As String
        
        ''' <summary>
        ''' The disk ID is a String here, but EzBackupSignature keeps SourceDrive_DiskID and
        ''' BackupDrive_DiskID as Integer. Moving a value between them needs a conversion, and CInt
        ''' throws InvalidCastException on a non-numeric string.
        ''' </summary>
        Private m_DiskIDField As String
        
        Private m_EzTouchIdField As EzTouchIndetification
        
        Private m_EzTouchPressedField As Boolean
        
        Private m_NoTargetAvalibleField As String
        
        ''' <summary>
        ''' Two fields of the same type sit side by side. Nothing in this class copies one into the
        ''' other or compares them, so keeping them related is up to callers.
        ''' </summary>
        Private m_RemovalPolicyField As OptimizeDriveFor
        
        Private m_OriginalPolicyField As OptimizeDriveFor
        
        Private m_BusTypeField As String
        
        Private m_AdjustedVendorIdField As Boolean
        
        ''' <summary>
        ''' The layout object is referenced, not copied. If it is left as Nothing, no layout element
        ''' is written and deserialization leaves it Nothing.
        ''' </summary>
        Private m_DeviceLayoutField As DeviceLayOut
        
        Private m_GuidField As String
        
        Private m_SymbolicNameField As String
        
        Private m_PortIdField As String
        
        ''' <summary>
        ''' Byte caps partition counts at 255. DeviceLayOut.m_TotalValidPartitions is an Integer, so
        ''' copying a count of 300 from there into a Byte member here throws OverflowException under
        ''' VB's checked narrowing.
        ''' </summary>
        Private m_TotalPartitionsField As Byte
        
        ''' <summary>
        ''' UInteger maps to xs:unsignedInt, range 0 to 4,294,967,295. A negative Integer cannot be
        ''' assigned without an explicit conversion, which throws OverflowException.
        ''' </summary>
        Private m_DiskSignatureField As UInteger
        
        Private m_DD4DeviceField As Boolean
        
        Private m_RotationField As Boolean
        
        ''' <summary>
        ''' Nested objects of this kind are serialized in full inside the DiskDrive element. Nothing
        ''' set here means the element is omitted.
        ''' </summary>
        Private m_DD4DeviceInformationField As DD4Device
        
        Private m_RotartionDrivesField As RotartionDrive
        
        ''' <summary>
        ''' XML element names are case-sensitive, and these properties differ from DeviceInstanceId,
        ''' DeviceHardwareId, Vid and Pid. So m_deviceInstanceId and DeviceInstanceId are two
        ''' distinct elements, and a receiver reading one sees nothing of the other.
        ''' </summary>
        Private m_deviceInstanceIdField As String
        
        Private m_devicehardwareIdField As String
        
        Private m_vidField As String
        
        Private m_pidField As String
        
        ''' <summary>
        ''' Like m_TotalPartitions this is a Byte with range 0 to 255. Nothing compares it with the
        ''' partition count or with the length of the m_Partitions array.
        ''' </summary>
        Private m_TotalValidPartitionsField As Byte
        
        ''' <summary>
        ''' This field opens the second, camel-case set, which mirrors many m_ members under other
        ''' names. It has IsDD4Device and IsRotationValid where the first set has m_DD4Device and
        ''' m_Rotation. It has no counterparts for m_DiskIndex, m_Capacity, m_SerialNumber,
        ''' m_DeviceLayout or m_DD4DeviceInformation, among others. Its properties are declared
        ''' after all m_ properties, so their elements follow the m_ elements in the XML.
        ''' </summary>
        Private guidField As String
        
        Private symbolicNameField As String
        
        Private diskSignatureField As UInteger
        
        Private modelNumberField As String
        
        Private vendorModelNumberField As String
        
        ''' <summary>
        ''' This is a second EzBackupSignature reference, separate from m_Sig. If both point at one
        ''' instance, XmlSerializer writes its contents twice, once under each element.
        ''' Deserialization then yields two separate objects that no longer share changes.
        ''' </summary>
        Private sigField As EzBackupSignature
        
        Private incrementalVolume_SerialNumberField As String
        
        Private virtualField As Boolean
        
        Private typeField As String
        
        Private volumeField As String
        
        Private productIDField As String
        
        Private removedField As Boolean
        
        Private ezTouchIdField As EzTouchIndetification
        
        Private ezTouchPressedField As Boolean
        
        Private removalPolicyField As OptimizeDriveFor
        
        Private originalPolicyField As OptimizeDriveFor
        
        ''' <summary>
        ''' This is a plain Boolean. Nothing keeps it consistent with m_DD4Device, with the nested
        ''' DD4Device's Vaild flag, or with whether m_DD4DeviceInformation is Nothing.
        ''' </summary>
        Private isDD4DeviceField As Boolean
        
        Private isRotationValidField As Boolean
        
        Private busTypeField As String
        
        ''' <summary>
        ''' These counts repeat the Byte type of their m_ counterparts, so the same 0 to 255 limit
        ''' applies. The two sets can hold different numbers for what look like the same counts.
        ''' </summary>
        Private totalValidPartitionsField As Byte
        
        Private firstDriveLetterField As String
        
        Private deviceInstanceIdField As String
        
        Private deviceHardwareIdField As String
        
        Private adjustedVendorIdField As Boolean
        
        Private portIdField As String
        
        Private totalPartitionsField As Byte
        
        Private rotartionDrivesField As RotartionDrive
        
        Private vidField As String
        
        Private pidField As String
        
        '''<remarks/>
        Public Property m_DiskIndex() As Integer
            Get
                ' Every accessor in these classes is a direct field read or write, with no check,
                ' event or side effect. The property and its field therefore always hold the same
                ' value, and XmlSerializer round-trips it unchanged.
                Return Me.m_DiskIndexField
            End Get
            Set
                Me.m_DiskIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_EzImageIndex() As Integer
            Get
                Return Me.m_EzImageIndexField
            End Get
            Set
                Me.m_EzImageIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_ModelNumber() As String
            Get
                Return Me.m_ModelNumberField
            End Get
            Set
                Me.m_ModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_VendorModelNumber() As String
            Get
                Return Me.m_VendorModelNumberField
            End Get
            Set
                Me.m_VendorModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SerialNumber() As String
            Get
                Return Me.m_SerialNumberField
            End Get
            Set
                Me.m_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_InterfaceType() As String
            Get
                Return Me.m_InterfaceTypeField
            End Get
            Set
                Me.m_InterfaceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Capacity() As ULong
            Get
                Return Me.m_CapacityField
            End Get
            Set
                ' Any ULong is accepted, including 0. Nothing relates it to the sizes of the
                ' partitions listed in m_Partitions or in the layout's UnitLayOut entries.
                Me.m_CapacityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_IsBootable() As Boolean
            Get
                Return Me.m_IsBootableField
            End Get
            Set
                Me.m_IsBootableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_IsSystemDisk() As Boolean
            Get
                Return Me.m_IsSystemDiskField
            End Get
            Set
                Me.m_IsSystemDiskField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Volume() As String
            Get
                Return Me.m_VolumeField
            End Get
            Set
                Me.m_VolumeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_FirstDriveLetter() As String
            Get
                Return Me.m_FirstDriveLetterField
            End Get
            Set
                Me.m_FirstDriveLetterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DriveLetters() As Object()
            Get
                ' The getter returns the stored array itself, not a copy. Changing one of its
                ' items changes this object's data, while swapping in a different array needs the
                ' setter.
                Return Me.m_DriveLettersField
            End Get
            Set
                Me.m_DriveLettersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_VolumeSerialNumber() As Object()
            Get
                Return Me.m_VolumeSerialNumberField
            End Get
            Set
                Me.m_VolumeSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_VolumeName() As Object()
            Get
                Return Me.m_VolumeNameField
            End Get
            Set
                Me.m_VolumeNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Partitions() As Object()
            Get
                Return Me.m_PartitionsField
            End Get
            Set
                ' Nothing ties this array's length to m_TotalPartitions or m_TotalValidPartitions.
                ' An array of 3 items stored alongside m_TotalPartitions = 2 is kept and
                ' serialized exactly as given.
                Me.m_PartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_IsFixedDisk() As Boolean
            Get
                Return Me.m_IsFixedDiskField
            End Get
            Set
                Me.m_IsFixedDiskField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_MediaIsLoaded() As Boolean
            Get
                Return Me.m_MediaIsLoadedField
            End Get
            Set
                Me.m_MediaIsLoadedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_IncrementalVolume_SerialNumber() As String
            Get
                Return Me.m_IncrementalVolume_SerialNumberField
            End Get
            Set
                Me.m_IncrementalVolume_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Removed() As Boolean
            Get
                Return Me.m_RemovedField
            End Get
            Set
                Me.m_RemovedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Sig() As EzBackupSignature
            Get
                Return Me.m_SigField
            End Get
            Set
                ' Assigning here replaces only the m_Sig reference. The separate Sig property
                ' keeps whatever signature, or Nothing, it held before.
                Me.m_SigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Virtual() As Boolean
            Get
                Return Me.m_VirtualField
            End Get
            Set
                Me.m_VirtualField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Type() As String
            Get
                Return Me.m_TypeField
            End Get
            Set
                Me.m_TypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_ProductID() As String
            Get
                Return Me.m_ProductIDField
            End Get
            Set
                Me.m_ProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_VendorID() As String
            Get
                Return Me.m_VendorIDField
            End Get
            Set
                Me.m_VendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DiskID() As String
            Get
                Return Me.m_DiskIDField
            End Get
            Set
                Me.m_DiskIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_EzTouchId() As EzTouchIndetification
            Get
                Return Me.m_EzTouchIdField
            End Get
            Set
                Me.m_EzTouchIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_EzTouchPressed() As Boolean
            Get
                Return Me.m_EzTouchPressedField
            End Get
            Set
                Me.m_EzTouchPressedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_NoTargetAvalible() As String
            Get
                Return Me.m_NoTargetAvalibleField
            End Get
            Set
                ' This member holds text rather than a Boolean. Any string is stored, and Nothing
                ' removes the element from the XML.
                Me.m_NoTargetAvalibleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_RemovalPolicy() As OptimizeDriveFor
            Get
                Return Me.m_RemovalPolicyField
            End Get
            Set
                Me.m_RemovalPolicyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_OriginalPolicy() As OptimizeDriveFor
            Get
                Return Me.m_OriginalPolicyField
            End Get
            Set
                Me.m_OriginalPolicyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_BusType() As String
            Get
                Return Me.m_BusTypeField
            End Get
            Set
                Me.m_BusTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_AdjustedVendorId() As Boolean
            Get
                Return Me.m_AdjustedVendorIdField
            End Get
            Set
                Me.m_AdjustedVendorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DeviceLayout() As DeviceLayOut
            Get
                Return Me.m_DeviceLayoutField
            End Get
            Set
                ' Only the reference is stored. The layout's unit count and UnitLayOut array are
                ' not checked when it is attached.
                Me.m_DeviceLayoutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Guid() As String
            Get
                Return Me.m_GuidField
            End Get
            Set
                Me.m_GuidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SymbolicName() As String
            Get
                Return Me.m_SymbolicNameField
            End Get
            Set
                Me.m_SymbolicNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_PortId() As String
            Get
                Return Me.m_PortIdField
            End Get
            Set
                Me.m_PortIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalPartitions() As Byte
            Get
                Return Me.m_TotalPartitionsField
            End Get
            Set
                ' Values from wider types must fit 0 to 255 before they reach this setter. VB's
                ' checked narrowing throws OverflowException for CByte(256) at the caller's
                ' conversion.
                Me.m_TotalPartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DiskSignature() As UInteger
            Get
                Return Me.m_DiskSignatureField
            End Get
            Set
                Me.m_DiskSignatureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DD4Device() As Boolean
            Get
                Return Me.m_DD4DeviceField
            End Get
            Set
                Me.m_DD4DeviceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Rotation() As Boolean
            Get
                Return Me.m_RotationField
            End Get
            Set
                Me.m_RotationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DD4DeviceInformation() As DD4Device
            Get
                Return Me.m_DD4DeviceInformationField
            End Get
            Set
                ' The DD4Device is kept by reference. Later edits to that object through other
                ' references appear here as well.
                Me.m_DD4DeviceInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_RotartionDrives() As RotartionDrive
            Get
                Return Me.m_RotartionDrivesField
            End Get
            Set
                Me.m_RotartionDrivesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_deviceInstanceId() As String
            Get
                Return Me.m_deviceInstanceIdField
            End Get
            Set
                Me.m_deviceInstanceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_devicehardwareId() As String
            Get
                Return Me.m_devicehardwareIdField
            End Get
            Set
                ' Casing differs from the DeviceHardwareId property further down, giving two
                ' separate XML elements whose values can diverge.
                Me.m_devicehardwareIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_vid() As String
            Get
                Return Me.m_vidField
            End Get
            Set
                Me.m_vidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_pid() As String
            Get
                Return Me.m_pidField
            End Get
            Set
                Me.m_pidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalValidPartitions() As Byte
            Get
                Return Me.m_TotalValidPartitionsField
            End Get
            Set
                Me.m_TotalValidPartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Guid() As String
            Get
                ' This property is independent of m_Guid. Reading Guid after setting only m_Guid
                ' returns whatever was last stored here, which is Nothing by default.
                Return Me.guidField
            End Get
            Set
                Me.guidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolicName() As String
            Get
                Return Me.symbolicNameField
            End Get
            Set
                Me.symbolicNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiskSignature() As UInteger
            Get
                Return Me.diskSignatureField
            End Get
            Set
                ' This is separate from m_DiskSignature, though both are UInteger. Setting one
                ' leaves the other at its previous value, 0 if never set.
                Me.diskSignatureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModelNumber() As String
            Get
                Return Me.modelNumberField
            End Get
            Set
                Me.modelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VendorModelNumber() As String
            Get
                Return Me.vendorModelNumberField
            End Get
            Set
                Me.vendorModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sig() As EzBackupSignature
            Get
                Return Me.sigField
            End Get
            Set
                ' This replaces only the Sig reference. It has no effect on m_Sig.
                Me.sigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncrementalVolume_SerialNumber() As String
            Get
                Return Me.incrementalVolume_SerialNumberField
            End Get
            Set
                Me.incrementalVolume_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Virtual() As Boolean
            Get
                Return Me.virtualField
            End Get
            Set
                Me.virtualField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Type]() As String
            Get
                ' The name is bracketed because Type is a VB keyword. The brackets do not change
                ' the XML element name, which is still Type.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Volume() As String
            Get
                Return Me.volumeField
            End Get
            Set
                Me.volumeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Removed() As Boolean
            Get
                Return Me.removedField
            End Get
            Set
                ' This flag is stored only. Setting it True does not clear or alter any other
                ' member of the object.
                Me.removedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EzTouchId() As EzTouchIndetification
            Get
                Return Me.ezTouchIdField
            End Get
            Set
                Me.ezTouchIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EzTouchPressed() As Boolean
            Get
                Return Me.ezTouchPressedField
            End Get
            Set
                Me.ezTouchPressedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RemovalPolicy() As OptimizeDriveFor
            Get
                Return Me.removalPolicyField
            End Get
            Set
                Me.removalPolicyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalPolicy() As OptimizeDriveFor
            Get
                Return Me.originalPolicyField
            End Get
            Set
                Me.originalPolicyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDD4Device() As Boolean
            Get
                Return Me.isDD4DeviceField
            End Get
            Set
                ' This is independent of m_DD4Device and of the nested DD4Device's Vaild flag. The
                ' three can disagree after any assignment or deserialization.
                Me.isDD4DeviceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsRotationValid() As Boolean
            Get
                Return Me.isRotationValidField
            End Get
            Set
                Me.isRotationValidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BusType() As String
            Get
                Return Me.busTypeField
            End Get
            Set
                Me.busTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalValidPartitions() As Byte
            Get
                Return Me.totalValidPartitionsField
            End Get
            Set
                ' This property is a Byte like m_TotalValidPartitions, but the two are separate.
                ' Copying a value across needs no conversion, yet nothing does it automatically.
                Me.totalValidPartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstDriveLetter() As String
            Get
                Return Me.firstDriveLetterField
            End Get
            Set
                Me.firstDriveLetterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeviceInstanceId() As String
            Get
                Return Me.deviceInstanceIdField
            End Get
            Set
                Me.deviceInstanceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeviceHardwareId() As String
            Get
                Return Me.deviceHardwareIdField
            End Get
            Set
                Me.deviceHardwareIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdjustedVendorId() As Boolean
            Get
                Return Me.adjustedVendorIdField
            End Get
            Set
                Me.adjustedVendorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PortId() As String
            Get
                Return Me.portIdField
            End Get
            Set
                Me.portIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalPartitions() As Byte
            Get
                Return Me.totalPartitionsField
            End Get
            Set
                ' The range is 0 to 255. Nothing compares it with TotalValidPartitions, so a valid
                ' count larger than the total is kept as given.
                Me.totalPartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RotartionDrives() As RotartionDrive
            Get
                Return Me.rotartionDrivesField
            End Get
            Set
                Me.rotartionDrivesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vid() As String
            Get
                Return Me.vidField
            End Get
            Set
                ' This is a string, like m_vid. Nothing parses, pads or checks its format.
                Me.vidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pid() As String
            Get
                Return Me.pidField
            End Get
            Set
                ' This is independent of m_pid. Because the names differ in case, they are written
                ' as separate elements.
                Me.pidField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzBackupSignature
        
        ''' <summary>
        ''' Carries scalar values and members of other named types, with no nested objects of the
        ''' classes in this file. DiskDrive refers to it through both m_Sig and Sig. FormatVersion
        ''' is only stored: nothing here reads it to choose between layouts, so version handling is
        ''' left to callers.
        ''' </summary>
        Private formatVersionField As Integer
        
        ''' <summary>
        ''' Date members start at DateTime.MinValue and, as value types, are always written as
        ''' xs:dateTime. An unset date is therefore sent as that minimum value rather than omitted.
        ''' </summary>
        Private initialization_DateField As Date
        
        Private ezBackup_SerialNumberField As String
        
        ''' <summary>
        ''' This is a stored flag only. Nothing in this class derives it from CurrentLicenseFlag,
        ''' ProductType or any other member, and after deserialization it holds exactly what the XML
        ''' carried.
        ''' </summary>
        Private hasValidLicenseField As Boolean
        
        Private containsValidImageField As Boolean
        
        Private imageBackupTypeField As DedicationModes
        
        Private backupDrive_ModelNumberField As String
        
        Private backupDrive_SerialNumberField As String
        
        ''' <summary>
        ''' Long allows negative values, and nothing rejects a negative capacity. The source-drive
        ''' capacity below has the same type, so the two can be compared or subtracted without
        ''' conversion.
        ''' </summary>
        Private backupDrive_Capacity_MBField As Long
        
        Private backupDrive_InterfaceTypeField As String
        
        Private sourceDrive_ModelNumberField As String
        
        Private sourceDrive_SerialNumberField As String
        
        Private sourceDrive_Capacity_MBField As Long
        
        Private sourceDrive_InterfaceTypeField As String
        
        Private lastImage_BackupDateField As Date
        
        ''' <summary>
        ''' Both amounts are Long and unchecked. Nothing computes either one from the dates or from
        ''' the other.
        ''' </summary>
        Private lastImage_BytesTransferred_MBField As Long
        
        Private lastImage_TimeTaken_MinsField As Long
        
        ''' <summary>
        ''' The validity flag and LastImage_RestoreDate are separate fields that nothing links. The
        ''' date is serialized whatever the flag holds, so readers have to check the flag to know
        ''' whether the date was set.
        ''' </summary>
        Private lastImage_RestoreDate_IsValidField As Boolean
        
        Private lastImage_RestoreDateField As Date
        
        Private incrementalRestorePendingField As Boolean
        
        ''' <summary>
        ''' This is an Integer with no range check. It starts at 0, so an index that was never set
        ''' cannot be told apart from an explicit 0.
        ''' </summary>
        Private lastRestorePointIndexField As Integer
        
        Private userNameField As String
        
        Private user_Computer_IDField As String
        
        Private backupModeField As BackupModes
        
        Private sharedVolumeSerialNumberField As String
        
        Private incrementalBackupSettingField As IncrementalBackupMode
        
        ''' <summary>
        ''' This is an Integer, while DiskDrive stores IncrementalVolume_SerialNumber as a String.
        ''' Converting between them needs CInt or CStr, and CInt throws InvalidCastException on a
        ''' non-numeric string.
        ''' </summary>
        Private incrementalBackupVolume_SerialNumberField As Integer
        
        Private sourceDrive_ProductIDField As String
        
        Private sourceDrive_VendorIDField As String
        
        Private backupDrive_ProductIDField As String
        
        Private backupDrive_VendorIDField As String
        
        ''' <summary>
        ''' DiskIDIsValid and the two Integer disk IDs below are independent. Both IDs default to 0
        ''' and are written even when the flag is False.
        ''' </summary>
        Private diskIDIsValidField As Boolean
        
        Private sourceDrive_DiskIDField As Integer
        
        Private backupDrive_DiskIDField As Integer
        
        Private productTypeField As EzBackupProductType
        
        Private currentLicenseFlagField As LicenseFlag
        
        '''<remarks/>
        Public Property FormatVersion() As Integer
            Get
                Return Me.formatVersionField
            End Get
            Set
                ' Any Integer is accepted, including 0 and negatives. No version check happens on
                ' assignment or during deserialization.
                Me.formatVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Initialization_Date() As Date
            Get
                Return Me.initialization_DateField
            End Get
            Set
                Me.initialization_DateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EzBackup_SerialNumber() As String
            Get
                Return Me.ezBackup_SerialNumberField
            End Get
            Set
                Me.ezBackup_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasValidLicense() As Boolean
            Get
                Return Me.hasValidLicenseField
            End Get
            Set
                Me.hasValidLicenseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContainsValidImage() As Boolean
            Get
                Return Me.containsValidImageField
            End Get
            Set
                Me.containsValidImageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImageBackupType() As DedicationModes
            Get
                Return Me.imageBackupTypeField
            End Get
            Set
                Me.imageBackupTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_ModelNumber() As String
            Get
                Return Me.backupDrive_ModelNumberField
            End Get
            Set
                Me.backupDrive_ModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_SerialNumber() As String
            Get
                Return Me.backupDrive_SerialNumberField
            End Get
            Set
                ' Drive identity strings are stored verbatim. Nothing trims, normalizes or
                ' compares the backup-drive and source-drive values.
                Me.backupDrive_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_Capacity_MB() As Long
            Get
                Return Me.backupDrive_Capacity_MBField
            End Get
            Set
                Me.backupDrive_Capacity_MBField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_InterfaceType() As String
            Get
                Return Me.backupDrive_InterfaceTypeField
            End Get
            Set
                Me.backupDrive_InterfaceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_ModelNumber() As String
            Get
                Return Me.sourceDrive_ModelNumberField
            End Get
            Set
                Me.sourceDrive_ModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_SerialNumber() As String
            Get
                Return Me.sourceDrive_SerialNumberField
            End Get
            Set
                Me.sourceDrive_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_Capacity_MB() As Long
            Get
                Return Me.sourceDrive_Capacity_MBField
            End Get
            Set
                Me.sourceDrive_Capacity_MBField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_InterfaceType() As String
            Get
                Return Me.sourceDrive_InterfaceTypeField
            End Get
            Set
                Me.sourceDrive_InterfaceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastImage_BackupDate() As Date
            Get
                Return Me.lastImage_BackupDateField
            End Get
            Set
                Me.lastImage_BackupDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastImage_BytesTransferred_MB() As Long
            Get
                Return Me.lastImage_BytesTransferred_MBField
            End Get
            Set
                Me.lastImage_BytesTransferred_MBField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastImage_TimeTaken_Mins() As Long
            Get
                Return Me.lastImage_TimeTaken_MinsField
            End Get
            Set
                Me.lastImage_TimeTaken_MinsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastImage_RestoreDate_IsValid() As Boolean
            Get
                Return Me.lastImage_RestoreDate_IsValidField
            End Get
            Set
                ' Setting the flag False does not reset LastImage_RestoreDate, which keeps and
                ' serializes its previous value.
                Me.lastImage_RestoreDate_IsValidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastImage_RestoreDate() As Date
            Get
                Return Me.lastImage_RestoreDateField
            End Get
            Set
                Me.lastImage_RestoreDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncrementalRestorePending() As Boolean
            Get
                Return Me.incrementalRestorePendingField
            End Get
            Set
                Me.incrementalRestorePendingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastRestorePointIndex() As Integer
            Get
                Return Me.lastRestorePointIndexField
            End Get
            Set
                Me.lastRestorePointIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property User_Computer_ID() As String
            Get
                Return Me.user_Computer_IDField
            End Get
            Set
                ' This identity string is stored verbatim like the others. Nothing derives it from
                ' UserName or checks its format.
                Me.user_Computer_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupMode() As BackupModes
            Get
                Return Me.backupModeField
            End Get
            Set
                Me.backupModeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SharedVolumeSerialNumber() As String
            Get
                Return Me.sharedVolumeSerialNumberField
            End Get
            Set
                Me.sharedVolumeSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncrementalBackupSetting() As IncrementalBackupMode
            Get
                Return Me.incrementalBackupSettingField
            End Get
            Set
                Me.incrementalBackupSettingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncrementalBackupVolume_SerialNumber() As Integer
            Get
                Return Me.incrementalBackupVolume_SerialNumberField
            End Get
            Set
                Me.incrementalBackupVolume_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_ProductID() As String
            Get
                Return Me.sourceDrive_ProductIDField
            End Get
            Set
                Me.sourceDrive_ProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_VendorID() As String
            Get
                Return Me.sourceDrive_VendorIDField
            End Get
            Set
                Me.sourceDrive_VendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_ProductID() As String
            Get
                Return Me.backupDrive_ProductIDField
            End Get
            Set
                Me.backupDrive_ProductIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_VendorID() As String
            Get
                Return Me.backupDrive_VendorIDField
            End Get
            Set
                Me.backupDrive_VendorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiskIDIsValid() As Boolean
            Get
                Return Me.diskIDIsValidField
            End Get
            Set
                ' This only records the flag. It does not zero SourceDrive_DiskID or
                ' BackupDrive_DiskID when set False.
                Me.diskIDIsValidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SourceDrive_DiskID() As Integer
            Get
                Return Me.sourceDrive_DiskIDField
            End Get
            Set
                Me.sourceDrive_DiskIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BackupDrive_DiskID() As Integer
            Get
                Return Me.backupDrive_DiskIDField
            End Get
            Set
                Me.backupDrive_DiskIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductType() As EzBackupProductType
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentLicenseFlag() As LicenseFlag
            Get
                Return Me.currentLicenseFlagField
            End Get
            Set
                Me.currentLicenseFlagField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeviceLayOut
        
        ''' <summary>
        ''' Holds unit counts and an array of UnitLayOut entries. m_Units and Units are separate
        ''' fields that back distinct XML elements. Neither count is derived from or checked against
        ''' the length of m_UnitInfo, so keeping them in step is left to callers.
        ''' </summary>
        Private m_UnitsField As Integer
        
        ''' <summary>
        ''' This is an Integer here but a Byte in DiskDrive. Copying a value above 255 into
        ''' DiskDrive's counts throws OverflowException under VB's checked narrowing.
        ''' </summary>
        Private m_TotalValidPartitionsField As Integer
        
        ''' <summary>
        ''' The UnitLayOut entries are held by reference. The array length is not tied to m_Units,
        ''' so m_Units = 4 with a 2-item array is stored as is.
        ''' </summary>
        Private m_UnitInfoField() As UnitLayOut
        
        ''' <summary>
        ''' This is independent of m_Units. Setting one leaves the other unchanged, and both are
        ''' always written because they are Integers.
        ''' </summary>
        Private unitsField As Integer
        
        '''<remarks/>
        Public Property m_Units() As Integer
            Get
                Return Me.m_UnitsField
            End Get
            Set
                Me.m_UnitsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalValidPartitions() As Integer
            Get
                Return Me.m_TotalValidPartitionsField
            End Get
            Set
                Me.m_TotalValidPartitionsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property m_UnitInfo() As UnitLayOut()
            Get
                ' The XmlArrayItem attribute declares the array items non-nillable, and each item
                ' is written as a UnitLayOut element inside m_UnitInfo. The getter returns the
                ' array itself, not a copy.
                Return Me.m_UnitInfoField
            End Get
            Set
                ' The setter replaces the whole array. m_Units and Units keep their previous
                ' values.
                Me.m_UnitInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Units() As Integer
            Get
                ' Nothing here computes this value from m_UnitInfo. It stays 0 unless a caller or
                ' the XML sets it.
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class UnitLayOut
        
        ''' <summary>
        ''' Describes one entry of DeviceLayOut.m_UnitInfo with Boolean flags, unsigned 64-bit
        ''' position and size values, and identity strings. The class neither validates nor relates
        ''' any of them, so every consistency rule between the values belongs to the code that
        ''' builds or reads the layout.
        ''' </summary>
        Private m_DriveLetterField As String
        
        Private m_SystemIDField As String
        
        Private m_FormatField As Boolean
        
        Private m_DeleteField As Boolean
        
        Private m_CreateNewPartitionField As Boolean
        
        ''' <summary>
        ''' Each Boolean flag is stored independently. Nothing prevents m_Delete and m_Format, or
        ''' m_Delete and m_CreateNewPartition, from both being True.
        ''' </summary>
        Private m_ExpabdableField As Boolean
        
        Private m_MoveAbleField As Boolean
        
        Private m_LogicalDriveField As Boolean
        
        ''' <summary>
        ''' This Byte holds 0 to 255. Nothing ties it to the number of UnitLayOut entries marked
        ''' m_LogicalDrive.
        ''' </summary>
        Private m_TotalLogicalDrivesField As Byte
        
        Private m_HiddenSectorsField As ULong
        
        ''' <summary>
        ''' Position values are ULong and so cannot be negative. Checked ULong subtraction that
        ''' would go below zero, such as m_StartLBA 2048 minus m_HiddenSectors 4096, throws
        ''' OverflowException instead of wrapping.
        ''' </summary>
        Private m_StartLBAField As ULong
        
        Private m_SizeField As ULong
        
        Private m_offsetField As ULong
        
        ''' <summary>
        ''' UInteger maps to xs:unsignedInt, range 0 to 4,294,967,295. It is narrower than the ULong
        ''' size and offset members, so assigning a ULong above that limit throws OverflowException.
        ''' </summary>
        Private m_LayoutSizeField As UInteger
        
        ''' <summary>
        ''' A Byte allows 0 to 255, so values above 100 are representable and nothing here rejects
        ''' them.
        ''' </summary>
        Private m_PercentField As Byte
        
        Private m_SplitVolumeField As Boolean
        
        Private m_TotalVolumeSizeField As ULong
        
        Private m_TotalUsedSpaceField As ULong
        
        ''' <summary>
        ''' Total, used and free space are stored separately and never reconciled. For example,
        ''' total 1000 with used 600 and free 500 is kept and serialized as given.
        ''' </summary>
        Private m_TotalFreeSpaceField As ULong
        
        Private m_SerialNumberField As String
        
        Private m_VolumeNameField As String
        
        Private m_GuidField As String
        
        Private m_SymbolicNameField As String
        
        Private m_DeviceNameField As String
        
        Private m_TotalClustersField As ULong
        
        ''' <summary>
        ''' Both cluster values are ULong. A product such as 1,000,000 clusters times 8 sectors is
        ''' 8,000,000 and stays well within range, but the product of two very large values
        ''' overflows and throws under checked arithmetic.
        ''' </summary>
        Private m_SectorsPerClusterField As ULong
        
        '''<remarks/>
        Public Property m_DriveLetter() As String
            Get
                Return Me.m_DriveLetterField
            End Get
            Set
                ' Any string is accepted as the drive letter. Its length and format are not
                ' checked, and Nothing omits the element.
                Me.m_DriveLetterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SystemID() As String
            Get
                Return Me.m_SystemIDField
            End Get
            Set
                Me.m_SystemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Format() As Boolean
            Get
                Return Me.m_FormatField
            End Get
            Set
                Me.m_FormatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Delete() As Boolean
            Get
                Return Me.m_DeleteField
            End Get
            Set
                Me.m_DeleteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_CreateNewPartition() As Boolean
            Get
                Return Me.m_CreateNewPartitionField
            End Get
            Set
                Me.m_CreateNewPartitionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Expabdable() As Boolean
            Get
                Return Me.m_ExpabdableField
            End Get
            Set
                Me.m_ExpabdableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_MoveAble() As Boolean
            Get
                Return Me.m_MoveAbleField
            End Get
            Set
                Me.m_MoveAbleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_LogicalDrive() As Boolean
            Get
                Return Me.m_LogicalDriveField
            End Get
            Set
                Me.m_LogicalDriveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalLogicalDrives() As Byte
            Get
                Return Me.m_TotalLogicalDrivesField
            End Get
            Set
                Me.m_TotalLogicalDrivesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_HiddenSectors() As ULong
            Get
                Return Me.m_HiddenSectorsField
            End Get
            Set
                Me.m_HiddenSectorsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_StartLBA() As ULong
            Get
                Return Me.m_StartLBAField
            End Get
            Set
                Me.m_StartLBAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Size() As ULong
            Get
                Return Me.m_SizeField
            End Get
            Set
                ' Any ULong is accepted. It is not compared with m_TotalVolumeSize or with the
                ' parent disk's capacity.
                Me.m_SizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_offset() As ULong
            Get
                Return Me.m_offsetField
            End Get
            Set
                Me.m_offsetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_LayoutSize() As UInteger
            Get
                Return Me.m_LayoutSizeField
            End Get
            Set
                Me.m_LayoutSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Percent() As Byte
            Get
                Return Me.m_PercentField
            End Get
            Set
                ' No clamp is applied, so the stored value is exactly what the caller passed
                ' within the Byte range.
                Me.m_PercentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SplitVolume() As Boolean
            Get
                Return Me.m_SplitVolumeField
            End Get
            Set
                Me.m_SplitVolumeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalVolumeSize() As ULong
            Get
                Return Me.m_TotalVolumeSizeField
            End Get
            Set
                ' The setter replaces only the total. The used and free members keep their
                ' previous values.
                Me.m_TotalVolumeSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalUsedSpace() As ULong
            Get
                Return Me.m_TotalUsedSpaceField
            End Get
            Set
                Me.m_TotalUsedSpaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalFreeSpace() As ULong
            Get
                Return Me.m_TotalFreeSpaceField
            End Get
            Set
                Me.m_TotalFreeSpaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SerialNumber() As String
            Get
                Return Me.m_SerialNumberField
            End Get
            Set
                Me.m_SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_VolumeName() As String
            Get
                Return Me.m_VolumeNameField
            End Get
            Set
                Me.m_VolumeNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_Guid() As String
            Get
                Return Me.m_GuidField
            End Get
            Set
                ' This GUID string is stored separately from DiskDrive's Guid and m_Guid. Nothing
                ' matches them against each other.
                Me.m_GuidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SymbolicName() As String
            Get
                Return Me.m_SymbolicNameField
            End Get
            Set
                Me.m_SymbolicNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_DeviceName() As String
            Get
                Return Me.m_DeviceNameField
            End Get
            Set
                Me.m_DeviceNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_TotalClusters() As ULong
            Get
                Return Me.m_TotalClustersField
            End Get
            Set
                Me.m_TotalClustersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property m_SectorsPerCluster() As ULong
            Get
                Return Me.m_SectorsPerClusterField
            End Get
            Set
                ' Zero is accepted. Any division by this value in calling code would throw
                ' DivideByZeroException for integer division.
                Me.m_SectorsPerClusterField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DD4Device
        
        ''' <summary>
        ''' Reached from DiskDrive.m_DD4DeviceInformation. The vaildField flag is just another
        ''' stored Boolean: the other members neither depend on it nor get cleared when it is False,
        ''' and deserialization fills them whatever it holds.
        ''' </summary>
        Private vaildField As Boolean
        
        Private interfaceTypeField As SwapIntefarceType
        
        Private dD4DeviceNameField As String
        
        Private driveModelNumberField As String
        
        Private driveSerialNimberField As String
        
        Private downLoadFileField As String
        
        Private dD4ProtocolField As DD4ProtocolTransfer
        
        ''' <summary>
        ''' A Byte code. Any value from 0 to 255 is stored unchecked.
        ''' </summary>
        Private dD4DeviceTypeField As Byte
        
        Private aTASupportField As Boolean
        
        Private currentRunningBiosField As String
        
        Private dD4SerialNumberField As String
        
        ''' <summary>
        ''' BIOS versions are plain strings. Nothing here parses or compares the base, upgrade and
        ''' current values.
        ''' </summary>
        Private baseBiosVersionField As String
        
        Private upgardeBiosVersionField As String
        
        Private keyLockPositionField As KeyLock
        
        Private ledCollorField As SwapLedValues
        
        ''' <summary>
        ''' The switch setting is kept as a single Byte from 0 to 255. No bit layout is applied or
        ''' checked here.
        ''' </summary>
        Private dIPSwitchField As Byte
        
        Private securityField As DD4Security
        
        '''<remarks/>
        Public Property Vaild() As Boolean
            Get
                Return Me.vaildField
            End Get
            Set
                ' Setting Vaild changes only this flag. DiskDrive's m_DD4Device and IsDD4Device
                ' keep their own values.
                Me.vaildField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InterfaceType() As SwapIntefarceType
            Get
                Return Me.interfaceTypeField
            End Get
            Set
                Me.interfaceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DD4DeviceName() As String
            Get
                Return Me.dD4DeviceNameField
            End Get
            Set
                Me.dD4DeviceNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DriveModelNumber() As String
            Get
                Return Me.driveModelNumberField
            End Get
            Set
                Me.driveModelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DriveSerialNimber() As String
            Get
                Return Me.driveSerialNimberField
            End Get
            Set
                Me.driveSerialNimberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DownLoadFile() As String
            Get
                Return Me.downLoadFileField
            End Get
            Set
                Me.downLoadFileField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DD4Protocol() As DD4ProtocolTransfer
            Get
                Return Me.dD4ProtocolField
            End Get
            Set
                Me.dD4ProtocolField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DD4DeviceType() As Byte
            Get
                Return Me.dD4DeviceTypeField
            End Get
            Set
                ' Assignments from an Integer must fit 0 to 255, or VB's checked narrowing throws
                ' OverflowException before the setter runs.
                Me.dD4DeviceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ATASupport() As Boolean
            Get
                Return Me.aTASupportField
            End Get
            Set
                Me.aTASupportField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentRunningBios() As String
            Get
                Return Me.currentRunningBiosField
            End Get
            Set
                Me.currentRunningBiosField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DD4SerialNumber() As String
            Get
                Return Me.dD4SerialNumberField
            End Get
            Set
                Me.dD4SerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseBiosVersion() As String
            Get
                Return Me.baseBiosVersionField
            End Get
            Set
                Me.baseBiosVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpgardeBiosVersion() As String
            Get
                Return Me.upgardeBiosVersionField
            End Get
            Set
                Me.upgardeBiosVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KeyLockPosition() As KeyLock
            Get
                Return Me.keyLockPositionField
            End Get
            Set
                Me.keyLockPositionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LedCollor() As SwapLedValues
            Get
                Return Me.ledCollorField
            End Get
            Set
                Me.ledCollorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DIPSwitch() As Byte
            Get
                Return Me.dIPSwitchField
            End Get
            Set
                ' As with DD4DeviceType, the value is stored exactly as given within the Byte
                ' range.
                Me.dIPSwitchField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Security() As DD4Security
            Get
                Return Me.securityField
            End Get
            Set
                ' The security object is kept by reference. Nothing here means no Security element
                ' is written.
                Me.securityField = value
            End Set
        End Property
    End Class
    
End Namespace
