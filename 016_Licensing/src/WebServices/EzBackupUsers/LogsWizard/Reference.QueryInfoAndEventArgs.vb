' Holds the XML data shapes and completion-event arguments for a SOAP client of the EzBackupUsers
' service. The data classes are plain property bags that XmlSerializer fills from SOAP messages
' and writes back to them, each public property becoming an element of the same name in the
' service's XML namespace. Each event-argument class gets the raw results array of a finished
' asynchronous call, with its error, cancel flag and caller state, through a Friend constructor.
' Every typed property first rethrows a failure or cancellation and then casts one fixed slot of
' that array: slot 0 for the first value, slot 1 for the second.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    ''' <summary>
    ''' Query record exchanged with the service. XmlTypeAttribute binds it to the service's XML
    ''' namespace, so elements written in any other namespace are not read back into these
    ''' properties. XmlSerializer can round-trip each member because each one has a public
    ''' read/write property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class WebQueryUserInfo
        Inherits Object
        
        ''' <summary>
        ''' Serialized as an element named status in lower case. XML names are case-sensitive, so
        ''' renaming the property to Status would stop the service's value from being read into it.
        ''' </summary>
        Private statusField As Boolean
        
        Private typeField As QueryType
        
        ''' <summary>
        ''' A String member left Nothing is left out of the outgoing XML. An element missing from a
        ''' response leaves the matching property Nothing.
        ''' </summary>
        Private userIDField As String
        
        Private licenseIDField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' The nested objects below are written as child elements. Any of them left Nothing is left
        ''' out, so the service gets no element for it rather than an empty one.
        ''' </summary>
        Private maintenenceInfoField As MaintenenceInfo
        
        Private messagesInfoField As MessagesDetails
        
        Private ezUpdatesInfoField As EzUpdatesInfo
        
        Private userInfoField As RegistrationInfo
        
        ''' <summary>
        ''' Integer and Boolean members are value types and are always written. A new instance sends
        ''' status False and Authentication 0, so the receiver cannot tell an unset value from a
        ''' real 0 or False.
        ''' </summary>
        Private authenticationField As Integer
        
        ''' <summary>
        ''' Like every property in these data classes, the accessors store and return the field with
        ''' no checks. Whatever the deserializer produces, including Nothing for reference-typed
        ''' members, lands here unchanged.
        ''' </summary>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property Type() As QueryType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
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
        
        Public Property LicenseID() As String
            Get
                Return Me.licenseIDField
            End Get
            Set
                Me.licenseIDField = value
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
        
        Public Property MaintenenceInfo() As MaintenenceInfo
            Get
                Return Me.maintenenceInfoField
            End Get
            Set
                Me.maintenenceInfoField = value
            End Set
        End Property
        
        Public Property MessagesInfo() As MessagesDetails
            Get
                Return Me.messagesInfoField
            End Get
            Set
                Me.messagesInfoField = value
            End Set
        End Property
        
        Public Property EzUpdatesInfo() As EzUpdatesInfo
            Get
                Return Me.ezUpdatesInfoField
            End Get
            Set
                Me.ezUpdatesInfoField = value
            End Set
        End Property
        
        Public Property UserInfo() As RegistrationInfo
            Get
                Return Me.userInfoField
            End Get
            Set
                Me.userInfoField = value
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
    End Class
    
    ''' <summary>
    ''' Maintenance state carried inside WebQueryUserInfo. Valid and ExperaionDate are value types,
    ''' so both are always present in the XML. A new instance reports Valid False and an
    ''' ExperaionDate of Date.MinValue until something fills them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class MaintenenceInfo
        Inherits Object
        
        Private validField As Boolean
        
        Private requestField As MaintenenceOptions
        
        Private experaionDateField As Date
        
        Public Property Valid() As Boolean
            Get
                Return Me.validField
            End Get
            Set
                Me.validField = value
            End Set
        End Property
        
        Public Property Request() As MaintenenceOptions
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date can never be Nothing, so an ExperaionDate nobody set is sent as Date.MinValue
        ''' rather than left out.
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
    
    ''' <summary>
    ''' Describes an uninstall: the product's OEM, LicenseType, Build and Version, a survey flag and
    ''' text, a contact address and a statistics file path. DaysToUnInstall and Survey are value
    ''' types and always serialized, so a new instance sends 0 and False. The String members are
    ''' left out while they are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class UnInstallPackage
        Inherits Object
        
        Private oEMField As String
        
        Private licenseTypeField As LisenceScheme
        
        Private buildField As String
        
        Private versionField As String
        
        Private surveyField As Boolean
        
        Private surveyInfoField As String
        
        Private emailField As String
        
        Private statisticFilePathField As String
        
        Private daysToUnInstallField As Integer
        
        ''' <summary>
        ''' The element name is OEM, taken from the property name and not from the field oEMField.
        ''' </summary>
        Public Property OEM() As String
            Get
                Return Me.oEMField
            End Get
            Set
                Me.oEMField = value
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
        
        ''' <summary>
        ''' Survey and SurveyInfo are independent here: nothing ties them together, so a caller can
        ''' send Survey True with SurveyInfo Nothing, or the reverse.
        ''' </summary>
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
        
        ''' <summary>
        ''' Written as the element email, in lower case, unlike the capitalized names around it.
        ''' </summary>
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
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
        
        ''' <summary>
        ''' An Integer with no range check. Negative or zero values are stored and sent as given.
        ''' </summary>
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
    ''' Wraps the single string Verstion, serialized under that exact spelling. An instance whose
    ''' Verstion is Nothing serializes as an empty RecoveryCD element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Class RecoveryCD
        Inherits Object
        
        Private verstionField As String
        
        Public Property Verstion() As String
            Get
                Return Me.verstionField
            End Get
            Set
                Me.verstionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the asynchronous Notification call, handed to completion handlers. Notify is the
    ''' only accessor and reads slot 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NotificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values of the finished call. The array is kept by reference and read only through
        ''' the typed properties.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly builds these arguments. The base constructor
        ''' keeps the error, cancel flag and user state that RaiseExceptionIfNecessary and UserState
        ''' later use.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Notify() As WebNotification
            Get
                ' Runs before the slot is read. It throws a TargetInvocationException wrapping
                ' Error if the call failed, or an InvalidOperationException if it was cancelled.
                ' Handlers should check Error and Cancelled first: reading Notify after a
                ' timed-out call throws rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to Nothing. An object of any other type raises
                ' InvalidCastException.
                Return CType(Me.results(0),WebNotification)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast pattern as Notify. The WebQueryUserInfo in slot 0 is whatever was
        ''' deserialized from the response, so its nested members can be Nothing wherever no element
        ''' arrived.
        ''' </summary>
        Public ReadOnly Property Query() As WebQueryUserInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WebQueryUserInfo)
            End Get
        End Property
    End Class
    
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
        
        ''' <summary>
        ''' Typed only as Object, so slot 0 is returned without any conversion and the caller must
        ''' cast it.
        ''' </summary>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return Me.results(0)
            End Get
        End Property
    End Class
    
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
        
        ''' <summary>
        ''' Also untyped. Like every accessor in this file, it throws when read on a failed or
        ''' cancelled call.
        ''' </summary>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUninatalltCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The call yields two strings: slot 0 is read as Coupon and slot 1 as PriorityCode. With a
        ''' results array of {coupon, code}, Coupon returns the first and PriorityCode the second.
        ''' Each accessor runs its own failure check, so reading either one after an error throws.
        ''' </summary>
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-slot layout as GetUninatalltCouponCompletedEventArgs. Each accessor's index has to
    ''' stay matched to the order in which the call returns its values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPromotionCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A third class with the Coupon and PriorityCode layout. The three are separate types, so a
    ''' handler written for one event cannot take another event's arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBuyNowCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Coupon() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property PriorityCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType of a Nothing slot to Boolean gives False, so a missing value reads as False rather
        ''' than throwing.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Second value of the call, from slot 1. The two slots are cast independently, so nothing
        ''' here ties RequestCoupon to the value of Result.
        ''' </summary>
        Public ReadOnly Property RequestCoupon() As RequestCoupon
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),RequestCoupon)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatisticRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Boolean in slot 0 and a Statistic record in slot 1, read the same way as the
        ''' QueryCoupon pair.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property Statistic() As Statistic
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Statistic)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetExceptionMessegeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' String from slot 1, next to the Boolean in slot 0. It reads as Nothing when the slot is
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Message() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetConfigurationData_CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Slot 0 cast to EzConfiguration. A Nothing slot gives Nothing rather than an empty
        ''' configuration.
        ''' </summary>
        Public ReadOnly Property Result() As EzConfiguration
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EzConfiguration)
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
        
        ''' <summary>
        ''' Plain String in slot 0, returned as is. A missing value comes back as Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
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
        
        ''' <summary>
        ''' Casts slot 0 to an OemAccount array. A missing array gives Nothing, not an empty array,
        ''' so callers must test for Nothing before looping.
        ''' </summary>
        Public ReadOnly Property OemAccounts() As OemAccount()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OemAccount())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Notification_Test_OnlyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same slot and type as NotificationCompletedEventArgs.Notify, but a distinct class, so
        ''' handlers for the two events are not interchangeable.
        ''' </summary>
        Public ReadOnly Property Notify() As WebNotification
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WebNotification)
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
        
        ''' <summary>
        ''' Only slot 0 is exposed. Unlike QueryCouponCompletedEventArgs there is no RequestCoupon
        ''' accessor, so any second value in the array is never read.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
