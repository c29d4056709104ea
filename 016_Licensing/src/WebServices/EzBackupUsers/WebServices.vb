' Defines the data shapes and call results for an XML web service client. Three classes
' (WebQueryUserInfo, UnInstallPackage, RecoveryCD) hold only properties, which XmlSerializer turns
' into and out of elements in the service's XML namespace. The remaining classes each carry the
' outcome of one asynchronous call. Each of these receives an Object array of returned values
' together with any error, the cancellation flag and the caller's state. Its typed properties
' first check for an error or cancellation and then pick values out of that array by position. No
' state is shared between classes; each instance holds only its own fields.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzBackupUsers
    
    ''' <summary>
    ''' WebQueryUserInfo carries a user query in both directions. XmlSerializer writes each public
    ''' read/write property as an element named after the property. Renaming a property, even
    ''' changing only its case as with status, changes the XML, so it would no longer match what the
    ''' service sends or expects. Deserialization also relies on the implicit public parameterless
    ''' constructor, so adding a constructor with parameters would need a parameterless one
    ''' alongside it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class WebQueryUserInfo
        
        ''' <summary>
        ''' Backing fields are not serialized themselves; only the public properties over them are.
        ''' A value-typed field keeps its default when the incoming XML has no matching element:
        ''' False for a Boolean, 0 for an Integer and the zero value for an enum.
        ''' </summary>
        Private statusField As Boolean
        
        ''' <summary>
        ''' XmlSerializer writes an enum as the member's name. If the service sends a name the local
        ''' QueryType does not define, deserialization throws instead of storing a value.
        ''' </summary>
        Private typeField As QueryType
        
        Private userIDField As String
        
        Private licenseIDField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' Nested reference-typed parts such as this one stay Nothing until they are set or the
        ''' incoming XML contains their element. Code reading MaintenenceInfo, MessagesInfo or
        ''' EzUpdatesInfo must allow for Nothing.
        ''' </summary>
        Private maintenenceInfoField As MaintenenceInfo
        
        Private messagesInfoField As MessagesDetails
        
        Private ezUpdatesInfoField As EzUpdatesInfo
        
        ''' <summary>
        ''' Authentication is a bare Integer, and nothing in this class checks or limits its range.
        ''' </summary>
        Private authenticationField As Integer
        
        '''<remarks/>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                ' Every setter in these data classes stores the given value or reference as is,
                ' with no validation, trimming or null check.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As QueryType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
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
        Public Property LicenseID() As String
            Get
                Return Me.licenseIDField
            End Get
            Set
                Me.licenseIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaintenenceInfo() As MaintenenceInfo
            Get
                Return Me.maintenenceInfoField
            End Get
            Set
                Me.maintenenceInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MessagesInfo() As MessagesDetails
            Get
                Return Me.messagesInfoField
            End Get
            Set
                Me.messagesInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EzUpdatesInfo() As EzUpdatesInfo
            Get
                Return Me.ezUpdatesInfoField
            End Get
            Set
                Me.ezUpdatesInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Authentication() As Integer
            Get
                Return Me.authenticationField
            End Get
            Set
                Me.authenticationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class UnInstallPackage
        
        ''' <summary>
        ''' UnInstallPackage gathers the details of an uninstall (OEM, license scheme, build,
        ''' version, survey data, email, statistics path and day count) to send to the service. Like
        ''' the other data classes it has no logic, and its element names follow the property names
        ''' exactly, including the lowercase email.
        ''' </summary>
        Private oEMField As String
        
        ''' <summary>
        ''' LisenceScheme is serialized as its member name, so the same rule applies as for
        ''' QueryType: an unknown name from the other side makes deserialization fail.
        ''' </summary>
        Private licenseTypeField As LisenceScheme
        
        Private buildField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' Survey and SurveyInfo are independent. Nothing here requires SurveyInfo to be filled
        ''' when Survey is True, or empty when it is False.
        ''' </summary>
        Private surveyField As Boolean
        
        Private surveyInfoField As String
        
        Private emailField As String
        
        Private statisticFilePathField As String
        
        ''' <summary>
        ''' DaysToUnInstall has no range check and may be negative. After deserialization a value of
        ''' 0 cannot be told apart from a missing element, because there is no companion flag
        ''' marking the value as present.
        ''' </summary>
        Private daysToUnInstallField As Integer
        
        '''<remarks/>
        Public Property OEM() As String
            Get
                Return Me.oEMField
            End Get
            Set
                Me.oEMField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseType() As LisenceScheme
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Build() As String
            Get
                Return Me.buildField
            End Get
            Set
                Me.buildField = value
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
        Public Property Survey() As Boolean
            Get
                Return Me.surveyField
            End Get
            Set
                Me.surveyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SurveyInfo() As String
            Get
                Return Me.surveyInfoField
            End Get
            Set
                Me.surveyInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatisticFilePath() As String
            Get
                Return Me.statisticFilePathField
            End Get
            Set
                Me.statisticFilePathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DaysToUnInstall() As Integer
            Get
                Return Me.daysToUnInstallField
            End Get
            Set
                Me.daysToUnInstallField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class RecoveryCD
        
        ''' <summary>
        ''' RecoveryCD's only data is this version string, serialized under the element name
        ''' Verstion taken from the property.
        ''' </summary>
        Private verstionField As String
        
        '''<remarks/>
        Public Property Verstion() As String
            Get
                Return Me.verstionField
            End Get
            Set
                Me.verstionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NotificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results holds the values the call returned, in the order the client code placed them;
        ''' this class reads only element 0. The array is kept by reference, so any later change its
        ''' creator makes to it shows through Notify.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in the same assembly, which builds these objects when
        ''' an asynchronous call finishes. The exception, cancelled and userState arguments go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Notify() As WebNotification
            Get
                ' RaiseExceptionIfNecessary throws an InvalidOperationException when the call was
                ' cancelled, or a TargetInvocationException wrapping Error when it failed. A
                ' completion handler must therefore check Cancelled and Error before reading
                ' Notify, or catch those exceptions.
                Me.RaiseExceptionIfNecessary
                ' If element 0 is not a WebNotification, CType throws InvalidCastException. A
                ' Nothing element passes through as Nothing.
                Return CType(Me.results(0),WebNotification)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the other completion classes; element 0 holds the service's reply to a
        ''' user query.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Query() As WebQueryUserInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the WebQueryUserInfo defined above, so its nested MaintenenceInfo,
                ' MessagesInfo and EzUpdatesInfo may still be Nothing. The result is Nothing if
                ' the reply carried no value.
                Return CType(Me.results(0),WebQueryUserInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccessDataBaseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Result hands back element 0 as a plain Object without a cast, so the caller must
                ' know the actual type and cast it. Apart from the error and cancellation check,
                ' nothing is validated here.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegistertionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Like GetAccessDataBase, the registration result comes back uncast as an Object,
                ' leaving the type check to the caller.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUninatalltCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For this call the array carries two strings. Index 0 is the call's return value, read as
        ''' Coupon, and index 1 is read as PriorityCode.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Each property repeats the error and cancellation check, so reading both Coupon
                ' and PriorityCode after a failed call throws on the first one read.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If the array has fewer than two elements, PriorityCode throws
                ' IndexOutOfRangeException even though Coupon still works.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPromotionCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetPromotionCoupon uses the same two-string layout as the uninstall coupon: Coupon is at
        ''' index 0 and PriorityCode at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                ' If element 1 is Nothing, the String cast returns Nothing rather than an empty
                ' string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBuyNowCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetBuyNowCoupon has the same two-string layout as the other coupon calls, so code
        ''' handling one coupon result can read any of the three the same way.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For QueryCoupon, element 0 is a Boolean return value and element 1 is a RequestCoupon.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The Boolean is stored boxed as an Object and unboxed here. In Visual Basic,
                ' converting a Nothing element to Boolean gives False rather than throwing, so a
                ' missing value reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RequestCoupon() As RequestCoupon
            Get
                Me.RaiseExceptionIfNecessary
                ' For example, results = {True, r} gives Result = True and RequestCoupon = r,
                ' while results = {Nothing, r} gives Result = False and still returns r.
                ' RequestCoupon is not cleared when Result is False.
                Return CType(Me.results(1),RequestCoupon)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatisticRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetStatisticRecord pairs a Boolean at index 0 with a Statistic object at index 1, read
        ''' independently of each other.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Statistic() As Statistic
            Get
                Me.RaiseExceptionIfNecessary
                ' Statistic is returned even when Result is False. Whether it is filled in that
                ' case depends on what the service sent, so callers should test Result and check
                ' for Nothing.
                Return CType(Me.results(1),Statistic)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetExceptionMessegeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For GetExceptionMessege, index 0 is a Boolean and index 1 is a message string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Message() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Message is cast to String without any check of Result. A Nothing element gives
                ' Nothing, and a non-string element throws InvalidCastException.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetConfigurationData_CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The single result is an EzConfiguration object at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As EzConfiguration
            Get
                Me.RaiseExceptionIfNecessary
                ' After a successful call, a reply without a configuration reads as Nothing here,
                ' so callers must handle Nothing as well as the exceptions for failure or
                ' cancellation.
                Return CType(Me.results(0),EzConfiguration)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCouponsInfoPathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The single result is a string at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A missing string comes back as Nothing, which callers must tell apart from an
                ' empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadCouponsValueCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' LoadCouponsValue returns an array of OemAccount at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property OemAccounts() As OemAccount()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast succeeds only if element 0 is an OemAccount array, and it returns the
                ' same array instance. Callers should allow for both Nothing and a zero-length
                ' array.
                Return CType(Me.results(0),OemAccount())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryCoupon_ACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' QueryCoupon_A returns only a Boolean at index 0. Unlike QueryCoupon, it has no
        ''' RequestCoupon at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As with the other Boolean results, a Nothing element reads as False, so False
                ' may mean either a negative answer or no value at all.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
