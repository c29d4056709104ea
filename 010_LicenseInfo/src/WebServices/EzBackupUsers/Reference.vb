' Defines the client-side data shapes for a users web service. UserInfo is a serializable set of
' ten string properties exchanged with the service, and the completed-event-args classes carry the
' results of asynchronous calls to their handlers. Each args class keeps the raw result array
' given to its Friend constructor and exposes typed read-only properties that first call
' RaiseExceptionIfNecessary, so reading a result from a failed or cancelled call throws. Delegates
' whose second parameter is plain AsyncCompletedEventArgs report only completion, error and
' cancellation. Two enums fix the XML text of product and license values.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzBackupUsers
    
    ''' <summary>
    ''' XmlSerializer maps each public read/write property to an XML element in the given namespace.
    ''' Adding, removing or renaming a property therefore changes the message shape the service must
    ''' match.
    ''' </summary>
    <Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class UserInfo
        
        ''' <summary>
        ''' Each private field is only a backing store for the property of the same name;
        ''' serialization goes through the properties, not these fields.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private userIDField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Private licenseCodeField As String
        
        Private userPasswordField As String
        
        ''' <summary>
        ''' Holds text, not a System.Exception, so error details travel as a plain string in the
        ''' XML.
        ''' </summary>
        Private exceptionField As String
        
        Private versionField As String
        
        Private oSInfoField As String
        
        '''<remarks/>
        Public Sub New()
            ' A public parameterless constructor is required by XmlSerializer to create instances
            ' while reading XML; removing it makes deserialization fail.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                ' No validation is done here: Nothing, empty or any length is stored as given, and
                ' a Nothing value is left out of the serialized XML.
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseCode() As String
            Get
                Return Me.licenseCodeField
            End Get
            Set
                Me.licenseCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserPassword() As String
            Get
                Return Me.userPasswordField
            End Get
            Set
                ' Stored and serialized as given, with no transformation applied in this class.
                Me.userPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Exception() As String
            Get
                Return Me.exceptionField
            End Get
            Set
                Me.exceptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSInfo() As String
            Get
                Return Me.oSInfoField
            End Get
            Set
                Me.oSInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RegistertionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The decoded return values of the call, in the order the service produced them; this
        ''' class reads only position 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly creates these. The base class keeps the error,
        ''' cancel flag and caller state that RaiseExceptionIfNecessary checks later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Throws if the call failed (the stored error is wrapped and rethrown) or was
                ' cancelled, so a failed call never yields a value here.
                Me.RaiseExceptionIfNecessary
                ' Returned as Object without a cast. An empty or Nothing array throws here rather
                ' than returning Nothing.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetUninatalltCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Expected to hold at least two elements: the coupon at index 0 and the priority code at
        ''' index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                ' The check runs on every read, not once in the constructor, so each property
                ' access on a failed call throws again.
                Me.RaiseExceptionIfNecessary
                ' CType leaves a Nothing element as Nothing and throws InvalidCastException if the
                ' element is not a String. For example, results {"A1", "3"} gives Coupon "A1".
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                ' Same failure check as Coupon, so the two properties never disagree about whether
                ' the call succeeded.
                Me.RaiseExceptionIfNecessary
                ' Index 1 requires a second element; with results {"A1", "3"} this returns "3",
                ' and a one-element array throws IndexOutOfRangeException.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetPromotionCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same two-slot layout as the previous args class: index 0 is the coupon and index 1 the
        ''' priority code.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as passed, and nothing here reads or checks it until a
            ' property is accessed.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws first if the call failed or was cancelled, then returns element 0 cast to
                ' String.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Relies on a second result element being present; otherwise the indexer throws.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetBuyNowCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Shares the coupon-plus-priority-code layout of the two classes above, so handlers can
        ''' treat all three results alike.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored unchanged, so the properties read whatever array was passed at construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Error and cancellation are checked before the array is touched, so a failed call
                ' never reaches the cast.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For results {"B2", "1"} this returns "1"; a Nothing element gives Nothing and a
                ' non-String element throws InvalidCastException.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetUninatalltCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetUninatalltCouponCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetPromotionCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetPromotionCouponCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetBuyNowCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetBuyNowCouponCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub NewDownLoadRegisterationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.SerializableAttribute()>  _
    Public Enum Products
        
        '''<remarks/>
        EzBackup
        
        '''<remarks/>
        EzBackupOEM
        
        '''<remarks/>
        EzBackup101
        
        '''<remarks/>
        EzMigration
        
        '''<remarks/>
        EzBackup50
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegistertionCompletedEventHandler(ByVal sender As Object, ByVal e As RegistertionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SendEmailNotificationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SendNotifyEmailToBrireliaCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers"),  _
     System.SerializableAttribute()>  _
    Public Enum LicenseType
        
        '''<remarks/>
        SoftwareKey
        
        '''<remarks/>
        SofftwarePassword
        
        '''<remarks/>
        softSearch
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SetActivationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UnInstallCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateFiledCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateInsertUserInfoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
