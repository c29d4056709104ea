' Wraps a remote SOAP service so each remote operation can be called either blocking or
' asynchronously. The blocking form passes its arguments to Invoke and unpacks the reply array.
' The two Async overloads pass the same arguments to InvokeAsync and report back through a
' matching Completed event. The short overload forwards a Nothing user state. The long one creates
' the completion callback once and caches it in a per-operation field, and the private handler
' repackages the base class's InvokeCompletedEventArgs for the event. The endpoint is read from
' settings at construction, and the shadowed Url and UseDefaultCredentials properties share one
' flag that decides whether default credentials follow endpoint changes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    ''' <summary>
    ''' The binding attribute ties every SoapDocumentMethod below to the binding named
    ''' EzBackupUsersSoap in the given namespace, so each method's request and response namespaces
    ''' must match the service's description. DebuggerStepThrough makes the debugger step over these
    ''' members rather than into them, so breakpoints are needed to stop inside them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzBackupUsersSoap", [Namespace]:="http://vendor.example/webservices/EzBackupUsers")>  _
    Public Class EzBackupUsers
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field caches the delegate for one operation's completion
        ''' handler. It is Nothing until the first call to that operation's long Async overload,
        ''' which fills it, and it is reused for every later call. One delegate object therefore
        ''' serves all outstanding calls of that operation, and the user state is what tells those
        ''' calls apart.
        ''' </summary>
        Private NotificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private QueryInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecoveryCdDownLoad_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notification_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Query_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Activation_Sql_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Activation_Old_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Unlike most caches here, the handler this field points to passes the reply on as typed
        ''' event args, because GetAccessDataBase returns a value.
        ''' </summary>
        Private GetAccessDataBaseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecoveryCdCreation_testOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegistertionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetActivationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnInstallOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUninatalltCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPromotionCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBuyNowCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private QueryCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnInstallRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogExceptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatisticRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetExceptionMessegeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The name keeps the trailing underscore of the operation GetConfigurationData_, so the
        ''' underscore sits just before OperationCompleted.
        ''' </summary>
        Private GetConfigurationData_OperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnInstallRegistration_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Exception_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateInsertUserInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NewDownLoadRegisterationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateFiledOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmailNotificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotifyEmailToBrireliaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendRequesFeatureEmailToSOLROTIAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendGrantedFeatureEmailToUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendAttachmentEmailToBrireliaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersionNotification_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendRequesFeatureEmailToSOLROTIA_TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCouponsInfoPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadCouponsValueOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last of the per-operation caches; adding an operation means adding a field
        ''' like it, an event, the three call methods and a handler.
        ''' </summary>
        Private QueryCoupon_AOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by the caller (True) or switched on
        ''' automatically for a local endpoint (False). The Url setter only ever resets credentials
        ''' in the False case. Its initial value is the Boolean default, False, until the
        ''' constructor assigns it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Runs the base SoapHttpClientProtocol setup before Url is assigned, because the
            ' shadowed Url setter below reads MyBase.Url and MyBase.UseDefaultCredentials.
            MyBase.New
            ' Assigns through the shadowed setter, so the credential check runs even here. The
            ' value is the application settings entry, so moving the client to another endpoint
            ' for a deployment means changing that setting, not this code.
            Me.Url = Global.Licensing.My.MySettings.Default.Licensing_Web_Services_EzBackupUsers
            ' Example: an endpoint with host localhost and port 8080 passes the test (8080 ≥ 1024)
            ' and takes this branch. localhost with no explicit port uses the http default of 80
            ' and goes to the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed property also sets the explicit flag to True as a
                ' side effect, which is why the next line has to come after this one.
                Me.UseDefaultCredentials = true
                ' Marks the credential choice as automatic, so a later Url change to a non-local
                ' endpoint may turn default credentials off again. Swapping this line with the
                ' previous one would leave the flag True and keep the credentials on for every
                ' later endpoint.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the base class's credential setting is left as it is
                ' and treated as the caller's choice. Later Url changes then never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base Url. The credential logic therefore runs only
        ''' when the property is reached through a reference typed as this class; code holding a
        ''' SoapHttpClientProtocol reference sets the base Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, default
                ' credentials were switched on automatically rather than by the caller, and the
                ' new endpoint is not local. Example: after construction with localhost on port
                ' 8080, assigning a remote host makes this True and credentials go off. Assigning
                ' localhost on port 9090 makes the last test False, so they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through the shadowed property would record this automatic reset as if the
                    ' caller had chosen it.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old value has to be tested before it is overwritten, which is why the
                ' assignment comes last. IsLocalFileSystemWebService is also evaluated on the new
                ' value first, so a malformed Url can throw before anything changes.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by a caller, True or False, is recorded as an explicit
        ''' choice that the Url setter must respect.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Stores the value in the base class, which is what actually decides whether
                ' requests carry the process's default credentials.
                MyBase.UseDefaultCredentials = value
                ' Once this is True, the Url setter leaves credentials alone for every endpoint
                ' assigned afterwards; nothing in this class sets it back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event NotificationCompleted As NotificationCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryInfoCompleted As QueryInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event RecoveryCdDownLoad_TestCompleted As RecoveryCdDownLoad_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event Notification_TestCompleted As Notification_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event Query_TestCompleted As Query_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event Activation_Sql_TestCompleted As Activation_Sql_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event Activation_Old_TestCompleted As Activation_Old_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAccessDataBaseCompleted As GetAccessDataBaseCompletedEventHandler
        
        '''<remarks/>
        Public Event RecoveryCdCreation_testCompleted As RecoveryCdCreation_testCompletedEventHandler
        
        '''<remarks/>
        Public Event RegistertionCompleted As RegistertionCompletedEventHandler
        
        '''<remarks/>
        Public Event SetActivationCompleted As SetActivationCompletedEventHandler
        
        '''<remarks/>
        Public Event UnInstallCompleted As UnInstallCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUninatalltCouponCompleted As GetUninatalltCouponCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPromotionCouponCompleted As GetPromotionCouponCompletedEventHandler
        
        '''<remarks/>
        Public Event GetBuyNowCouponCompleted As GetBuyNowCouponCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryCouponCompleted As QueryCouponCompletedEventHandler
        
        '''<remarks/>
        Public Event UnInstallRegistrationCompleted As UnInstallRegistrationCompletedEventHandler
        
        '''<remarks/>
        Public Event LogExceptionCompleted As LogExceptionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatisticRecordCompleted As GetStatisticRecordCompletedEventHandler
        
        '''<remarks/>
        Public Event GetExceptionMessegeCompleted As GetExceptionMessegeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetConfigurationData_Completed As GetConfigurationData_CompletedEventHandler
        
        '''<remarks/>
        Public Event UnInstallRegistration_TestCompleted As UnInstallRegistration_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event Exception_TestCompleted As Exception_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateInsertUserInfoCompleted As UpdateInsertUserInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event NewDownLoadRegisterationCompleted As NewDownLoadRegisterationCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateFiledCompleted As UpdateFiledCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterCustomerCompleted As RegisterCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event SendEmailNotificationCompleted As SendEmailNotificationCompletedEventHandler
        
        '''<remarks/>
        Public Event SendNotifyEmailToBrireliaCompleted As SendNotifyEmailToBrireliaCompletedEventHandler
        
        '''<remarks/>
        Public Event SendRequesFeatureEmailToSOLROTIACompleted As SendRequesFeatureEmailToSOLROTIACompletedEventHandler
        
        '''<remarks/>
        Public Event SendGrantedFeatureEmailToUserCompleted As SendGrantedFeatureEmailToUserCompletedEventHandler
        
        '''<remarks/>
        Public Event SendAttachmentEmailToBrireliaCompleted As SendAttachmentEmailToBrireliaCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionNotification_TestCompleted As VersionNotification_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event SendRequesFeatureEmailToSOLROTIA_TestCompleted As SendRequesFeatureEmailToSOLROTIA_TestCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCouponsInfoPathCompleted As GetCouponsInfoPathCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadCouponsValueCompleted As LoadCouponsValueCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryCoupon_ACompleted As QueryCoupon_ACompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Notification", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Notification(ByRef Notify As WebNotification)
            ' Notify travels both ways. Invoke serializes the argument array in parameter order
            ' and returns the reply values. Because this operation has no return value, results(0)
            ' is the updated ByRef argument. A SOAP fault or transport failure surfaces as an
            ' exception from Invoke, and Notify then keeps its old value, because the next line
            ' never runs.
            Dim results() As Object = Me.Invoke("Notification", New Object() {Notify})
            ' The caller's variable is pointed at the object read from the reply, so other
            ' variables still holding the object that was sent do not see the server's changes.
            Notify = CType(results(0),WebNotification)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NotificationAsync(ByVal Notify As WebNotification)
            ' Starts the call with Nothing as user state. A handler then cannot tell concurrent
            ' Notification calls apart, and CancelAsync has no distinct object to pick out this
            ' call.
            Me.NotificationAsync(Notify, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NotificationAsync(ByVal Notify As WebNotification, ByVal userState As Object)
            ' Builds the completion delegate only on the first asynchronous Notification call.
            ' Every later call reuses the cached one.
            If (Me.NotificationOperationCompleted Is Nothing) Then
                Me.NotificationOperationCompleted = AddressOf Me.OnNotificationOperationCompleted
            End If
            ' Only the ByVal copy of Notify is sent, and this method returns before the reply
            ' arrives. The server's version is delivered only through NotificationCompleted,
            ' inside event args built from the Results array. A failure is reported through the
            ' event's Error property rather than thrown here.
            Me.InvokeAsync("Notification", New Object() {Notify}, Me.NotificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when the call finishes, with an InvokeCompletedEventArgs typed
        ''' as Object. The base class posts it through the synchronization context captured when the
        ''' call started, so a caller on a UI thread is called back on that thread.
        ''' </summary>
        Private Sub OnNotificationOperationCompleted(ByVal arg As Object)
            ' NotificationCompletedEvent is the hidden field Visual Basic creates behind the
            ' event. Testing it skips building event args when nobody has subscribed, and in that
            ' case the reply is simply dropped.
            If (Not (Me.NotificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array together with Error, Cancelled and the user state.
                ' The reply object sits at index 0 of Results, the same place the synchronous
                ' method reads it from.
                RaiseEvent NotificationCompleted(Me, New NotificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/QueryInfo", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub QueryInfo(ByRef Query As WebQueryUserInfo)
            ' Same round trip as Notification: Query fills the single argument slot, and the
            ' server's filled-in version comes back in results(0) and replaces the caller's Query.
            Dim results() As Object = Me.Invoke("QueryInfo", New Object() {Query})
            Query = CType(results(0),WebQueryUserInfo)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryInfoAsync(ByVal Query As WebQueryUserInfo)
            ' Because Query is ByVal in both Async overloads, the caller's variable is never
            ' updated; the reply has to be read from the QueryInfoCompleted args.
            Me.QueryInfoAsync(Query, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryInfoAsync(ByVal Query As WebQueryUserInfo, ByVal userState As Object)
            ' The handler delegate is created on first use and kept for every later QueryInfo
            ' call.
            If (Me.QueryInfoOperationCompleted Is Nothing) Then
                Me.QueryInfoOperationCompleted = AddressOf Me.OnQueryInfoOperationCompleted
            End If
            ' The array holds exactly one element, matching the one parameter of the synchronous
            ' QueryInfo, which supplies the element names used for the request.
            Me.InvokeAsync("QueryInfo", New Object() {Query}, Me.QueryInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryInfoOperationCompleted(ByVal arg As Object)
            ' With no subscriber to QueryInfoCompleted, the finished call, including any error it
            ' carries, goes unreported.
            If (Not (Me.QueryInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over untouched, so handlers find the returned WebQueryUserInfo
                ' at index 0, as the synchronous method does.
                RaiseEvent QueryInfoCompleted(Me, New QueryInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/RecoveryCdDownLoad_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RecoveryCdDownLoad_Test()
            ' New Object(-1) {} is an empty array (upper bound -1, zero elements), so the request
            ' carries no parameters. The reply body is discarded, and only an exception signals
            ' failure.
            Me.Invoke("RecoveryCdDownLoad_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoveryCdDownLoad_TestAsync()
            ' Delegates to the long overload with Nothing as the user state.
            Me.RecoveryCdDownLoad_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoveryCdDownLoad_TestAsync(ByVal userState As Object)
            ' Creates the RecoveryCdDownLoad_Test completion delegate once and caches it in its
            ' field.
            If (Me.RecoveryCdDownLoad_TestOperationCompleted Is Nothing) Then
                Me.RecoveryCdDownLoad_TestOperationCompleted = AddressOf Me.OnRecoveryCdDownLoad_TestOperationCompleted
            End If
            ' Sends the same empty argument array as the synchronous call; completion is reported
            ' only through RecoveryCdDownLoad_TestCompleted.
            Me.InvokeAsync("RecoveryCdDownLoad_Test", New Object(-1) {}, Me.RecoveryCdDownLoad_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecoveryCdDownLoad_TestOperationCompleted(ByVal arg As Object)
            ' The event is skipped entirely when no handler is attached.
            If (Not (Me.RecoveryCdDownLoad_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation returns nothing, so handlers get plain AsyncCompletedEventArgs
                ' carrying only Error, Cancelled and UserState; Results is not passed on.
                RaiseEvent RecoveryCdDownLoad_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Notification_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Notification_Test()
            ' Sends no parameters and ignores the reply body. A call that returns normally means
            ' the service answered without a fault.
            Me.Invoke("Notification_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notification_TestAsync()
            ' Short form with no user state, forwarding to the long overload.
            Me.Notification_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notification_TestAsync(ByVal userState As Object)
            ' The Notification_Test callback cache is filled on the first asynchronous call.
            If (Me.Notification_TestOperationCompleted Is Nothing) Then
                Me.Notification_TestOperationCompleted = AddressOf Me.OnNotification_TestOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through Notification_TestCompleted.
            Me.InvokeAsync("Notification_Test", New Object(-1) {}, Me.Notification_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotification_TestOperationCompleted(ByVal arg As Object)
            ' Raises nothing when there are no subscribers.
            If (Not (Me.Notification_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No reply values exist for this operation, so the args carry only the error,
                ' cancellation flag and user state.
                RaiseEvent Notification_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Query_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Query_Test()
            ' Parameterless void call: an empty argument array goes out and nothing is read back.
            Me.Invoke("Query_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Query_TestAsync()
            ' Forwards with a Nothing user state.
            Me.Query_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Query_TestAsync(ByVal userState As Object)
            ' The delegate for OnQuery_TestOperationCompleted is built once and reused.
            If (Me.Query_TestOperationCompleted Is Nothing) Then
                Me.Query_TestOperationCompleted = AddressOf Me.OnQuery_TestOperationCompleted
            End If
            ' Starts Query_Test without blocking; the completion handler runs when the base class
            ' finishes it.
            Me.InvokeAsync("Query_Test", New Object(-1) {}, Me.Query_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnQuery_TestOperationCompleted(ByVal arg As Object)
            ' Checks the hidden event field so no args are allocated without a listener.
            If (Not (Me.Query_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps only Error, Cancelled and UserState, because Query_Test yields no values.
                RaiseEvent Query_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Activation_Sql_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Activation_Sql_Test()
            ' Parameterless void call to Activation_Sql_Test; failures arrive as exceptions from
            ' Invoke.
            Me.Invoke("Activation_Sql_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Activation_Sql_TestAsync()
            ' Forwards with a Nothing user state.
            Me.Activation_Sql_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Activation_Sql_TestAsync(ByVal userState As Object)
            ' Caches the Activation_Sql_Test completion delegate on first use.
            If (Me.Activation_Sql_TestOperationCompleted Is Nothing) Then
                Me.Activation_Sql_TestOperationCompleted = AddressOf Me.OnActivation_Sql_TestOperationCompleted
            End If
            ' An empty argument array, as in the synchronous form.
            Me.InvokeAsync("Activation_Sql_Test", New Object(-1) {}, Me.Activation_Sql_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivation_Sql_TestOperationCompleted(ByVal arg As Object)
            ' Returns without raising when nobody listens to Activation_Sql_TestCompleted.
            If (Not (Me.Activation_Sql_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so plain AsyncCompletedEventArgs are enough.
                RaiseEvent Activation_Sql_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Activation_Old_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Activation_Old_Test()
            ' Parameterless void call to Activation_Old_Test.
            Me.Invoke("Activation_Old_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Activation_Old_TestAsync()
            ' Forwards with a Nothing user state.
            Me.Activation_Old_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Activation_Old_TestAsync(ByVal userState As Object)
            ' The Activation_Old_Test callback is created once per proxy instance.
            If (Me.Activation_Old_TestOperationCompleted Is Nothing) Then
                Me.Activation_Old_TestOperationCompleted = AddressOf Me.OnActivation_Old_TestOperationCompleted
            End If
            ' Asynchronous counterpart of the call above, with the same empty arguments.
            Me.InvokeAsync("Activation_Old_Test", New Object(-1) {}, Me.Activation_Old_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivation_Old_TestOperationCompleted(ByVal arg As Object)
            ' Skips the event when it has no handlers.
            If (Not (Me.Activation_Old_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries no results, only error, cancellation and state.
                RaiseEvent Activation_Old_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetAccessDataBase", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccessDataBase() As Object
            ' No arguments, and the single return value is at results(0). It is returned as Object
            ' without conversion, so its runtime type is whatever the XML serializer produced for
            ' the reply element, and callers must check or cast it themselves.
            Dim results() As Object = Me.Invoke("GetAccessDataBase", New Object(-1) {})
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAccessDataBaseAsync()
            ' Forwards with a Nothing user state.
            Me.GetAccessDataBaseAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAccessDataBaseAsync(ByVal userState As Object)
            ' Caches the GetAccessDataBase completion delegate.
            If (Me.GetAccessDataBaseOperationCompleted Is Nothing) Then
                Me.GetAccessDataBaseOperationCompleted = AddressOf Me.OnGetAccessDataBaseOperationCompleted
            End If
            ' The returned Object reaches callers only through GetAccessDataBaseCompleted.
            Me.InvokeAsync("GetAccessDataBase", New Object(-1) {}, Me.GetAccessDataBaseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccessDataBaseOperationCompleted(ByVal arg As Object)
            ' Without subscribers the returned value is discarded.
            If (Not (Me.GetAccessDataBaseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the void operations, this passes Results on, so the typed args can expose
                ' the returned Object at index 0.
                RaiseEvent GetAccessDataBaseCompleted(Me, New GetAccessDataBaseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/RecoveryCdCreation_test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RecoveryCdCreation_test()
            ' Parameterless void call to RecoveryCdCreation_test; note the lowercase t, which is
            ' part of the SOAP action and must match the service.
            Me.Invoke("RecoveryCdCreation_test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoveryCdCreation_testAsync()
            ' Forwards with a Nothing user state.
            Me.RecoveryCdCreation_testAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoveryCdCreation_testAsync(ByVal userState As Object)
            ' First asynchronous call fills the RecoveryCdCreation_test callback cache.
            If (Me.RecoveryCdCreation_testOperationCompleted Is Nothing) Then
                Me.RecoveryCdCreation_testOperationCompleted = AddressOf Me.OnRecoveryCdCreation_testOperationCompleted
            End If
            ' Same empty argument list as the synchronous call.
            Me.InvokeAsync("RecoveryCdCreation_test", New Object(-1) {}, Me.RecoveryCdCreation_testOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecoveryCdCreation_testOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when the event has no handlers.
            If (Not (Me.RecoveryCdCreation_testCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation: only Error, Cancelled and UserState reach the handler.
                RaiseEvent RecoveryCdCreation_testCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Registertion", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registertion(ByVal firstName As String, ByVal lastName As String, ByVal UserEmail As String, ByVal OriginalEmail As String, ByVal Version As String, ByVal LicenseType As LicenseType) As Object
            ' Six arguments go in this fixed order: first name, last name, user e-mail, original
            ' e-mail, version, license type. The array is matched by position to this method's
            ' parameters, whose names become the request elements. The LicenseType enum is written
            ' by member name, and the Object result is returned unconverted from index 0.
            Dim results() As Object = Me.Invoke("Registertion", New Object() {firstName, lastName, UserEmail, OriginalEmail, Version, LicenseType})
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegistertionAsync(ByVal firstName As String, ByVal lastName As String, ByVal UserEmail As String, ByVal OriginalEmail As String, ByVal Version As String, ByVal LicenseType As LicenseType)
            ' Forwards all six registration values with a Nothing user state.
            Me.RegistertionAsync(firstName, lastName, UserEmail, OriginalEmail, Version, LicenseType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegistertionAsync(ByVal firstName As String, ByVal lastName As String, ByVal UserEmail As String, ByVal OriginalEmail As String, ByVal Version As String, ByVal LicenseType As LicenseType, ByVal userState As Object)
            ' The Registertion completion delegate is created on the first asynchronous call.
            If (Me.RegistertionOperationCompleted Is Nothing) Then
                Me.RegistertionOperationCompleted = AddressOf Me.OnRegistertionOperationCompleted
            End If
            ' The argument order must stay identical to the synchronous call, or values land in
            ' the wrong request elements.
            Me.InvokeAsync("Registertion", New Object() {firstName, lastName, UserEmail, OriginalEmail, Version, LicenseType}, Me.RegistertionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistertionOperationCompleted(ByVal arg As Object)
            ' A missing subscriber means the returned Object is never seen.
            If (Not (Me.RegistertionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RegistertionCompletedEventArgs receives Results, so handlers can read the Object
                ' returned at index 0.
                RaiseEvent RegistertionCompleted(Me, New RegistertionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SetActivation", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetActivation(ByVal UserID As String, ByVal LicenseCode As String, ByVal UserPassword As String, ByVal LicenseType As LicenseType, ByVal UserName As String, ByVal MachineName As String, ByVal maintenanceDate As Date, ByVal MaintenancStatus As Boolean)
            ' Eight arguments and no return value. maintenanceDate is written as an XML dateTime,
            ' so its Kind decides whether a time zone offset is sent: Local adds the machine's
            ' offset, Utc adds Z, and Unspecified adds none.
            Me.Invoke("SetActivation", New Object() {UserID, LicenseCode, UserPassword, LicenseType, UserName, MachineName, maintenanceDate, MaintenancStatus})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetActivationAsync(ByVal UserID As String, ByVal LicenseCode As String, ByVal UserPassword As String, ByVal LicenseType As LicenseType, ByVal UserName As String, ByVal MachineName As String, ByVal maintenanceDate As Date, ByVal MaintenancStatus As Boolean)
            ' Forwards the eight activation values with a Nothing user state.
            Me.SetActivationAsync(UserID, LicenseCode, UserPassword, LicenseType, UserName, MachineName, maintenanceDate, MaintenancStatus, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetActivationAsync(ByVal UserID As String, ByVal LicenseCode As String, ByVal UserPassword As String, ByVal LicenseType As LicenseType, ByVal UserName As String, ByVal MachineName As String, ByVal maintenanceDate As Date, ByVal MaintenancStatus As Boolean, ByVal userState As Object)
            ' Caches the SetActivation completion delegate.
            If (Me.SetActivationOperationCompleted Is Nothing) Then
                Me.SetActivationOperationCompleted = AddressOf Me.OnSetActivationOperationCompleted
            End If
            ' Same eight values in the same order as the synchronous call; success or failure is
            ' known only once SetActivationCompleted fires.
            Me.InvokeAsync("SetActivation", New Object() {UserID, LicenseCode, UserPassword, LicenseType, UserName, MachineName, maintenanceDate, MaintenancStatus}, Me.SetActivationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetActivationOperationCompleted(ByVal arg As Object)
            ' Without a handler, a failed activation call goes unnoticed.
            If (Not (Me.SetActivationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so the handler checks Error to learn whether the call succeeded.
                RaiseEvent SetActivationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/UnInstall", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UnInstall(ByVal UserID As String)
            ' Sends the single UserID string and expects no reply value.
            Me.Invoke("UnInstall", New Object() {UserID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallAsync(ByVal UserID As String)
            ' Forwards UserID with a Nothing user state.
            Me.UnInstallAsync(UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallAsync(ByVal UserID As String, ByVal userState As Object)
            ' The UnInstall delegate is created once and reused.
            If (Me.UnInstallOperationCompleted Is Nothing) Then
                Me.UnInstallOperationCompleted = AddressOf Me.OnUnInstallOperationCompleted
            End If
            ' Returns immediately; UnInstallCompleted reports the outcome.
            Me.InvokeAsync("UnInstall", New Object() {UserID}, Me.UnInstallOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnInstallOperationCompleted(ByVal arg As Object)
            ' Skipped when nothing has subscribed.
            If (Not (Me.UnInstallCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries no results, because UnInstall returns nothing.
                RaiseEvent UnInstallCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetUninatalltCoupon", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub GetUninatalltCoupon(ByVal LicensePrefix As String, ByRef Coupon As String, ByRef PriorityCode As String)
            ' LicensePrefix is input only, while Coupon and PriorityCode are ByRef. The reply
            ' array therefore holds just the two ByRef values, with no return value ahead of them:
            ' index 0 is Coupon and index 1 is PriorityCode. The current values of both are sent
            ' along with the prefix.
            Dim results() As Object = Me.Invoke("GetUninatalltCoupon", New Object() {LicensePrefix, Coupon, PriorityCode})
            ' Overwrites whatever the caller passed in; a missing reply value leaves Nothing in
            ' the variable.
            Coupon = CType(results(0),String)
            ' Index 1 is PriorityCode because it is the second ByRef parameter, following Coupon.
            PriorityCode = CType(results(1),String)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUninatalltCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String)
            ' The Async forms take Coupon and PriorityCode ByVal, so the new values must be read
            ' from the completed event args at indices 0 and 1, not from these parameters.
            Me.GetUninatalltCouponAsync(LicensePrefix, Coupon, PriorityCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUninatalltCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String, ByVal userState As Object)
            ' Caches the GetUninatalltCoupon completion delegate on first use.
            If (Me.GetUninatalltCouponOperationCompleted Is Nothing) Then
                Me.GetUninatalltCouponOperationCompleted = AddressOf Me.OnGetUninatalltCouponOperationCompleted
            End If
            ' Sends the prefix and both current values, in the same order as the synchronous call.
            Me.InvokeAsync("GetUninatalltCoupon", New Object() {LicensePrefix, Coupon, PriorityCode}, Me.GetUninatalltCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUninatalltCouponOperationCompleted(ByVal arg As Object)
            ' Without subscribers the returned coupon values are lost.
            If (Not (Me.GetUninatalltCouponCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results goes into the typed args, keeping Coupon at index 0 and PriorityCode at
                ' index 1.
                RaiseEvent GetUninatalltCouponCompleted(Me, New GetUninatalltCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetPromotionCoupon", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub GetPromotionCoupon(ByVal LicensePrefix As String, ByRef Coupon As String, ByRef PriorityCode As String)
            ' Same layout as GetUninatalltCoupon: one input prefix, and two ByRef strings sent and
            ' read back at indices 0 and 1. Only the SOAP action differs.
            Dim results() As Object = Me.Invoke("GetPromotionCoupon", New Object() {LicensePrefix, Coupon, PriorityCode})
            ' The server's coupon replaces the caller's value.
            Coupon = CType(results(0),String)
            ' PriorityCode comes second because it is the second ByRef parameter.
            PriorityCode = CType(results(1),String)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPromotionCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String)
            ' The ByVal Coupon and PriorityCode here are only sent; the replies come through
            ' GetPromotionCouponCompleted.
            Me.GetPromotionCouponAsync(LicensePrefix, Coupon, PriorityCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPromotionCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String, ByVal userState As Object)
            ' The GetPromotionCoupon delegate is built on the first asynchronous call.
            If (Me.GetPromotionCouponOperationCompleted Is Nothing) Then
                Me.GetPromotionCouponOperationCompleted = AddressOf Me.OnGetPromotionCouponOperationCompleted
            End If
            ' Argument order matches the synchronous method: prefix, coupon, priority code.
            Me.InvokeAsync("GetPromotionCoupon", New Object() {LicensePrefix, Coupon, PriorityCode}, Me.GetPromotionCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPromotionCouponOperationCompleted(ByVal arg As Object)
            ' The event is skipped with no listeners.
            If (Not (Me.GetPromotionCouponCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results so handlers can read both returned strings.
                RaiseEvent GetPromotionCouponCompleted(Me, New GetPromotionCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetBuyNowCoupon", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub GetBuyNowCoupon(ByVal LicensePrefix As String, ByRef Coupon As String, ByRef PriorityCode As String)
            ' Third operation with the prefix, coupon and priority-code layout; the two ByRef
            ' strings return at indices 0 and 1.
            Dim results() As Object = Me.Invoke("GetBuyNowCoupon", New Object() {LicensePrefix, Coupon, PriorityCode})
            ' The caller's Coupon is replaced by the server's value.
            Coupon = CType(results(0),String)
            ' The caller's PriorityCode is replaced from the second reply slot.
            PriorityCode = CType(results(1),String)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBuyNowCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String)
            ' The ByVal parameters are sent but never updated; read the replies from the event
            ' args.
            Me.GetBuyNowCouponAsync(LicensePrefix, Coupon, PriorityCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBuyNowCouponAsync(ByVal LicensePrefix As String, ByVal Coupon As String, ByVal PriorityCode As String, ByVal userState As Object)
            ' Caches the GetBuyNowCoupon completion delegate.
            If (Me.GetBuyNowCouponOperationCompleted Is Nothing) Then
                Me.GetBuyNowCouponOperationCompleted = AddressOf Me.OnGetBuyNowCouponOperationCompleted
            End If
            ' Sends prefix, coupon and priority code in that order.
            Me.InvokeAsync("GetBuyNowCoupon", New Object() {LicensePrefix, Coupon, PriorityCode}, Me.GetBuyNowCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBuyNowCouponOperationCompleted(ByVal arg As Object)
            ' Returns silently when no handler is attached.
            If (Not (Me.GetBuyNowCouponCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args built from Results expose the two returned strings.
                RaiseEvent GetBuyNowCouponCompleted(Me, New GetBuyNowCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/QueryCoupon", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QueryCoupon(ByRef RequestCoupon As RequestCoupon) As Boolean
            ' A function with one ByRef argument, so the reply array puts the Boolean return value
            ' first and the updated RequestCoupon second.
            Dim results() As Object = Me.Invoke("QueryCoupon", New Object() {RequestCoupon})
            ' Index 1, not 0, because index 0 holds the return value; reading index 0 here would
            ' try to turn a Boolean into a RequestCoupon.
            RequestCoupon = CType(results(1),RequestCoupon)
            ' CType unboxes the Boolean; if results(0) were Nothing, Visual Basic would convert it
            ' to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub QueryCouponAsync(ByVal RequestCoupon As RequestCoupon)
            ' RequestCoupon is ByVal here, so the updated object reaches callers only through
            ' QueryCouponCompleted.
            Me.QueryCouponAsync(RequestCoupon, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryCouponAsync(ByVal RequestCoupon As RequestCoupon, ByVal userState As Object)
            ' Caches the QueryCoupon completion delegate.
            If (Me.QueryCouponOperationCompleted Is Nothing) Then
                Me.QueryCouponOperationCompleted = AddressOf Me.OnQueryCouponOperationCompleted
            End If
            ' One-element argument array, as in the synchronous call.
            Me.InvokeAsync("QueryCoupon", New Object() {RequestCoupon}, Me.QueryCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryCouponOperationCompleted(ByVal arg As Object)
            ' No listeners means both the Boolean and the updated RequestCoupon are dropped.
            If (Not (Me.QueryCouponCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps the synchronous layout: the Boolean at index 0 and the
                ' RequestCoupon at index 1.
                RaiseEvent QueryCouponCompleted(Me, New QueryCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/UnInstallRegistration", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UnInstallRegistration(ByVal UnInstallInfo As UnInstallRegistration)
            ' Sends one UnInstallRegistration object and reads nothing back. The operation and the
            ' parameter type share the name UnInstallRegistration; in the signature it refers to
            ' the type.
            Me.Invoke("UnInstallRegistration", New Object() {UnInstallInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallRegistrationAsync(ByVal UnInstallInfo As UnInstallRegistration)
            ' Forwards the object with a Nothing user state.
            Me.UnInstallRegistrationAsync(UnInstallInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallRegistrationAsync(ByVal UnInstallInfo As UnInstallRegistration, ByVal userState As Object)
            ' The UnInstallRegistration callback is created once per proxy instance.
            If (Me.UnInstallRegistrationOperationCompleted Is Nothing) Then
                Me.UnInstallRegistrationOperationCompleted = AddressOf Me.OnUnInstallRegistrationOperationCompleted
            End If
            ' The object is serialized when the request is built, so changes made to it after this
            ' call returns may or may not be included.
            Me.InvokeAsync("UnInstallRegistration", New Object() {UnInstallInfo}, Me.UnInstallRegistrationOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnInstallRegistrationOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens.
            If (Not (Me.UnInstallRegistrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so no Results are passed on.
                RaiseEvent UnInstallRegistrationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/LogException", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogException(ByVal ExceptionInfo As ExceptionLoging)
            ' Sends one ExceptionLoging object and expects no reply value; if the service call
            ' itself fails, Invoke throws.
            Me.Invoke("LogException", New Object() {ExceptionInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogExceptionAsync(ByVal ExceptionInfo As ExceptionLoging)
            ' Forwards with a Nothing user state, returning without waiting for the service.
            Me.LogExceptionAsync(ExceptionInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogExceptionAsync(ByVal ExceptionInfo As ExceptionLoging, ByVal userState As Object)
            ' Caches the LogException completion delegate.
            If (Me.LogExceptionOperationCompleted Is Nothing) Then
                Me.LogExceptionOperationCompleted = AddressOf Me.OnLogExceptionOperationCompleted
            End If
            ' Hands the ExceptionLoging object to InvokeAsync; a failure shows up only in
            ' LogExceptionCompleted's Error.
            Me.InvokeAsync("LogException", New Object() {ExceptionInfo}, Me.LogExceptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogExceptionOperationCompleted(ByVal arg As Object)
            ' With no subscriber, a failed log call is silently dropped.
            If (Not (Me.LogExceptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only error, cancellation and state are reported.
                RaiseEvent LogExceptionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetStatisticRecord", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatisticRecord(ByVal StatistcFile As String, ByRef Statistic As Statistic) As Boolean
            ' StatistcFile is input only and Statistic is ByRef. The reply therefore has the
            ' Boolean result at index 0 and the filled Statistic at index 1. Statistic is also
            ' sent, so the caller's current object goes out with the request.
            Dim results() As Object = Me.Invoke("GetStatisticRecord", New Object() {StatistcFile, Statistic})
            ' Replaces the caller's Statistic with the server's version from index 1.
            Statistic = CType(results(1),Statistic)
            ' The Boolean result at index 0 is unboxed; Nothing would become False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStatisticRecordAsync(ByVal StatistcFile As String, ByVal Statistic As Statistic)
            ' Statistic is ByVal in the Async forms, so the updated object must be taken from the
            ' event args.
            Me.GetStatisticRecordAsync(StatistcFile, Statistic, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStatisticRecordAsync(ByVal StatistcFile As String, ByVal Statistic As Statistic, ByVal userState As Object)
            ' The GetStatisticRecord delegate is created on first use.
            If (Me.GetStatisticRecordOperationCompleted Is Nothing) Then
                Me.GetStatisticRecordOperationCompleted = AddressOf Me.OnGetStatisticRecordOperationCompleted
            End If
            ' Sends file name then Statistic, matching the synchronous order.
            Me.InvokeAsync("GetStatisticRecord", New Object() {StatistcFile, Statistic}, Me.GetStatisticRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatisticRecordOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without handlers.
            If (Not (Me.GetStatisticRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps the Boolean at index 0 and the Statistic at index 1 for the typed
                ' args.
                RaiseEvent GetStatisticRecordCompleted(Me, New GetStatisticRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetExceptionMessege", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExceptionMessege(ByVal ExceptionFile As String, ByRef Message As String) As Boolean
            ' Same shape as GetStatisticRecord: ExceptionFile is input only and Message is ByRef.
            ' The reply holds the Boolean at index 0 and the message string at index 1.
            Dim results() As Object = Me.Invoke("GetExceptionMessege", New Object() {ExceptionFile, Message})
            ' The caller's Message is overwritten with the server's text from index 1.
            Message = CType(results(1),String)
            ' The return value comes from index 0, ahead of the ByRef value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetExceptionMessegeAsync(ByVal ExceptionFile As String, ByVal Message As String)
            ' Message is ByVal here, so it is only sent; the returned text arrives in the event
            ' args.
            Me.GetExceptionMessegeAsync(ExceptionFile, Message, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetExceptionMessegeAsync(ByVal ExceptionFile As String, ByVal Message As String, ByVal userState As Object)
            ' Caches the GetExceptionMessege completion delegate.
            If (Me.GetExceptionMessegeOperationCompleted Is Nothing) Then
                Me.GetExceptionMessegeOperationCompleted = AddressOf Me.OnGetExceptionMessegeOperationCompleted
            End If
            ' File name first, then message, as in the synchronous call.
            Me.InvokeAsync("GetExceptionMessege", New Object() {ExceptionFile, Message}, Me.GetExceptionMessegeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetExceptionMessegeOperationCompleted(ByVal arg As Object)
            ' The event is skipped when unsubscribed.
            If (Not (Me.GetExceptionMessegeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the Boolean and the message from Results via the typed args.
                RaiseEvent GetExceptionMessegeCompleted(Me, New GetExceptionMessegeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetConfigurationData_", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConfigurationData_(ByVal ConfigurationFile As String) As EzConfiguration
            ' Sends the ConfigurationFile string and returns the EzConfiguration at index 0. If
            ' the reply carries no object, results(0) is Nothing and so is the return value, so
            ' callers should check before use.
            Dim results() As Object = Me.Invoke("GetConfigurationData_", New Object() {ConfigurationFile})
            Return CType(results(0),EzConfiguration)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetConfigurationData_Async(ByVal ConfigurationFile As String)
            ' The trailing underscore of the operation name carries into the Async method and
            ' event names, making GetConfigurationData_Async and GetConfigurationData_Completed.
            Me.GetConfigurationData_Async(ConfigurationFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetConfigurationData_Async(ByVal ConfigurationFile As String, ByVal userState As Object)
            ' Caches the completion delegate for GetConfigurationData_.
            If (Me.GetConfigurationData_OperationCompleted Is Nothing) Then
                Me.GetConfigurationData_OperationCompleted = AddressOf Me.OnGetConfigurationData_OperationCompleted
            End If
            ' The SOAP operation name passed here includes the underscore and must match the
            ' service exactly.
            Me.InvokeAsync("GetConfigurationData_", New Object() {ConfigurationFile}, Me.GetConfigurationData_OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConfigurationData_OperationCompleted(ByVal arg As Object)
            ' Without subscribers the returned configuration is discarded.
            If (Not (Me.GetConfigurationData_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args receive Results so handlers can read the EzConfiguration at index 0.
                RaiseEvent GetConfigurationData_Completed(Me, New GetConfigurationData_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/UnInstallRegistration_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UnInstallRegistration_Test()
            ' Parameterless void call to UnInstallRegistration_Test; failures arrive as
            ' exceptions.
            Me.Invoke("UnInstallRegistration_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallRegistration_TestAsync()
            ' Forwards with a Nothing user state.
            Me.UnInstallRegistration_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnInstallRegistration_TestAsync(ByVal userState As Object)
            ' Caches the delegate on the first asynchronous call.
            If (Me.UnInstallRegistration_TestOperationCompleted Is Nothing) Then
                Me.UnInstallRegistration_TestOperationCompleted = AddressOf Me.OnUnInstallRegistration_TestOperationCompleted
            End If
            ' Empty argument array, sent without waiting.
            Me.InvokeAsync("UnInstallRegistration_Test", New Object(-1) {}, Me.UnInstallRegistration_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnInstallRegistration_TestOperationCompleted(ByVal arg As Object)
            ' Skips the event without listeners.
            If (Not (Me.UnInstallRegistration_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No results for this void operation.
                RaiseEvent UnInstallRegistration_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/Exception_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Exception_Test()
            ' Parameterless void call to Exception_Test. A SOAP fault from the service would be
            ' thrown from Invoke like any other failure.
            Me.Invoke("Exception_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Exception_TestAsync()
            ' Forwards with a Nothing user state.
            Me.Exception_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Exception_TestAsync(ByVal userState As Object)
            ' The Exception_Test delegate is created once.
            If (Me.Exception_TestOperationCompleted Is Nothing) Then
                Me.Exception_TestOperationCompleted = AddressOf Me.OnException_TestOperationCompleted
            End If
            ' Returns immediately; any fault appears in Exception_TestCompleted's Error instead of
            ' being thrown.
            Me.InvokeAsync("Exception_Test", New Object(-1) {}, Me.Exception_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnException_TestOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when the event has no handlers.
            If (Not (Me.Exception_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error carries any fault; there are no results.
                RaiseEvent Exception_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/UpdateInsertUserInfo", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateInsertUserInfo(ByVal UserID As String, ByVal LicenseType As LicenseType, ByVal License As Integer, ByVal Password As String, ByVal UserName As String, ByVal MachineName As String, ByVal company As String, ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal email As String)
            ' Seventeen positional arguments. Invoke matches this array by position against this
            ' method's parameters, whose names become the request elements, so adding or
            ' reordering one means changing the signature and the array together. License is an
            ' Integer and LicenseType an enum written by member name.
            Me.Invoke("UpdateInsertUserInfo", New Object() {UserID, LicenseType, License, Password, UserName, MachineName, company, firstName, lastName, address1, address2, city, state, zip, country, phoneNumber, email})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateInsertUserInfoAsync(ByVal UserID As String, ByVal LicenseType As LicenseType, ByVal License As Integer, ByVal Password As String, ByVal UserName As String, ByVal MachineName As String, ByVal company As String, ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal email As String)
            ' Forwards all seventeen values with a Nothing user state.
            Me.UpdateInsertUserInfoAsync(UserID, LicenseType, License, Password, UserName, MachineName, company, firstName, lastName, address1, address2, city, state, zip, country, phoneNumber, email, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateInsertUserInfoAsync(ByVal UserID As String, ByVal LicenseType As LicenseType, ByVal License As Integer, ByVal Password As String, ByVal UserName As String, ByVal MachineName As String, ByVal company As String, ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal email As String, ByVal userState As Object)
            ' Caches the UpdateInsertUserInfo completion delegate.
            If (Me.UpdateInsertUserInfoOperationCompleted Is Nothing) Then
                Me.UpdateInsertUserInfoOperationCompleted = AddressOf Me.OnUpdateInsertUserInfoOperationCompleted
            End If
            ' The array must list the values in exactly the synchronous method's order, or they go
            ' out under the wrong element names.
            Me.InvokeAsync("UpdateInsertUserInfo", New Object() {UserID, LicenseType, License, Password, UserName, MachineName, company, firstName, lastName, address1, address2, city, state, zip, country, phoneNumber, email}, Me.UpdateInsertUserInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateInsertUserInfoOperationCompleted(ByVal arg As Object)
            ' A missing handler hides any failure of the update.
            If (Not (Me.UpdateInsertUserInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so handlers check Error to confirm the update.
                RaiseEvent UpdateInsertUserInfoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/NewDownLoadRegisteration", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub NewDownLoadRegisteration(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal Version As String)
            ' Five arguments led by the Products enum, which is written by member name; no value
            ' is returned.
            Me.Invoke("NewDownLoadRegisteration", New Object() {Product, firstName, lastName, email, Version})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NewDownLoadRegisterationAsync(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal Version As String)
            ' Forwards with a Nothing user state.
            Me.NewDownLoadRegisterationAsync(Product, firstName, lastName, email, Version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub NewDownLoadRegisterationAsync(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal Version As String, ByVal userState As Object)
            ' The NewDownLoadRegisteration delegate is built on first use.
            If (Me.NewDownLoadRegisterationOperationCompleted Is Nothing) Then
                Me.NewDownLoadRegisterationOperationCompleted = AddressOf Me.OnNewDownLoadRegisterationOperationCompleted
            End If
            ' Same five values in the same order as the synchronous call.
            Me.InvokeAsync("NewDownLoadRegisteration", New Object() {Product, firstName, lastName, email, Version}, Me.NewDownLoadRegisterationOperationCompleted, userState)
        End Sub
        
        Private Sub OnNewDownLoadRegisterationOperationCompleted(ByVal arg As Object)
            ' The event is skipped without subscribers.
            If (Not (Me.NewDownLoadRegisterationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries only error, cancellation and state.
                RaiseEvent NewDownLoadRegisterationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/UpdateFiled", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateFiled(ByVal Filed As String, ByVal FiledValue As String)
            ' Sends a name and a value as two strings and reads nothing back.
            Me.Invoke("UpdateFiled", New Object() {Filed, FiledValue})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateFiledAsync(ByVal Filed As String, ByVal FiledValue As String)
            ' Forwards both strings with a Nothing user state.
            Me.UpdateFiledAsync(Filed, FiledValue, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateFiledAsync(ByVal Filed As String, ByVal FiledValue As String, ByVal userState As Object)
            ' Caches the UpdateFiled completion delegate.
            If (Me.UpdateFiledOperationCompleted Is Nothing) Then
                Me.UpdateFiledOperationCompleted = AddressOf Me.OnUpdateFiledOperationCompleted
            End If
            ' Name first, then value, matching the synchronous order.
            Me.InvokeAsync("UpdateFiled", New Object() {Filed, FiledValue}, Me.UpdateFiledOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateFiledOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without handlers.
            If (Not (Me.UpdateFiledCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so no results are passed on.
                RaiseEvent UpdateFiledCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/RegisterCustomer", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RegisterCustomer(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String)
            ' Thirteen positional arguments, starting with the Products enum and ending with
            ' distributorID. As with UpdateInsertUserInfo, the array order and the parameter list
            ' must change together.
            Me.Invoke("RegisterCustomer", New Object() {Product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterCustomerAsync(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String)
            ' Forwards the thirteen values with a Nothing user state.
            Me.RegisterCustomerAsync(Product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterCustomerAsync(ByVal Product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String, ByVal userState As Object)
            ' The RegisterCustomer delegate is created once per proxy instance.
            If (Me.RegisterCustomerOperationCompleted Is Nothing) Then
                Me.RegisterCustomerOperationCompleted = AddressOf Me.OnRegisterCustomerOperationCompleted
            End If
            ' Keeps the synchronous argument order exactly.
            Me.InvokeAsync("RegisterCustomer", New Object() {Product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID}, Me.RegisterCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterCustomerOperationCompleted(ByVal arg As Object)
            ' No listener means a failed registration is not reported.
            If (Not (Me.RegisterCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get only Error, Cancelled and UserState.
                RaiseEvent RegisterCustomerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendEmailNotification", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendEmailNotification(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String)
            ' Three strings, name, address and version, sent in that order; no reply value.
            Me.Invoke("SendEmailNotification", New Object() {Name, emailAddress, Version})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendEmailNotificationAsync(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String)
            ' Forwards with a Nothing user state.
            Me.SendEmailNotificationAsync(Name, emailAddress, Version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendEmailNotificationAsync(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String, ByVal userState As Object)
            ' Caches the SendEmailNotification delegate.
            If (Me.SendEmailNotificationOperationCompleted Is Nothing) Then
                Me.SendEmailNotificationOperationCompleted = AddressOf Me.OnSendEmailNotificationOperationCompleted
            End If
            ' Returns before the service has handled the request; completion comes through
            ' SendEmailNotificationCompleted.
            Me.InvokeAsync("SendEmailNotification", New Object() {Name, emailAddress, Version}, Me.SendEmailNotificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmailNotificationOperationCompleted(ByVal arg As Object)
            ' Skips the event without subscribers.
            If (Not (Me.SendEmailNotificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so only error, cancellation and state are passed.
                RaiseEvent SendEmailNotificationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendNotifyEmailToBrirelia", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendNotifyEmailToBrirelia(ByVal UserInfo As UserInfo)
            ' One of four operations that take a single UserInfo and return nothing; the four
            ' differ only in the SOAP action and operation name sent.
            Me.Invoke("SendNotifyEmailToBrirelia", New Object() {UserInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotifyEmailToBrireliaAsync(ByVal UserInfo As UserInfo)
            ' Forwards the UserInfo with a Nothing user state.
            Me.SendNotifyEmailToBrireliaAsync(UserInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendNotifyEmailToBrireliaAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            ' Caches this operation's completion delegate on first use.
            If (Me.SendNotifyEmailToBrireliaOperationCompleted Is Nothing) Then
                Me.SendNotifyEmailToBrireliaOperationCompleted = AddressOf Me.OnSendNotifyEmailToBrireliaOperationCompleted
            End If
            ' Sends the UserInfo object without waiting for the reply.
            Me.InvokeAsync("SendNotifyEmailToBrirelia", New Object() {UserInfo}, Me.SendNotifyEmailToBrireliaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotifyEmailToBrireliaOperationCompleted(ByVal arg As Object)
            ' No handlers, no event.
            If (Not (Me.SendNotifyEmailToBrireliaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries no results.
                RaiseEvent SendNotifyEmailToBrireliaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendRequesFeatureEmailToSOLROTIA", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendRequesFeatureEmailToSOLROTIA(ByVal UserInfo As UserInfo)
            ' Second of the single-UserInfo, no-result operations; only the action name differs
            ' from the one above.
            Me.Invoke("SendRequesFeatureEmailToSOLROTIA", New Object() {UserInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendRequesFeatureEmailToSOLROTIAAsync(ByVal UserInfo As UserInfo)
            ' Forwards with a Nothing user state.
            Me.SendRequesFeatureEmailToSOLROTIAAsync(UserInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendRequesFeatureEmailToSOLROTIAAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            ' The delegate for this operation is created once and reused.
            If (Me.SendRequesFeatureEmailToSOLROTIAOperationCompleted Is Nothing) Then
                Me.SendRequesFeatureEmailToSOLROTIAOperationCompleted = AddressOf Me.OnSendRequesFeatureEmailToSOLROTIAOperationCompleted
            End If
            ' UserInfo is serialized into the request by the base class.
            Me.InvokeAsync("SendRequesFeatureEmailToSOLROTIA", New Object() {UserInfo}, Me.SendRequesFeatureEmailToSOLROTIAOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendRequesFeatureEmailToSOLROTIAOperationCompleted(ByVal arg As Object)
            ' The event is skipped when nobody subscribes.
            If (Not (Me.SendRequesFeatureEmailToSOLROTIACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation; handlers inspect Error for failure.
                RaiseEvent SendRequesFeatureEmailToSOLROTIACompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendGrantedFeatureEmailToUser", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendGrantedFeatureEmailToUser(ByVal UserInfo As UserInfo)
            ' Third single-UserInfo operation with no return value.
            Me.Invoke("SendGrantedFeatureEmailToUser", New Object() {UserInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendGrantedFeatureEmailToUserAsync(ByVal UserInfo As UserInfo)
            ' Forwards with a Nothing user state.
            Me.SendGrantedFeatureEmailToUserAsync(UserInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendGrantedFeatureEmailToUserAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            ' Caches the SendGrantedFeatureEmailToUser completion delegate.
            If (Me.SendGrantedFeatureEmailToUserOperationCompleted Is Nothing) Then
                Me.SendGrantedFeatureEmailToUserOperationCompleted = AddressOf Me.OnSendGrantedFeatureEmailToUserOperationCompleted
            End If
            ' Sent asynchronously with the same single argument as the synchronous call.
            Me.InvokeAsync("SendGrantedFeatureEmailToUser", New Object() {UserInfo}, Me.SendGrantedFeatureEmailToUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendGrantedFeatureEmailToUserOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without listeners.
            If (Not (Me.SendGrantedFeatureEmailToUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only error, cancellation and state reach the handler.
                RaiseEvent SendGrantedFeatureEmailToUserCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendAttachmentEmailToBrirelia", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendAttachmentEmailToBrirelia(ByVal UserInfo As UserInfo)
            ' Fourth single-UserInfo operation; any content beyond the UserInfo fields is not
            ' carried by this call.
            Me.Invoke("SendAttachmentEmailToBrirelia", New Object() {UserInfo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendAttachmentEmailToBrireliaAsync(ByVal UserInfo As UserInfo)
            ' Forwards with a Nothing user state.
            Me.SendAttachmentEmailToBrireliaAsync(UserInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendAttachmentEmailToBrireliaAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            ' Caches this operation's completion delegate.
            If (Me.SendAttachmentEmailToBrireliaOperationCompleted Is Nothing) Then
                Me.SendAttachmentEmailToBrireliaOperationCompleted = AddressOf Me.OnSendAttachmentEmailToBrireliaOperationCompleted
            End If
            ' Hands the UserInfo to InvokeAsync and returns at once.
            Me.InvokeAsync("SendAttachmentEmailToBrirelia", New Object() {UserInfo}, Me.SendAttachmentEmailToBrireliaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendAttachmentEmailToBrireliaOperationCompleted(ByVal arg As Object)
            ' Skips raising when nobody listens.
            If (Not (Me.SendAttachmentEmailToBrireliaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so no Results are passed on.
                RaiseEvent SendAttachmentEmailToBrireliaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/VersionNotification_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub VersionNotification_Test()
            ' Parameterless void call to VersionNotification_Test.
            Me.Invoke("VersionNotification_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionNotification_TestAsync()
            ' Forwards with a Nothing user state.
            Me.VersionNotification_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersionNotification_TestAsync(ByVal userState As Object)
            ' The delegate is created on the first asynchronous call.
            If (Me.VersionNotification_TestOperationCompleted Is Nothing) Then
                Me.VersionNotification_TestOperationCompleted = AddressOf Me.OnVersionNotification_TestOperationCompleted
            End If
            ' Empty argument array, sent without waiting.
            Me.InvokeAsync("VersionNotification_Test", New Object(-1) {}, Me.VersionNotification_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionNotification_TestOperationCompleted(ByVal arg As Object)
            ' The event is skipped without handlers.
            If (Not (Me.VersionNotification_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries only error, cancellation and state.
                RaiseEvent VersionNotification_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/SendRequesFeatureEmailToSOLROTIA_Test", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendRequesFeatureEmailToSOLROTIA_Test()
            ' Parameterless counterpart of SendRequesFeatureEmailToSOLROTIA; unlike it, this sends
            ' no UserInfo at all.
            Me.Invoke("SendRequesFeatureEmailToSOLROTIA_Test", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendRequesFeatureEmailToSOLROTIA_TestAsync()
            ' Forwards with a Nothing user state.
            Me.SendRequesFeatureEmailToSOLROTIA_TestAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendRequesFeatureEmailToSOLROTIA_TestAsync(ByVal userState As Object)
            ' Caches the delegate for this operation.
            If (Me.SendRequesFeatureEmailToSOLROTIA_TestOperationCompleted Is Nothing) Then
                Me.SendRequesFeatureEmailToSOLROTIA_TestOperationCompleted = AddressOf Me.OnSendRequesFeatureEmailToSOLROTIA_TestOperationCompleted
            End If
            ' No arguments are sent.
            Me.InvokeAsync("SendRequesFeatureEmailToSOLROTIA_Test", New Object(-1) {}, Me.SendRequesFeatureEmailToSOLROTIA_TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendRequesFeatureEmailToSOLROTIA_TestOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when unsubscribed.
            If (Not (Me.SendRequesFeatureEmailToSOLROTIA_TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation: no results.
                RaiseEvent SendRequesFeatureEmailToSOLROTIA_TestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/GetCouponsInfoPath", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCouponsInfoPath() As String
            ' No arguments; the string at results(0) is returned, and a missing value converts to
            ' Nothing.
            Dim results() As Object = Me.Invoke("GetCouponsInfoPath", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCouponsInfoPathAsync()
            ' Forwards with a Nothing user state.
            Me.GetCouponsInfoPathAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCouponsInfoPathAsync(ByVal userState As Object)
            ' The GetCouponsInfoPath delegate is created on first use.
            If (Me.GetCouponsInfoPathOperationCompleted Is Nothing) Then
                Me.GetCouponsInfoPathOperationCompleted = AddressOf Me.OnGetCouponsInfoPathOperationCompleted
            End If
            ' The returned string is available only through GetCouponsInfoPathCompleted.
            Me.InvokeAsync("GetCouponsInfoPath", New Object(-1) {}, Me.GetCouponsInfoPathOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCouponsInfoPathOperationCompleted(ByVal arg As Object)
            ' Without subscribers the string is discarded.
            If (Not (Me.GetCouponsInfoPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results goes into the typed args so handlers can read the string at index 0.
                RaiseEvent GetCouponsInfoPathCompleted(Me, New GetCouponsInfoPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/LoadCouponsValue", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LoadCouponsValue(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef OemAccounts() As OemAccount)
            ' The whole OemAccount array is sent and replaced by the one in the reply, which may
            ' have a different length or be Nothing. IsNullable False on the items means Nothing
            ' entries are left out of the request rather than written as nil elements, so the
            ' server never sees empty slots.
            Dim results() As Object = Me.Invoke("LoadCouponsValue", New Object() {OemAccounts})
            ' Only the caller's variable changes; other references to the array that was sent
            ' still see the old contents.
            OemAccounts = CType(results(0),OemAccount())
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadCouponsValueAsync(ByVal OemAccounts() As OemAccount)
            ' The array is ByVal here, so the returned accounts must be read from the event args.
            Me.LoadCouponsValueAsync(OemAccounts, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadCouponsValueAsync(ByVal OemAccounts() As OemAccount, ByVal userState As Object)
            ' Caches the LoadCouponsValue completion delegate.
            If (Me.LoadCouponsValueOperationCompleted Is Nothing) Then
                Me.LoadCouponsValueOperationCompleted = AddressOf Me.OnLoadCouponsValueOperationCompleted
            End If
            ' Sends the array as its single argument, exactly as the synchronous call does.
            Me.InvokeAsync("LoadCouponsValue", New Object() {OemAccounts}, Me.LoadCouponsValueOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadCouponsValueOperationCompleted(ByVal arg As Object)
            ' Without handlers the returned array is dropped.
            If (Not (Me.LoadCouponsValueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args receive Results, with the returned OemAccount array at index 0.
                RaiseEvent LoadCouponsValueCompleted(Me, New LoadCouponsValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://vendor.example/webservices/EzBackupUsers/QueryCoupon_A", RequestNamespace:="http://vendor.example/webservices/EzBackupUsers", ResponseNamespace:="http://vendor.example/webservices/EzBackupUsers", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QueryCoupon_A() As Boolean
            ' No arguments; the Boolean at results(0) is unboxed, and Nothing would become False.
            Dim results() As Object = Me.Invoke("QueryCoupon_A", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub QueryCoupon_AAsync()
            ' Forwards with a Nothing user state.
            Me.QueryCoupon_AAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryCoupon_AAsync(ByVal userState As Object)
            ' Caches the QueryCoupon_A delegate.
            If (Me.QueryCoupon_AOperationCompleted Is Nothing) Then
                Me.QueryCoupon_AOperationCompleted = AddressOf Me.OnQueryCoupon_AOperationCompleted
            End If
            ' The Boolean result arrives only through QueryCoupon_ACompleted.
            Me.InvokeAsync("QueryCoupon_A", New Object(-1) {}, Me.QueryCoupon_AOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryCoupon_AOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody subscribes.
            If (Not (Me.QueryCoupon_ACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results so handlers can read the Boolean at index 0.
                RaiseEvent QueryCoupon_ACompleted(Me, New QueryCoupon_ACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base class looks up the pending call by the same userState object that was
            ' passed to an Async overload and aborts it, so only calls started with a distinct
            ' state object can be singled out. The cancelled call's Completed event then reports
            ' Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an endpoint as local purely by host name text and port number; no network lookup
        ''' or request is made.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the empty string, counts as not local, and returning here also keeps
            ' such values away from the Uri constructor below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException.
            ' That exception escapes to the constructor or the Url setter that called this method,
            ' before any state has changed.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or a port below 1024, counts as not local, so the constructor leaves
            ' the credential choice to the caller.
            Return false
        End Function
    End Class
    
End Namespace
