' Calls the Support SOAP service from the client. Each operation can be sent synchronously through
' Invoke, which blocks and returns the results array. It can also be sent through InvokeAsync,
' whose completion goes to a private callback that wraps the raw outcome in a typed event-argument
' object and raises a public event. The endpoint comes from application settings. The Url and
' UseDefaultCredentials overrides share one flag, so default credentials are switched on
' automatically only for a localhost endpoint on port 1024 or above, unless the caller decides.
' UserInfo is the request payload, and the delegates fix the handler signatures.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzSupport
    
    ''' <summary>
    ''' Client proxy for the SupportSoap binding. Each operation has a blocking method, two Async
    ''' overloads and a completion callback. The userState given to an Async overload is what
    ''' CancelAsync later uses to pick out that call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SupportSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Support
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these delegates is created on first use by its Async overload and then reused
        ''' for every later call of that operation.
        ''' </summary>
        Private SendNotifyEmailToSOLROTIAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendNotifyEmailToBrireliaTestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. While it is False, the Url setter may switch default credentials off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Read from settings when the proxy is constructed, so changing the setting later
            ' affects only proxies created afterwards.
            Me.Url = My.MySettings.Default.LogsWizard_WebServices_EzSupport_Support
            ' For a local endpoint, default credentials are switched on. That assignment goes
            ' through the shadowing setter, which sets the flag True, so the reset on the next
            ' line must come after it to record that the choice was automatic.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint counts as an explicit choice, so later Url changes never touch
                ' this instance's credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base property so that moving away from a local endpoint can undo the
        ''' automatic credential choice.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost URL on port 8080, the proxy has default
                ' credentials on and the flag False. Setting Url to another host meets all three
                ' conditions and turns them off. If the caller had set UseDefaultCredentials, or
                ' the new address were also local, the setting would stay.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the flag is left untouched. Credentials are not
                    ' switched back on if Url later returns to a local address.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, even of the current value, marks the choice as explicit, and
                ' from then on the Url setter no longer changes it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the completion callbacks only when a handler is attached. A call with no
        ''' handler finishes without notice, error included.
        ''' </summary>
        Public Event SendNotifyEmailToSOLROTIACompleted As SendNotifyEmailToSOLROTIACompletedEventHandler
        
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event SendNotifyEmailToBrireliaTestCompleted As SendNotifyEmailToBrireliaTestCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the request is one element named after the operation,
        ''' containing a UserInfo child, and the first argument becomes the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendNotifyEmailToSOLROTIA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendNotifyEmailToSOLROTIA(ByVal UserInfo As UserInfo) As Boolean
            ' Blocks until the reply arrives. A SOAP fault or transport error comes out as an
            ' exception from Invoke. The Boolean reply is slot 0.
            Dim results() As Object = Me.Invoke("SendNotifyEmailToSOLROTIA", New Object() {UserInfo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendNotifyEmailToSOLROTIAAsync(ByVal UserInfo As UserInfo)
            Me.SendNotifyEmailToSOLROTIAAsync(UserInfo, Nothing)
        End Sub
        
        Public Overloads Sub SendNotifyEmailToSOLROTIAAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            ' Creates the callback only on the first asynchronous call, so later calls do not
            ' allocate a new delegate.
            If (Me.SendNotifyEmailToSOLROTIAOperationCompleted Is Nothing) Then
                Me.SendNotifyEmailToSOLROTIAOperationCompleted = AddressOf Me.OnSendNotifyEmailToSOLROTIAOperationCompleted
            End If
            ' Returns at once. When the call ends, the callback runs through the synchronization
            ' context captured here, which for a Windows Forms caller is its UI thread.
            Me.InvokeAsync("SendNotifyEmailToSOLROTIA", New Object() {UserInfo}, Me.SendNotifyEmailToSOLROTIAOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotifyEmailToSOLROTIAOperationCompleted(ByVal arg As Object)
            ' SendNotifyEmailToSOLROTIACompletedEvent is the backing delegate VB declares for the
            ' event. It is Nothing when no handler is attached.
            If (Not (Me.SendNotifyEmailToSOLROTIACompletedEvent) Is Nothing) Then
                ' InvokeAsync reports its outcome as InvokeCompletedEventArgs, so arg is cast back
                ' to that type to read the results, error, cancel flag and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendNotifyEmailToSOLROTIACompleted(Me, New SendNotifyEmailToSOLROTIACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array, since the operation takes no parameters.
            ' The String reply is slot 0.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendNotifyEmailToBrireliaTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendNotifyEmailToBrireliaTest()
            ' With no return value, the array from Invoke is discarded; only an exception signals
            ' failure.
            Me.Invoke("SendNotifyEmailToBrireliaTest", New Object(-1) {})
        End Sub
        
        Public Overloads Sub SendNotifyEmailToBrireliaTestAsync()
            Me.SendNotifyEmailToBrireliaTestAsync(Nothing)
        End Sub
        
        Public Overloads Sub SendNotifyEmailToBrireliaTestAsync(ByVal userState As Object)
            If (Me.SendNotifyEmailToBrireliaTestOperationCompleted Is Nothing) Then
                Me.SendNotifyEmailToBrireliaTestOperationCompleted = AddressOf Me.OnSendNotifyEmailToBrireliaTestOperationCompleted
            End If
            Me.InvokeAsync("SendNotifyEmailToBrireliaTest", New Object(-1) {}, Me.SendNotifyEmailToBrireliaTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendNotifyEmailToBrireliaTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendNotifyEmailToBrireliaTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is no result slot to expose, so the plain AsyncCompletedEventArgs carries
                ' only the error, cancel flag and state.
                RaiseEvent SendNotifyEmailToBrireliaTestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call whose userState is the given object; its completion event then
        ''' reports Cancelled True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address is a localhost endpoint on port 1024 or above. The
        ''' constructor and the Url setter both use the answer to choose default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local, and are caught before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' so an invalid Url fails here.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The message body of SendNotifyEmailToSOLROTIA. Every member is a String, so a member left Nothing
    ''' is left out of the XML rather than sent empty. Element names are the property names, so
    ''' renaming one breaks the exchange.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserInfo
        Inherits Object
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private userIDField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Private licenseCodeField As String
        
        Private userPasswordField As String
        
        ''' <summary>
        ''' A String, not System.Exception, so an error has to be turned into text before it is
        ''' sent.
        ''' </summary>
        Private exceptionField As String
        
        Private versionField As String
        
        Private oSInfoField As String
        
        Private problemDescriptionField As String
        
        Private fromField As String
        
        Private subjectField As String
        
        Private boddyField As String
        
        ''' <summary>
        ''' Only a String is stored; this class reads and encodes no file content.
        ''' </summary>
        Private attachementField As String
        
        Private processField As String
        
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
    
    ''' <summary>
    ''' Outcome of SendNotifyEmailToSOLROTIAAsync; results(0) holds the Boolean the service returned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendNotifyEmailToSOLROTIACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of the finished call; only slot 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Rethrows the call's failure or cancellation first, so Result never returns a
                ' value from a failed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' HelloWorld's String reply, or Nothing if the response carried no value.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures for the three completion events. The third takes the base
    ''' AsyncCompletedEventArgs because its operation returns nothing.
    ''' </summary>
    Public Delegate Sub SendNotifyEmailToSOLROTIACompletedEventHandler(ByVal sender As Object, ByVal e As SendNotifyEmailToSOLROTIACompletedEventArgs)
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    Public Delegate Sub SendNotifyEmailToBrireliaTestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
