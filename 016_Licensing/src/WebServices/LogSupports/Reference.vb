' Implements a SOAP client for a log-support web service that sends support emails, upgrade
' requests, log packages, exception reports and notifications. Each operation has three forms. The
' synchronous function calls Invoke and converts the first result to Boolean. The short async
' overload passes Nothing as user state. The full async overload lazily creates a cached callback
' and calls InvokeAsync, and the callback wraps the outcome in a typed event-args object and
' raises the matching event only if a handler is attached. The constructor reads the endpoint from
' settings. The shadowing Url and UseDefaultCredentials properties share a flag, so default
' credentials turned on automatically for a local endpoint are dropped when the URL moves to a
' remote host. LogSupportPackage, UserInfo and Log are the XML-serialized payload types.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.LogSupports
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LogSupportSoap", [Namespace]:="http://calrevel.com/webservices")>  _
    Partial Public Class LogSupport
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion callback for one operation. It stays Nothing until the first async
        ''' call of that operation creates it, and later calls reuse the same delegate.
        ''' </summary>
        Private SendLogSupportEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendUpgardeRequestEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendLogSupportPackageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendExceptionReportEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmailNotificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is False only while default credentials are on because the constructor detected a local
        ''' endpoint. Any assignment through the UseDefaultCredentials property sets it True, and
        ''' after that the Url setter never clears the credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' Assigning through Me.Url runs the shadowing setter below rather than writing the
            ' base property directly.
            Me.Url = Global.Licensing.My.MySettings.Default.Licensing_WebServices_LogSupports_LogSupport
            ' A localhost endpoint on port 1024 or higher turns on default credentials
            ' automatically. For example, localhost on port 8080 takes this branch, while
            ' localhost on port 80 or any other host takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowing setter, which sets the flag True, so
                ' the next line must come after it to mark the choice as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is marked explicit, so a later Url change never
                ' touches the credentials setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Three conditions must all hold to clear credentials: the current base URL is
                ' local, the credentials were enabled automatically, and the new value is not
                ' local. The check reads MyBase.Url before it is overwritten. For example, going
                ' from localhost:8080 to a remote host clears the credentials, while going from
                ' localhost:8080 to localhost:9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the flag is not marked explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even one that repeats the current value, marks the credentials choice as
        ''' explicit. From then on the Url setter leaves it alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event SendLogSupportEmailCompleted As SendLogSupportEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event SendUpgardeRequestEmailCompleted As SendUpgardeRequestEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event SendLogSupportPackageCompleted As SendLogSupportPackageCompletedEventHandler
        
        '''<remarks/>
        Public Event SendExceptionReportEmailCompleted As SendExceptionReportEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event SendEmailNotificationCompleted As SendEmailNotificationCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendLogSupportEmail", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendLogSupportEmail(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String) As Boolean
            ' The argument array follows the parameter order of the SOAP message. Element 0 of the
            ' results holds the service's return value, and failures from transport or SOAP
            ' surface as exceptions from Invoke before this conversion runs.
            Dim results() As Object = Me.Invoke("SendLogSupportEmail", New Object() {zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendLogSupportEmailAsync(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String)
            ' Forwards Nothing as user state. With no user state, only one such call can be
            ' pending at a time, and a second call while one is outstanding makes InvokeAsync
            ' throw.
            Me.SendLogSupportEmailAsync(zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendLogSupportEmailAsync(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String, ByVal userState As Object)
            ' The callback is created once per proxy instance and kept for later calls.
            If (Me.SendLogSupportEmailOperationCompleted Is Nothing) Then
                Me.SendLogSupportEmailOperationCompleted = AddressOf Me.OnSendLogSupportEmailOperationCompleted
            End If
            ' Returns immediately. The callback runs later on the context captured by InvokeAsync,
            ' and userState is the key that CancelAsync matches against.
            Me.InvokeAsync("SendLogSupportEmail", New Object() {zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription}, Me.SendLogSupportEmailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives an InvokeCompletedEventArgs as Object. If Error is set or the call was
        ''' cancelled, Results may be unusable, and the Result property of the event args rethrows
        ''' before reading it.
        ''' </summary>
        Private Sub OnSendLogSupportEmailOperationCompleted(ByVal arg As Object)
            ' SendLogSupportEmailCompletedEvent is the hidden delegate field that Visual Basic
            ' generates for the event. Testing it skips building the event args when nobody is
            ' subscribed.
            If (Not (Me.SendLogSupportEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendLogSupportEmailCompleted(Me, New SendLogSupportEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendUpgardeRequestEmail", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendUpgardeRequestEmail(ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal License As String, ByVal password As String) As Boolean
            ' Uses the same pattern as SendLogSupportEmail, with six string arguments in the order
            ' of the message parameters and a Boolean result.
            Dim results() As Object = Me.Invoke("SendUpgardeRequestEmail", New Object() {firstName, lastName, phoneNumber, emailAddress, License, password})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendUpgardeRequestEmailAsync(ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal License As String, ByVal password As String)
            Me.SendUpgardeRequestEmailAsync(firstName, lastName, phoneNumber, emailAddress, License, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendUpgardeRequestEmailAsync(ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal License As String, ByVal password As String, ByVal userState As Object)
            If (Me.SendUpgardeRequestEmailOperationCompleted Is Nothing) Then
                Me.SendUpgardeRequestEmailOperationCompleted = AddressOf Me.OnSendUpgardeRequestEmailOperationCompleted
            End If
            ' Each operation has its own cached callback and completion event, so completions of
            ' different operations never reach each other's handlers.
            Me.InvokeAsync("SendUpgardeRequestEmail", New Object() {firstName, lastName, phoneNumber, emailAddress, License, password}, Me.SendUpgardeRequestEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendUpgardeRequestEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendUpgardeRequestEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendUpgardeRequestEmailCompleted(Me, New SendUpgardeRequestEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendLogSupportPackage", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendLogSupportPackage(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String) As Boolean
            ' The package is serialized as an XML complex type through the public properties of
            ' LogSupportPackage, and the zip file name travels beside it as a separate parameter.
            Dim results() As Object = Me.Invoke("SendLogSupportPackage", New Object() {logSupportPackage, zipFileName})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendLogSupportPackageAsync(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String)
            Me.SendLogSupportPackageAsync(logSupportPackage, zipFileName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendLogSupportPackageAsync(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String, ByVal userState As Object)
            If (Me.SendLogSupportPackageOperationCompleted Is Nothing) Then
                Me.SendLogSupportPackageOperationCompleted = AddressOf Me.OnSendLogSupportPackageOperationCompleted
            End If
            ' The package object is serialized when the request is sent, so changes made to it
            ' before then may or may not be included.
            Me.InvokeAsync("SendLogSupportPackage", New Object() {logSupportPackage, zipFileName}, Me.SendLogSupportPackageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendLogSupportPackageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendLogSupportPackageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendLogSupportPackageCompleted(Me, New SendLogSupportPackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendExceptionReportEmail", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendExceptionReportEmail(ByVal Name As String, ByVal emailAddress As String, ByVal UserID As String, ByVal Version As String, ByVal OSInfo As String, ByVal Exception As String) As Boolean
            ' The parameter named Exception is a plain string, so the caller formats exception
            ' details as text before the call.
            Dim results() As Object = Me.Invoke("SendExceptionReportEmail", New Object() {Name, emailAddress, UserID, Version, OSInfo, Exception})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendExceptionReportEmailAsync(ByVal Name As String, ByVal emailAddress As String, ByVal UserID As String, ByVal Version As String, ByVal OSInfo As String, ByVal Exception As String)
            Me.SendExceptionReportEmailAsync(Name, emailAddress, UserID, Version, OSInfo, Exception, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendExceptionReportEmailAsync(ByVal Name As String, ByVal emailAddress As String, ByVal UserID As String, ByVal Version As String, ByVal OSInfo As String, ByVal Exception As String, ByVal userState As Object)
            If (Me.SendExceptionReportEmailOperationCompleted Is Nothing) Then
                Me.SendExceptionReportEmailOperationCompleted = AddressOf Me.OnSendExceptionReportEmailOperationCompleted
            End If
            ' Uses the same cached-callback pattern as the other operations, with userState passed
            ' through unchanged to the completion event.
            Me.InvokeAsync("SendExceptionReportEmail", New Object() {Name, emailAddress, UserID, Version, OSInfo, Exception}, Me.SendExceptionReportEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendExceptionReportEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendExceptionReportEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendExceptionReportEmailCompleted(Me, New SendExceptionReportEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendEmailNotification", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmailNotification(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String) As Boolean
            ' The lightest operation, with three string arguments and the same Boolean result in
            ' element 0.
            Dim results() As Object = Me.Invoke("SendEmailNotification", New Object() {Name, emailAddress, Version})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendEmailNotificationAsync(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String)
            Me.SendEmailNotificationAsync(Name, emailAddress, Version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendEmailNotificationAsync(ByVal Name As String, ByVal emailAddress As String, ByVal Version As String, ByVal userState As Object)
            If (Me.SendEmailNotificationOperationCompleted Is Nothing) Then
                Me.SendEmailNotificationOperationCompleted = AddressOf Me.OnSendEmailNotificationOperationCompleted
            End If
            ' Completion is reported through SendEmailNotificationCompleted, and only if a handler
            ' was attached before the callback runs.
            Me.InvokeAsync("SendEmailNotification", New Object() {Name, emailAddress, Version}, Me.SendEmailNotificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmailNotificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmailNotificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmailNotificationCompleted(Me, New SendEmailNotificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call whose user state matches. Its completion event then reports
            ' Cancelled as True, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Partial Public Class LogSupportPackage
        
        ''' <summary>
        ''' Each property is backed by a private field. XmlSerializer reads and writes the public
        ''' properties, and a field left as Nothing is omitted from the message.
        ''' </summary>
        Private userInformationField As UserInfo
        
        Private productNameField As String
        
        Private problemDescriptionField As String
        
        ''' <summary>
        ''' XmlArrayItem with IsNullable False means null entries in the array are skipped rather
        ''' than written as nil elements, so the count received can be lower than the array length.
        ''' </summary>
        Private logsField() As Log
        
        '''<remarks/>
        Public Property UserInformation() As UserInfo
            Get
                Return Me.userInformationField
            End Get
            Set
                Me.userInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProblemDescription() As String
            Get
                Return Me.problemDescriptionField
            End Get
            Set
                Me.problemDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Logs() As Log()
            Get
                Return Me.logsField
            End Get
            Set
                Me.logsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Partial Public Class UserInfo
        
        ''' <summary>
        ''' All ten string fields start as Nothing, and each is serialized as an element named after
        ''' its property.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private userIDField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Private licenseCodeField As String
        
        Private userPasswordField As String
        
        ''' <summary>
        ''' Holds exception details already converted to text. It is a string, not an Exception
        ''' object.
        ''' </summary>
        Private exceptionField As String
        
        Private versionField As String
        
        Private oSInfoField As String
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Partial Public Class Log
        
        ''' <summary>
        ''' A single log entry as a name and a body string, with both serialized as child elements.
        ''' </summary>
        Private nameField As String
        
        Private bodyField As String
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Body() As String
            Get
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendLogSupportEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw results array taken from InvokeCompletedEventArgs, which can be unusable
        ''' when the call failed or was cancelled.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only the proxy in this assembly constructs these arguments. Error,
        ''' cancellation and user state go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when the call failed, wrapping the original error, or when it was
                ' cancelled. Only after a success does the next line read element 0.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendUpgardeRequestEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Has the same layout as the other completion args. The array is read only through Result,
        ''' after the base class has checked for error and cancellation.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Raises any stored error or cancellation first, so callers handling the event
                ' should check Error or Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendLogSupportPackageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Has the same shape as the other event-args types, with the results array stored as
        ''' received.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The guard comes before the index, so a failed call raises its error instead of
                ' failing on a missing element.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendExceptionReportEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the results for SendExceptionReportEmail in the same way.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for an error or cancellation before converting element 0 to Boolean.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendEmailNotificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the results array for SendEmailNotification.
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
                ' Reached only after RaiseExceptionIfNecessary succeeds, and returns the service's
                ' Boolean reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
