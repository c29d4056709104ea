' Defines the data records exchanged as XML with a web service: notifications, registration and
' support details, OEM account configuration and disk-copy settings. Each class is a set of public
' read/write properties, and each property only stores to or returns one private field.
' XmlSerializer reads and writes the public properties, so property names, their declaration order
' and their types define the XML, while the private field names have no XML meaning. Records nest
' downward: a WebNotification holds one RegistrationInfo plus other records, and an OemAccount
' holds a ContactInformation and License_Type entries. Each License_Type lists OemSubAccount
' builds, which in turn list Feature, Menu, Popup and CouponDetails items. Nothing here validates,
' copies or derives a value, so whatever a caller or the deserializer assigns is exactly what is
' read back.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class WebNotification
        
        ''' <summary>
        ''' Boolean has no companion "Specified" member, so XmlSerializer always writes it, as false
        ''' when never set. A receiver cannot tell an unset status from a deliberate false.
        ''' </summary>
        Private statusField As Boolean
        
        ''' <summary>
        ''' Enum values are written as text using the enumeration member's XML name. Renaming or
        ''' removing a member breaks messages that already carry it, and a numeric value matching no
        ''' member makes serialization fail.
        ''' </summary>
        Private typeField As NotificationType
        
        ''' <summary>
        ''' A reference-typed member: when it is Nothing, its element is left out of the XML, and
        ''' after deserialization the property comes back as Nothing.
        ''' </summary>
        Private userInfoField As RegistrationInfo
        
        Private maintenenceInfoField As MaintenenceInfo
        
        Private recoveryCDField As RecoveryCD
        
        Private unInstallInfoField As UnInstallPackage
        
        ''' <summary>
        ''' Time is kept as free text, unlike InfoDate, so no format is enforced on either side and
        ''' nothing parses it.
        ''' </summary>
        Private timeField As String
        
        Private userIDField As String
        
        ''' <summary>
        ''' This type comes from an enumeration declared in another namespace, so that enumeration's
        ''' member names alone set the values accepted in the XML.
        ''' </summary>
        Private serverField As SOLROTIA.DataType.Enums.ServerType
        
        ''' <summary>
        ''' A plain Integer, written as xs:int and always present, with 0 when unset. Nothing here
        ''' limits it to any particular set of codes.
        ''' </summary>
        Private authenticationField As Integer
        
        ''' <summary>
        ''' A Date is written as xs:dateTime. When never assigned it holds Date.MinValue, which is
        ''' still written rather than omitted, so receivers may see that minimum date.
        ''' </summary>
        Private infoDateField As Date
        
        ''' <summary>
        ''' The lowercase name becomes the element name on the wire. XML names are case-sensitive,
        ''' so renaming this to Status would stop it matching existing messages.
        ''' </summary>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                ' Like every setter in this file, this one only assigns: no validation runs and no
                ' change event is raised.
                Me.statusField = value
            End Set
        End Property
        
        Public Property Type() As NotificationType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Despite the property's name, the value is a RegistrationInfo, not the UserInfo class
        ''' declared further down. The element is called UserInfo, but its children follow
        ''' RegistrationInfo's property list.
        ''' </summary>
        Public Property UserInfo() As RegistrationInfo
            Get
                Return Me.userInfoField
            End Get
            Set
                Me.userInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Property and type share one name, which VB allows. The property name is the XML element
        ''' name, so renaming it changes the wire format even if the type keeps its name.
        ''' </summary>
        Public Property MaintenenceInfo() As MaintenenceInfo
            Get
                Return Me.maintenenceInfoField
            End Get
            Set
                Me.maintenenceInfoField = value
            End Set
        End Property
        
        Public Property RecoveryCD() As RecoveryCD
            Get
                Return Me.recoveryCDField
            End Get
            Set
                Me.recoveryCDField = value
            End Set
        End Property
        
        Public Property UnInstallInfo() As UnInstallPackage
            Get
                Return Me.unInstallInfoField
            End Get
            Set
                Me.unInstallInfoField = value
            End Set
        End Property
        
        Public Property Time() As String
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' UserID is an unconstrained string. Nothing here ties it to the user or license fields
        ''' inside the nested RegistrationInfo.
        ''' </summary>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property Server() As SOLROTIA.DataType.Enums.ServerType
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property Authentication() As Integer
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
        
        Public Property InfoDate() As Date
            Get
                Return Me.infoDateField
            End Get
            Set
                Me.infoDateField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class RegistrationInfo
        
        ''' <summary>
        ''' Backing fields are never written to XML directly; the serializer goes through the public
        ''' properties, whose names become the element names.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private emailField As String
        
        Private productVersionField As String
        
        Private editionField As String
        
        Private osVersionField As String
        
        Private productField As ProductsType
        
        ''' <summary>
        ''' Enum-typed member: an incoming XML value that names no member of this enumeration makes
        ''' deserialization of the whole enclosing message fail, not just this field.
        ''' </summary>
        Private licenseSchemField As LisenceScheme
        
        Private licenseCodeField As String
        
        Private licensePasswordField As String
        
        Private ipField As String
        
        Private userNameField As String
        
        Private machineNameField As String
        
        Private companyField As String
        
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipCodeField As String
        
        Private countryField As String
        
        Private phoneNumberField As String
        
        ''' <summary>
        ''' Boolean is always emitted, as false when never set, so an absent answer and "not a CD
        ''' installation" look the same to the receiver.
        ''' </summary>
        Private isThatCDInstallationField As Boolean
        
        Private recoveryCDVersionField As String
        
        ''' <summary>
        ''' An Integer count with no range check. Negative or very large values are stored and sent
        ''' as given.
        ''' </summary>
        Private dasyToactivationField As Integer
        
        Private oemField As String
        
        Private orderIDField As String
        
        ''' <summary>
        ''' firstName, lastName and email are lowercase in this class, while ContactInfo and
        ''' UserInfo use FirstName and LastName. These are different XML element names, so the
        ''' classes' XML is not interchangeable.
        ''' </summary>
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property
        
        Public Property Edition() As String
            Get
                Return Me.editionField
            End Get
            Set
                Me.editionField = value
            End Set
        End Property
        
        Public Property OsVersion() As String
            Get
                Return Me.osVersionField
            End Get
            Set
                Me.osVersionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses ProductsType, whereas UserInfo.Product uses Products. They are separate enumeration
        ''' types, so moving a product value between the two records needs an explicit conversion.
        ''' </summary>
        Public Property Product() As ProductsType
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
        
        Public Property LicenseSchem() As LisenceScheme
            Get
                Return Me.licenseSchemField
            End Get
            Set
                Me.licenseSchemField = value
            End Set
        End Property
        
        Public Property LicenseCode() As String
            Get
                Return Me.licenseCodeField
            End Get
            Set
                Me.licenseCodeField = value
            End Set
        End Property
        
        Public Property LicensePassword() As String
            Get
                Return Me.licensePasswordField
            End Get
            Set
                Me.licensePasswordField = value
            End Set
        End Property
        
        Public Property IP() As String
            Get
                Return Me.ipField
            End Get
            Set
                Me.ipField = value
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
        
        Public Property MachineName() As String
            Get
                Return Me.machineNameField
            End Get
            Set
                Me.machineNameField = value
            End Set
        End Property
        
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        Public Property Address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property IsThatCDInstallation() As Boolean
            Get
                Return Me.isThatCDInstallationField
            End Get
            Set
                Me.isThatCDInstallationField = value
            End Set
        End Property
        
        Public Property RecoveryCDVersion() As String
            Get
                Return Me.recoveryCDVersionField
            End Get
            Set
                Me.recoveryCDVersionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter accepts any Integer. The value is written as xs:int and read back unchanged,
        ''' and is 0 when the element is absent from incoming XML.
        ''' </summary>
        Public Property DasyToactivation() As Integer
            Get
                Return Me.dasyToactivationField
            End Get
            Set
                Me.dasyToactivationField = value
            End Set
        End Property
        
        Public Property Oem() As String
            Get
                Return Me.oemField
            End Get
            Set
                Me.oemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as given. If it is Nothing, no element is written, and the receiver sees Nothing
        ''' rather than an empty string.
        ''' </summary>
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class CouponDetails
        
        ''' <summary>
        ''' Category, Code, body text and Notes are free strings. A Nothing value drops the element
        ''' from the XML instead of writing it empty.
        ''' </summary>
        Private categoryField As String
        
        Private codeField As String
        
        Private boddyField As String
        
        Private notesField As String
        
        ''' <summary>
        ''' Value and ValidFor are plain Integers with no range check. Both are always emitted, with
        ''' 0 when never set.
        ''' </summary>
        Private valueField As Integer
        
        ''' <summary>
        ''' Nothing here combines IssueDate and ValidFor into an expiry. Any code that needs one has
        ''' to compute it from the two fields itself.
        ''' </summary>
        Private issueDateField As Date
        
        Private validForField As Integer
        
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        
        Public Property Notes() As String
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always serialized, because an Integer has no Nothing state.
        ''' </summary>
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set
                ' VB names are case-insensitive, so value and the property Value look alike, but
                ' inside Set the name binds to the implicit setter parameter. Writing Me.Value
                ' here instead would call this setter again and recurse without end.
                Me.valueField = value
            End Set
        End Property
        
        Public Property IssueDate() As Date
            Get
                Return Me.issueDateField
            End Get
            Set
                Me.issueDateField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class Popup
        
        ''' <summary>
        ''' Popup, Menu and Feature share a name paired with a Boolean status. Each one appears as
        ''' an item in one of OemSubAccount's arrays.
        ''' </summary>
        Private nameField As String
        
        Private statusField As Boolean
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as true or false. An item whose status was never set still appears, carrying
        ''' false.
        ''' </summary>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class Menu
        
        ''' <summary>
        ''' Menu is a separate XML type from Popup even though their members are identical, so an
        ''' array of one type cannot be assigned to a property expecting the other.
        ''' </summary>
        Private nameField As String
        
        Private statusField As Boolean
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class OemSubAccount
        
        ''' <summary>
        ''' The Serializable attribute makes runtime formatters copy the private fields by name.
        ''' Renaming a field therefore breaks such stored or remoted data even though the XML output
        ''' stays the same.
        ''' </summary>
        Private licenseFileField As String
        
        Private buildField As String
        
        Private buildDescriptionField As String
        
        Private packageDiscriptionField As String
        
        Private passwordField As String
        
        Private licensePurchaeUrlField As String
        
        Private maintanecePurchaeUrlField As String
        
        Private infoUrlField As String
        
        Private discountUrlField As String
        
        Private productIDField As String
        
        ''' <summary>
        ''' Integer price, stored and emitted as given and 0 if never set. This class applies no
        ''' currency or scaling.
        ''' </summary>
        Private retailPriceField As Integer
        
        ''' <summary>
        ''' Boolean is always present in the XML, so a receiver reads false whenever a sender never
        ''' set it.
        ''' </summary>
        Private addToSelectorField As Boolean
        
        ''' <summary>
        ''' Array fields start as Nothing, which leaves out the whole wrapper element. An empty
        ''' array instead writes an empty wrapper, so the receiver gets Nothing in one case and an
        ''' empty array in the other.
        ''' </summary>
        Private featuresField() As Feature
        
        Private menusField() As Menu
        
        Private popupsField() As Popup
        
        Private couponField() As CouponDetails
        
        Public Property LicenseFile() As String
            Get
                Return Me.licenseFileField
            End Get
            Set
                Me.licenseFileField = value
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
        
        Public Property BuildDescription() As String
            Get
                Return Me.buildDescriptionField
            End Get
            Set
                Me.buildDescriptionField = value
            End Set
        End Property
        
        Public Property PackageDiscription() As String
            Get
                Return Me.packageDiscriptionField
            End Get
            Set
                Me.packageDiscriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held and transmitted as the exact text assigned; the property returns it unchanged.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property LicensePurchaeUrl() As String
            Get
                Return Me.licensePurchaeUrlField
            End Get
            Set
                Me.licensePurchaeUrlField = value
            End Set
        End Property
        
        Public Property MaintanecePurchaeUrl() As String
            Get
                Return Me.maintanecePurchaeUrlField
            End Get
            Set
                Me.maintanecePurchaeUrlField = value
            End Set
        End Property
        
        Public Property InfoUrl() As String
            Get
                Return Me.infoUrlField
            End Get
            Set
                Me.infoUrlField = value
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
        
        Public Property RetailPrice() As Integer
            Get
                Return Me.retailPriceField
            End Get
            Set
                Me.retailPriceField = value
            End Set
        End Property
        
        Public Property AddToSelector() As Boolean
            Get
                Return Me.addToSelectorField
            End Get
            Set
                Me.addToSelectorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable:=false on the item means Nothing entries inside the array are skipped when
        ''' writing. For example, a three-slot array with one Nothing arrives as two Feature
        ''' elements, so array positions are not preserved.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Features() As Feature()
            Get
                Return Me.featuresField
            End Get
            Set
                Me.featuresField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same item rule as Features: Nothing entries disappear on the way out, so code must not
        ''' rely on array length or index matching between sender and receiver.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Menus() As Menu()
            Get
                Return Me.menusField
            End Get
            Set
                Me.menusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Popups() As Popup()
            Get
                Return Me.popupsField
            End Get
            Set
                Me.popupsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A singular name on an array property. The wrapper element is Coupon, and each child
        ''' element takes the item type's name, CouponDetails.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Coupon() As CouponDetails()
            Get
                Return Me.couponField
            End Get
            Set
                Me.couponField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class Feature
        
        ''' <summary>
        ''' Adds a Description to the name and status pair used by Menu and Popup. A Nothing
        ''' description is simply omitted.
        ''' </summary>
        Private nameField As String
        
        Private descriptionField As String
        
        Private statusField As Boolean
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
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
        
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class License_Type
        
        ''' <summary>
        ''' Groups builds under one licensing-scheme value. Nothing enforces uniqueness, so the same
        ''' scheme may appear in several License_Type entries of one account.
        ''' </summary>
        Private licenseSchemField As LisenceScheme
        
        ''' <summary>
        ''' Field and property are called buildType and BuildType, yet they hold OemSubAccount
        ''' records. The XML has a BuildType wrapper with OemSubAccount children.
        ''' </summary>
        Private buildTypeField() As OemSubAccount
        
        Public Property LicenseSchem() As LisenceScheme
            Get
                Return Me.licenseSchemField
            End Get
            Set
                Me.licenseSchemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter keeps the caller's array reference; it neither copies nor merges with the
        ''' previous array, so later edits to that array show through this property.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property BuildType() As OemSubAccount()
            Get
                Return Me.buildTypeField
            End Get
            Set
                Me.buildTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class ContactInfo
        
        ''' <summary>
        ''' FirstName and LastName are capitalized here while email stays lowercase. Each spelling
        ''' is its own element name and must match the XML exactly.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' Phone and Cell are separate free-text values with no format check. Either may be
        ''' Nothing, which omits its element.
        ''' </summary>
        Private cellField As String
        
        Private emailField As String
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        Public Property Cell() As String
            Get
                Return Me.cellField
            End Get
            Set
                Me.cellField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class ContactInformation
        
        Private companyInfoField As String
        
        ''' <summary>
        ''' A jagged array: an outer array of inner ContactInfo arrays. This lets contacts be
        ''' grouped, and each group may have a different length.
        ''' </summary>
        Private contactField()() As ContactInfo
        
        Public Property CompanyInfo() As String
            Get
                Return Me.companyInfoField
            End Get
            Set
                Me.companyInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The first attribute, at nesting level 0, names each inner-array element
        ''' ArrayOfContactInfo. The second, at level 1, governs the ContactInfo items and drops
        ''' Nothing entries. For example, {{a, Nothing}, {b}} is written as two ArrayOfContactInfo
        ''' elements holding a and b, and is read back as {{a}, {b}}.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ArrayOfContactInfo"),  _
         System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false, NestingLevel:=1)>  _
        Public Property Contact() As ContactInfo()()
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class OemAccount
        
        ''' <summary>
        ''' Top of the OEM configuration tree: a name, a contact block, help references, and the
        ''' License_Type list that leads down to individual builds and their features.
        ''' </summary>
        Private nameField As String
        
        Private contactInfoField As ContactInformation
        
        Private helpFileField As String
        
        Private helpTopicsField As String
        
        Private license_TypeField() As License_Type
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property is named ContactInfo but returns ContactInformation, not the ContactInfo
        ''' class. The element is called ContactInfo, but its content is a company string plus the
        ''' grouped contact arrays.
        ''' </summary>
        Public Property ContactInfo() As ContactInformation
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' HelpFile and HelpTopics are opaque strings; nothing in this class opens or resolves
        ''' them.
        ''' </summary>
        Public Property HelpFile() As String
            Get
                Return Me.helpFileField
            End Get
            Set
                Me.helpFileField = value
            End Set
        End Property
        
        Public Property HelpTopics() As String
            Get
                Return Me.helpTopicsField
            End Get
            Set
                Me.helpTopicsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property shares the License_Type class name and returns an array of it. The XML is a
        ''' License_Type wrapper with License_Type children, and Nothing items are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property License_Type() As License_Type()
            Get
                Return Me.license_TypeField
            End Get
            Set
                Me.license_TypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class UserInfo
        
        ''' <summary>
        ''' Products is a different enumeration from RegistrationInfo's ProductsType. A value taken
        ''' from one record needs conversion before it goes into the other.
        ''' </summary>
        Private productField As Products
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private userIDField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Private licenseCodeField As String
        
        Private userPasswordField As String
        
        ''' <summary>
        ''' Holds exception text as a String. It shares its name with System.Exception, which is
        ''' imported above, so code in this class that means the system type should fully qualify
        ''' it.
        ''' </summary>
        Private exceptionField As String
        
        Private versionField As String
        
        Private oSInfoField As String
        
        Private problemDescriptionField As String
        
        ''' <summary>
        ''' From, Subject, Boddy and Attachement are all plain strings. Attachement holds a single
        ''' value rather than a list, and nothing here reads or encodes file content.
        ''' </summary>
        Private fromField As String
        
        Private subjectField As String
        
        Private boddyField As String
        
        Private attachementField As String
        
        Private processField As String
        
        Public Property Product() As Products
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
        
        Public Property LicenseCode() As String
            Get
                Return Me.licenseCodeField
            End Get
            Set
                Me.licenseCodeField = value
            End Set
        End Property
        
        Public Property UserPassword() As String
            Get
                Return Me.userPasswordField
            End Get
            Set
                Me.userPasswordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only text travels: assigning the Message or ToString of a thrown exception is up to the
        ''' caller, since no conversion happens here.
        ''' </summary>
        Public Property Exception() As String
            Get
                Return Me.exceptionField
            End Get
            Set
                Me.exceptionField = value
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
        
        Public Property OSInfo() As String
            Get
                Return Me.oSInfoField
            End Get
            Set
                Me.oSInfoField = value
            End Set
        End Property
        
        Public Property ProblemDescription() As String
            Get
                Return Me.problemDescriptionField
            End Get
            Set
                Me.problemDescriptionField = value
            End Set
        End Property
        
        Public Property From() As String
            Get
                Return Me.fromField
            End Get
            Set
                Me.fromField = value
            End Set
        End Property
        
        Public Property Subject() As String
            Get
                Return Me.subjectField
            End Get
            Set
                Me.subjectField = value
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
        
        Public Property Attachement() As String
            Get
                Return Me.attachementField
            End Get
            Set
                Me.attachementField = value
            End Set
        End Property
        
        Public Property Process() As String
            Get
                Return Me.processField
            End Get
            Set
                Me.processField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Partial Public Class ExactCopyInfo
        
        ''' <summary>
        ''' Source and backup drives are separate DiskDrive references. Either may be Nothing, which
        ''' omits its element, and nothing here stops both from naming the same drive.
        ''' </summary>
        Private sourceDriveField As DiskDrive
        
        Private backupDriveField As DiskDrive
        
        ''' <summary>
        ''' Frequency and DayOfDayWeek are free text rather than an enumeration or Date, so nothing
        ''' validates or normalizes them. Sender and receiver must agree on the exact strings.
        ''' </summary>
        Private frequencyField As String
        
        Private dayOfDayWeekField As String
        
        ''' <summary>
        ''' ImageType is a DedicationModes enumeration, so that enumeration's member names are what
        ''' appears in the XML, and an unknown name fails deserialization.
        ''' </summary>
        Private imageTypeField As DedicationModes
        
        ''' <summary>
        ''' SharedVolume is a plain string, passed through without any path check.
        ''' </summary>
        Private sharedVolumeField As String
        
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
        
        Public Property Frequency() As String
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        Public Property DayOfDayWeek() As String
            Get
                Return Me.dayOfDayWeekField
            End Get
            Set
                Me.dayOfDayWeekField = value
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
        
        Public Property SharedVolume() As String
            Get
                Return Me.sharedVolumeField
            End Get
            Set
                Me.sharedVolumeField = value
            End Set
        End Property
    End Class
    
End Namespace
