' Defines the XML data shapes exchanged with a coupons and licensing SOAP service, and the
' completion event arguments that carry its asynchronous results. An OemAccount holds License_Type
' entries, each pairing a LisenceScheme value with OemSubAccount builds, and each build carries
' Feature, Menu, Popup and CouponDetails arrays, so one deserialized response fills the whole
' tree. RequestCoupon is a flat record that comes back from a query beside a Boolean result. Each
' completion args class keeps the raw result array and casts a fixed slot on read, after
' RaiseExceptionIfNecessary, so a failed or cancelled call throws instead of returning data.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.CouponsManager
    
    ''' <summary>
    ''' Every type here carries the same XML namespace, and serialization fails to match elements if
    ''' the service uses a different one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons")>  _
    Public Class RequestCoupon
        
        ''' <summary>
        ''' Integer fields default to 0, so an absent element cannot be told apart from an explicit
        ''' zero.
        ''' </summary>
        Private statusField As Integer
        
        Private pathField As String
        
        ''' <summary>
        ''' Serialized through the LisenceScheme type, so the element text must match one of that
        ''' type's values or deserialization fails.
        ''' </summary>
        Private licenseTypeField As LisenceScheme
        
        Private ezBackupBuildField As String
        
        ''' <summary>
        ''' The property name, spelling included, is the XML element name, so renaming it would stop
        ''' the element from mapping.
        ''' </summary>
        Private catagoryField As String
        
        Private discountCodeField As String
        
        ''' <summary>
        ''' Reads 0 when the service omits it, like the other Integer fields.
        ''' </summary>
        Private couponValueField As Integer
        
        Private validForField As Integer
        
        ''' <summary>
        ''' A Date value type, so a missing element leaves Date.MinValue rather than Nothing.
        ''' </summary>
        Private experationDateField As Date
        
        Private discountUrlField As String
        
        Private productIDField As String
        
        ''' <summary>
        ''' Spelled as the element name the service uses; correcting the spelling would break the
        ''' mapping.
        ''' </summary>
        Private boddyField As String
        
        ''' <summary>
        ''' Plain get/set wrappers follow; XmlSerializer calls them to read and write each element.
        ''' </summary>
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
        
        ''' <summary>
        ''' The element name keeps this spelling.
        ''' </summary>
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
    ''' One coupon inside an OemSubAccount's Coupon array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CouponDetails
        
        Private categoryField As String
        
        Private codeField As String
        
        Private boddyField As String
        
        Private notesField As String
        
        ''' <summary>
        ''' Integer, so a missing value reads as 0.
        ''' </summary>
        Private valueField As Integer
        
        ''' <summary>
        ''' A value type; it defaults to Date.MinValue when absent.
        ''' </summary>
        Private issueDateField As Date
        
        ''' <summary>
        ''' Integer count kept as sent, with no range check here.
        ''' </summary>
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
        
        ''' <summary>
        ''' Same spelling as the Boddy element in RequestCoupon, and both must match the service.
        ''' </summary>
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
        
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set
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
    
    ''' <summary>
    ''' A named on/off item inside an OemSubAccount's Popups array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Popup
        
        Private nameField As String
        
        ''' <summary>
        ''' False both when the element says false and when it is missing.
        ''' </summary>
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
        ''' The lowercase name is the XML element name; element matching is case-sensitive, so
        ''' changing the case would stop it from binding.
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
    
    ''' <summary>
    ''' Same shape as Popup but a separate XML type, so the two are not interchangeable in a
    ''' response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Menu
        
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
        ''' Lowercase for the same element-name reason as Popup.status.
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
    
    ''' <summary>
    ''' A named, described on/off item inside an OemSubAccount's Features array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons")>  _
    Public Class Feature
        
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
        
        ''' <summary>
        ''' Defaults to False when the element is absent.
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
    
    ''' <summary>
    ''' One build entry under a License_Type, bundling its license text, purchase links, price and
    ''' four item lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons")>  _
    Public Class OemSubAccount
        
        Private licenseFileField As String
        
        Private buildField As String
        
        Private buildDescriptionField As String
        
        ''' <summary>
        ''' The misspelled names in this class are the element names on the wire and must stay as
        ''' they are.
        ''' </summary>
        Private packageDiscriptionField As String
        
        Private passwordField As String
        
        Private licensePurchaeUrlField As String
        
        Private maintanecePurchaeUrlField As String
        
        Private infoUrlField As String
        
        Private discountUrlField As String
        
        Private productIDField As String
        
        ''' <summary>
        ''' An Integer, so a missing element reads as 0; no unit is stated here.
        ''' </summary>
        Private retailPriceField As Integer
        
        ''' <summary>
        ''' Array fields stay Nothing when the response omits the wrapper element, so code reading
        ''' them must handle Nothing as well as an empty array.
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
        
        ''' <summary>
        ''' Serialized as a wrapper element with one child per Feature; IsNullable False means
        ''' entries are not written as nil elements.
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
        ''' Same wrapper layout as Features, holding Menu items.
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
        
        ''' <summary>
        ''' Same wrapper layout, holding Popup items.
        ''' </summary>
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
        ''' Named Coupon in the singular, though it holds the whole CouponDetails array under one
        ''' wrapper element.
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
    
    ''' <summary>
    ''' Middle level of the tree: an OemAccount holds these, and each holds the builds sold under
    ''' one license scheme.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons")>  _
    Public Class License_Type
        
        ''' <summary>
        ''' The element name is LicenseSchem, spelled as on the property, not as the type.
        ''' </summary>
        Private licenseSchemField As LisenceScheme
        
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
        ''' Each OemSubAccount in the array appears as a child of the BuildType wrapper element.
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
    
    ''' <summary>
    ''' Top of the tree; LoadCouponsValueCompletedEventArgs returns an array of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://coupons.example/webservices/Coupons"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class OemAccount
        
        Private nameField As String
        
        ''' <summary>
        ''' Passed through as text with no use in this file.
        ''' </summary>
        Private reserved1Field As String
        
        Private reserved2Field As String
        
        Private license_TypeField() As License_Type
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Reserved1() As String
            Get
                Return Me.reserved1Field
            End Get
            Set
                Me.reserved1Field = value
            End Set
        End Property
        
        Public Property Reserved2() As String
            Get
                Return Me.reserved2Field
            End Get
            Set
                Me.reserved2Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property shares its name with its item type, so the wrapper element is also called
        ''' License_Type.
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
    
    ''' <summary>
    ''' Holds two results: the Boolean return value, then the RequestCoupon sent back with it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these; nothing is cast until a property is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws the stored error, or an exception if the call was cancelled, before
                ' touching the array.
                Me.RaiseExceptionIfNecessary
                ' Under VB conversion rules, Nothing in this slot becomes False rather than
                ' throwing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property RequestCoupon() As RequestCoupon
            Get
                Me.RaiseExceptionIfNecessary
                ' The second slot follows the return value; reading it also requires the call to
                ' have succeeded.
                Return CType(Me.results(1),RequestCoupon)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCouponsInfoPathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in the slot comes back as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadCouponsValueCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property OemAccounts() As OemAccount()
            Get
                Me.RaiseExceptionIfNecessary
                ' The first slot holds the whole account tree, or Nothing if the response had
                ' none.
                Return CType(Me.results(0),OemAccount())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryCoupon_ACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in this slot converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
