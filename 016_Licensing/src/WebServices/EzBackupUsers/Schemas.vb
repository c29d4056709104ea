' Defines the data shapes exchanged with a web service, all under one shared XML namespace. Each
' class is a set of private backing fields exposed through plain read/write properties, with no
' validation, defaults or cross-field rules. XmlSerializer turns each public property into a child
' element named exactly as the property, including its casing, so renaming a property changes the
' wire format. The private field names matter only to formatters that honour
' SerializableAttribute. WebNotification wraps a RegistrationInfo and other payloads, and
' OemAccount roots a tree that runs through ContactInformation and License_Type down to
' OemSubAccount and its Feature, Menu, Popup and CouponDetails lists, while UserInfo and
' ExactCopyInfo stand apart.
Namespace WebServices.EzBackupUsers
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
     Partial Public Class WebNotification
        Inherits Object

        ''' <summary>
        ''' WebNotification carries one notification: a flag, its NotificationType, an optional
        ''' RegistrationInfo and two more payloads, plus time, user, server and authentication
        ''' values. The status property is spelled in lower case, so its element is status rather
        ''' than Status, and XML names are case sensitive. A Boolean left unset is False, and
        ''' XmlSerializer writes value types even at their default, so an unset status still goes
        ''' out as false.
        ''' </summary>
        Private statusField As Boolean

        Private typeField As NotificationType

        ''' <summary>
        ''' This holds a RegistrationInfo, not the UserInfo class declared further down in this
        ''' namespace. Because RegistrationInfo is a class, leaving this Nothing makes XmlSerializer
        ''' omit the UserInfo element, and reading such XML back leaves it Nothing.
        ''' </summary>
        Private userInfoField As RegistrationInfo

        Private recoveryCDField As RecoveryCD

        Private unInstallInfoField As UnInstallPackage

        ''' <summary>
        ''' Time is kept as text, not as a Date, so no format is checked or converted. Whatever
        ''' string the sender sets arrives unchanged, and any reader that compares or sorts times
        ''' has to parse it first.
        ''' </summary>
        Private timeField As String

        Private userIDField As String

        Private serverField As ServerType

        ''' <summary>
        ''' Authentication is an Integer that defaults to 0 and is always serialized. After a round
        ''' trip, an unset value cannot be told apart from an explicit 0.
        ''' </summary>
        Private authenticationField As Integer

        '''<remarks/>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As Boolean)
                ' Like every setter in this namespace, this stores the value exactly as given,
                ' with no checks or events, so Nothing or any other value is accepted.
                Me.statusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Type() As NotificationType
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As NotificationType)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserInfo() As RegistrationInfo
            Get
                Return Me.userInfoField
            End Get
            Set(ByVal value As RegistrationInfo)
                ' Only the reference is stored. Later edits to the same RegistrationInfo instance
                ' show up through this notification, and one instance can be shared by several
                ' notifications.
                Me.userInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RecoveryCD() As RecoveryCD
            Get
                Return Me.recoveryCDField
            End Get
            Set(ByVal value As RecoveryCD)
                Me.recoveryCDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UnInstallInfo() As UnInstallPackage
            Get
                Return Me.unInstallInfoField
            End Get
            Set(ByVal value As UnInstallPackage)
                Me.unInstallInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Time() As String
            Get
                Return Me.timeField
            End Get
            Set(ByVal value As String)
                Me.timeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Server() As ServerType
            Get
                Return Me.serverField
            End Get
            Set(ByVal value As ServerType)
                Me.serverField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Authentication() As Integer
            Get
                Return Me.authenticationField
            End Get
            Set(ByVal value As Integer)
                Me.authenticationField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class RegistrationInfo
        Inherits Object

        ''' <summary>
        ''' RegistrationInfo gathers one registration: personal and address strings, product and
        ''' edition, licensing fields, and machine details. Every member is optional, and nothing
        ''' here requires any combination of them. firstName, lastName and email start in lower case
        ''' and so serialize as lower-case elements, while the rest start with a capital, and the
        ''' other side must match that casing exactly.
        ''' </summary>
        Private firstNameField As String

        Private lastNameField As String

        Private emailField As String

        Private productVersionField As String

        Private editionField As String

        Private osVersionField As String

        ''' <summary>
        ''' Product uses ProductsType, whereas UserInfo.Product further down uses a different type,
        ''' Products, so values do not carry over between the two classes without a conversion.
        ''' </summary>
        Private productField As ProductsType

        ''' <summary>
        ''' LicenseSchem is the same LisenceScheme type that License_Type.LicenseSchem uses, so a
        ''' registration can be matched against an OEM scheme by comparing these two values.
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
        ''' IsThatCDInstallation defaults to False and, as a value type, is always written. Only
        ''' RecoveryCDVersion, a string, disappears from the XML when left Nothing.
        ''' </summary>
        Private isThatCDInstallationField As Boolean

        Private recoveryCDVersionField As String

        ''' <summary>
        ''' DasyToactivation is an Integer. It defaults to 0, it is always serialized, and no range
        ''' is enforced, so negative values pass through as given.
        ''' </summary>
        Private dasyToactivationField As Integer

        Private oemField As String

        Private orderIDField As String

        '''<remarks/>
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set(ByVal value As String)
                Me.firstNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set(ByVal value As String)
                Me.lastNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set(ByVal value As String)
                Me.emailField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set(ByVal value As String)
                Me.productVersionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Edition() As String
            Get
                Return Me.editionField
            End Get
            Set(ByVal value As String)
                Me.editionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OsVersion() As String
            Get
                Return Me.osVersionField
            End Get
            Set(ByVal value As String)
                Me.osVersionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Product() As ProductsType
            Get
                Return Me.productField
            End Get
            Set(ByVal value As ProductsType)
                Me.productField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseSchem() As LisenceScheme
            Get
                Return Me.licenseSchemField
            End Get
            Set(ByVal value As LisenceScheme)
                Me.licenseSchemField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseCode() As String
            Get
                Return Me.licenseCodeField
            End Get
            Set(ByVal value As String)
                Me.licenseCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicensePassword() As String
            Get
                Return Me.licensePasswordField
            End Get
            Set(ByVal value As String)
                Me.licensePasswordField = value
            End Set
        End Property

        '''<remarks/>
        Public Property IP() As String
            Get
                Return Me.ipField
            End Get
            Set(ByVal value As String)
                Me.ipField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(ByVal value As String)
                Me.userNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MachineName() As String
            Get
                Return Me.machineNameField
            End Get
            Set(ByVal value As String)
                Me.machineNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set(ByVal value As String)
                Me.companyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Address1() As String
            Get
                Return Me.address1Field
            End Get
            Set(ByVal value As String)
                Me.address1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property Address2() As String
            Get
                Return Me.address2Field
            End Get
            Set(ByVal value As String)
                Me.address2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set(ByVal value As String)
                Me.cityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set(ByVal value As String)
                Me.stateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set(ByVal value As String)
                Me.zipCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set(ByVal value As String)
                Me.countryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set(ByVal value As String)
                Me.phoneNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property IsThatCDInstallation() As Boolean
            Get
                Return Me.isThatCDInstallationField
            End Get
            Set(ByVal value As Boolean)
                Me.isThatCDInstallationField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RecoveryCDVersion() As String
            Get
                Return Me.recoveryCDVersionField
            End Get
            Set(ByVal value As String)
                Me.recoveryCDVersionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DasyToactivation() As Integer
            Get
                Return Me.dasyToactivationField
            End Get
            Set(ByVal value As Integer)
                Me.dasyToactivationField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Oem() As String
            Get
                Return Me.oemField
            End Get
            Set(ByVal value As String)
                Me.oemField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property
    End Class


    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class CouponDetails
        ''' <summary>
        ''' CouponDetails describes one coupon: text fields (Category, Code, Boddy, Notes) plus a
        ''' numeric Value, an IssueDate and a ValidFor count. Items of this type are serialized as
        ''' CouponDetails elements inside the Coupon list of OemSubAccount.
        ''' </summary>
        Private categoryField As String

        Private codeField As String

        Private boddyField As String

        Private notesField As String

        Private valueField As Integer

        ''' <summary>
        ''' IssueDate is a Date, so it defaults to Date.MinValue and XmlSerializer writes it as an
        ''' xs:dateTime even when unset. An untouched coupon therefore goes out dated
        ''' 0001-01-01T00:00:00 instead of leaving the element out.
        ''' </summary>
        Private issueDateField As Date

        ''' <summary>
        ''' ValidFor is a bare Integer that defaults to 0. The class does not combine it with
        ''' IssueDate to compute an expiry.
        ''' </summary>
        Private validForField As Integer

        '''<remarks/>
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set(ByVal value As String)
                Me.categoryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Boddy() As String
            Get
                Return Me.boddyField
            End Get
            Set(ByVal value As String)
                Me.boddyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Notes() As String
            Get
                Return Me.notesField
            End Get
            Set(ByVal value As String)
                Me.notesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Integer)
                ' Visual Basic names are case-insensitive, so inside this setter value means the
                ' parameter, not the Value property. The field has to be reached through
                ' Me.valueField, as it is here.
                Me.valueField = value
            End Set
        End Property

        '''<remarks/>
        Public Property IssueDate() As Date
            Get
                Return Me.issueDateField
            End Get
            Set(ByVal value As Date)
                Me.issueDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ValidFor() As Integer
            Get
                Return Me.validForField
            End Get
            Set(ByVal value As Integer)
                Me.validForField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
    System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
    System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class Popup
        Inherits Object

        ''' <summary>
        ''' Popup is just a name plus an on/off status, with status again spelled in lower case.
        ''' Inside OemSubAccount.Popups each item is written as a Popup element.
        ''' </summary>
        Private nameField As String

        Private statusField As Boolean

        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As Boolean)
                Me.statusField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class Menu
        Inherits Object

        ''' <summary>
        ''' Menu has the same two members as Popup, but as a separate type its items are written as
        ''' Menu elements inside OemSubAccount.Menus. The XML therefore keeps the two lists apart
        ''' even though their contents look alike.
        ''' </summary>
        Private nameField As String

        Private statusField As Boolean

        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As Boolean)
                Me.statusField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class OemSubAccount
        Inherits Object

        ''' <summary>
        ''' OemSubAccount is one build entry under a License_Type: license file, build and package
        ''' text, a password, several URLs held as unchecked strings, a product ID, a price, a
        ''' selector flag and four lists. Each list property carries
        ''' XmlArrayItemAttribute(IsNullable:=False), so it is written as a wrapper element named
        ''' after the property, holding one element per item named after the item's type. For
        ''' example, a Features array of three entries becomes a Features element containing three
        ''' Feature elements.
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
        ''' RetailPrice is a whole number with no currency or unit stored beside it. It defaults to
        ''' 0 and is always written.
        ''' </summary>
        Private retailPriceField As Integer

        ''' <summary>
        ''' AddToSelector defaults to False and is always serialized, like every Boolean here.
        ''' </summary>
        Private addToSelectorField As Boolean

        ''' <summary>
        ''' When this array is Nothing, the Features element is omitted and reads back as Nothing.
        ''' An empty array writes an empty Features element and reads back as an empty array, so
        ''' code reading any of these four lists must handle both cases.
        ''' </summary>
        Private featuresField() As Feature

        ''' <summary>
        ''' Because IsNullable is False for the items, Nothing entries inside the array are skipped
        ''' on write. A Menus array of {m1, Nothing, m2} is written as two Menu elements and comes
        ''' back with length 2, not 3.
        ''' </summary>
        Private menusField() As Menu

        Private popupsField() As Popup

        Private couponField() As CouponDetails

        '''<remarks/>
        Public Property LicenseFile() As String
            Get
                Return Me.licenseFileField
            End Get
            Set(ByVal value As String)
                Me.licenseFileField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Build() As String
            Get
                Return Me.buildField
            End Get
            Set(ByVal value As String)
                Me.buildField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BuildDescription() As String
            Get
                Return Me.buildDescriptionField
            End Get
            Set(ByVal value As String)
                Me.buildDescriptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PackageDiscription() As String
            Get
                Return Me.packageDiscriptionField
            End Get
            Set(ByVal value As String)
                Me.packageDiscriptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set(ByVal value As String)
                Me.passwordField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicensePurchaeUrl() As String
            Get
                Return Me.licensePurchaeUrlField
            End Get
            Set(ByVal value As String)
                Me.licensePurchaeUrlField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MaintanecePurchaeUrl() As String
            Get
                Return Me.maintanecePurchaeUrlField
            End Get
            Set(ByVal value As String)
                Me.maintanecePurchaeUrlField = value
            End Set
        End Property

        '''<remarks/>
        Public Property InfoUrl() As String
            Get
                Return Me.infoUrlField
            End Get
            Set(ByVal value As String)
                Me.infoUrlField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DiscountUrl() As String
            Get
                Return Me.discountUrlField
            End Get
            Set(ByVal value As String)
                Me.discountUrlField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set(ByVal value As String)
                Me.productIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RetailPrice() As Integer
            Get
                Return Me.retailPriceField
            End Get
            Set(ByVal value As Integer)
                Me.retailPriceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AddToSelector() As Boolean
            Get
                Return Me.addToSelectorField
            End Get
            Set(ByVal value As Boolean)
                Me.addToSelectorField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property Features() As Feature()
            Get
                ' The getter hands out the stored array itself, not a copy. Changing an element
                ' through it changes this object directly, and only the setter replaces the whole
                ' list.
                Return Me.featuresField
            End Get
            Set(ByVal value As Feature())
                Me.featuresField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property Menus() As Menu()
            Get
                Return Me.menusField
            End Get
            Set(ByVal value As Menu())
                Me.menusField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property Popups() As Popup()
            Get
                Return Me.popupsField
            End Get
            Set(ByVal value As Popup())
                Me.popupsField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property Coupon() As CouponDetails()
            Get
                Return Me.couponField
            End Get
            Set(ByVal value As CouponDetails())
                Me.couponField = value
            End Set
        End Property
    End Class


    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
   System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class License_Type
        Inherits Object

        ''' <summary>
        ''' License_Type pairs one LisenceScheme with the builds offered under it. The list property
        ''' is named BuildType, but its items are OemSubAccount objects, so the XML shows a
        ''' BuildType wrapper containing OemSubAccount elements.
        ''' </summary>
        Private licenseSchemField As LisenceScheme

        ''' <summary>
        ''' This is Nothing until it is set or deserialized. A scheme with no builds can arrive
        ''' either as Nothing or as an empty array, depending on whether the BuildType element was
        ''' present at all.
        ''' </summary>
        Private buildTypeField() As OemSubAccount

        '''<remarks/>
        Public Property LicenseSchem() As LisenceScheme
            Get
                Return Me.licenseSchemField
            End Get
            Set(ByVal value As LisenceScheme)
                Me.licenseSchemField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property BuildType() As OemSubAccount()
            Get
                Return Me.buildTypeField
            End Get
            Set(ByVal value As OemSubAccount())
                Me.buildTypeField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ContactInformation
        Inherits Object

        ''' <summary>
        ''' ContactInformation holds a free-text CompanyInfo and a jagged array of ContactInfo
        ''' groups.
        ''' </summary>
        Private companyInfoField As String

        ''' <summary>
        ''' Contact is an array of arrays, and its two XmlArrayItemAttribute entries split the
        ''' naming between levels. The first, at the default nesting level 0, names each inner array
        ''' element ArrayOfContactInfo. The second, at NestingLevel 1, governs the ContactInfo items
        ''' and drops any that are Nothing. For example, Contact = {{a, b}, {c}} becomes a Contact
        ''' element holding two ArrayOfContactInfo elements, the first with two ContactInfo children
        ''' and the second with one.
        ''' </summary>
        Private contactField()() As ContactInfo

        '''<remarks/>
        Public Property CompanyInfo() As String
            Get
                Return Me.companyInfoField
            End Get
            Set(ByVal value As String)
                Me.companyInfoField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("ArrayOfContactInfo"), _
         System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False, NestingLevel:=1)> _
        Public Property Contact() As ContactInfo()()
            Get
                Return Me.contactField
            End Get
            Set(ByVal value As ContactInfo()())
                Me.contactField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class OemAccount
        Inherits Object

        ''' <summary>
        ''' OemAccount is the top of the OEM tree: a name, a ContactInformation, a help file string,
        ''' a Reserved2 string and a list of License_Type entries. Note that the property named
        ''' ContactInfo has type ContactInformation, not the ContactInfo item type used inside it.
        ''' </summary>
        Private nameField As String

        Private contactInfoField As ContactInformation

        Private helpFileField As String

        Private reserved2Field As String

        ''' <summary>
        ''' Each License_Type item is written as a License_Type element inside a License_Type
        ''' wrapper, because the property and its item type share that name. For example, two
        ''' schemes with three builds each produce a wrapper holding two License_Type elements, each
        ''' containing a BuildType wrapper with three OemSubAccount elements.
        ''' </summary>
        Private license_TypeField() As License_Type

        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ContactInfo() As ContactInformation
            Get
                Return Me.contactInfoField
            End Get
            Set(ByVal value As ContactInformation)
                Me.contactInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property HelpFile() As String
            Get
                Return Me.helpFileField
            End Get
            Set(ByVal value As String)
                Me.helpFileField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Reserved2() As String
            Get
                Return Me.reserved2Field
            End Get
            Set(ByVal value As String)
                Me.reserved2Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
        Public Property License_Type() As License_Type()
            Get
                ' As with the other array properties, this returns the live array rather than a
                ' copy.
                Return Me.license_TypeField
            End Get
            Set(ByVal value As License_Type())
                Me.license_TypeField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
          System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
          System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class UserInfo
        Inherits Object

        ''' <summary>
        ''' UserInfo is a flat record, separate from RegistrationInfo and not the type of
        ''' WebNotification.UserInfo. It combines identity and license credentials, message fields
        ''' (From, Subject, Boddy, Attachement) and diagnostic text (Exception, Version, OSInfo,
        ''' ProblemDescription, Process). Every member except Product is a string that is omitted
        ''' from the XML when left Nothing.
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
        ''' Inside this class the bare names Exception and Process resolve to these string
        ''' properties rather than to System.Exception or System.Diagnostics.Process. Any code added
        ''' here that needs those types must write their full names.
        ''' </summary>
        Private exceptionField As String

        Private versionField As String

        Private oSInfoField As String

        Private problemDescriptionField As String

        Private fromField As String

        Private subjectField As String

        Private boddyField As String

        ''' <summary>
        ''' Attachement is a single string, so one record can describe at most one attachment, and
        ''' nothing constrains whether it holds a path, a name or encoded content.
        ''' </summary>
        Private attachementField As String

        Private processField As String

        '''<remarks/>
        Public Property Product() As Products
            Get
                Return Me.productField
            End Get
            Set(ByVal value As Products)
                Me.productField = value
            End Set
        End Property

        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set(ByVal value As String)
                Me.firstNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set(ByVal value As String)
                Me.lastNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set(ByVal value As String)
                Me.userIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set(ByVal value As String)
                Me.phoneNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set(ByVal value As String)
                Me.emailAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseCode() As String
            Get
                Return Me.licenseCodeField
            End Get
            Set(ByVal value As String)
                Me.licenseCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UserPassword() As String
            Get
                Return Me.userPasswordField
            End Get
            Set(ByVal value As String)
                Me.userPasswordField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Exception() As String
            Get
                Return Me.exceptionField
            End Get
            Set(ByVal value As String)
                Me.exceptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property OSInfo() As String
            Get
                Return Me.oSInfoField
            End Get
            Set(ByVal value As String)
                Me.oSInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ProblemDescription() As String
            Get
                Return Me.problemDescriptionField
            End Get
            Set(ByVal value As String)
                Me.problemDescriptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property From() As String
            Get
                Return Me.fromField
            End Get
            Set(ByVal value As String)
                Me.fromField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Subject() As String
            Get
                Return Me.subjectField
            End Get
            Set(ByVal value As String)
                Me.subjectField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Boddy() As String
            Get
                Return Me.boddyField
            End Get
            Set(ByVal value As String)
                Me.boddyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Attachement() As String
            Get
                Return Me.attachementField
            End Get
            Set(ByVal value As String)
                Me.attachementField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Process() As String
            Get
                Return Me.processField
            End Get
            Set(ByVal value As String)
                Me.processField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://calrevel.com/webservices/EzBackupUsers"), System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class ExactCopyInfo
        Inherits Object

        ''' <summary>
        ''' ExactCopyInfo ties a SourceDrive and a BackupDrive to a schedule held as text
        ''' (Frequency, DayOfDayWeek), an ImageType and a SharedVolume name. Nothing checks that the
        ''' two drives differ, or that the schedule strings form a valid combination.
        ''' </summary>
        Private sourceDriveField As DiskDrive

        Private backupDriveField As DiskDrive

        ''' <summary>
        ''' Frequency and DayOfDayWeek are free-form strings rather than enumerations, so the writer
        ''' and the reader must agree on the spelling of every value. An unrecognised value survives
        ''' serialization untouched.
        ''' </summary>
        Private frequencyField As String

        Private dayOfDayWeekField As String

        ''' <summary>
        ''' The element name comes from the property, ImageType, not from its type DedicationModes,
        ''' so renaming the type leaves the XML unchanged but renaming the property does not.
        ''' </summary>
        Private imageTypeField As DedicationModes

        Private sharedVolumeField As String

        '''<remarks/>
        Public Property SourceDrive() As DiskDrive
            Get
                Return Me.sourceDriveField
            End Get
            Set(ByVal value As DiskDrive)
                ' Only the reference is stored, so assigning the same DiskDrive instance to both
                ' SourceDrive and BackupDrive is accepted without complaint.
                Me.sourceDriveField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BackupDrive() As DiskDrive
            Get
                Return Me.backupDriveField
            End Get
            Set(ByVal value As DiskDrive)
                Me.backupDriveField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Frequency() As String
            Get
                Return Me.frequencyField
            End Get
            Set(ByVal value As String)
                Me.frequencyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DayOfDayWeek() As String
            Get
                Return Me.dayOfDayWeekField
            End Get
            Set(ByVal value As String)
                Me.dayOfDayWeekField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ImageType() As DedicationModes
            Get
                Return Me.imageTypeField
            End Get
            Set(ByVal value As DedicationModes)
                Me.imageTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SharedVolume() As String
            Get
                Return Me.sharedVolumeField
            End Get
            Set(ByVal value As String)
                Me.sharedVolumeField = value
            End Set
        End Property
    End Class
End Namespace
