' Wraps a remote SOAP registration service with two operations: sending one customer's
' registration details, and fetching the customers registered between two dates. Both are offered
' as a blocking call and as an async call whose completion is raised as an event. The constructor
' reads the endpoint URL from application settings. The shadowed Url and UseDefaultCredentials
' properties share a flag, so default credentials switched on for a localhost endpoint on port
' 1024 or higher are switched off again when the URL moves to a non-local address, unless the
' caller set them. Customer is the deserialized record, and GetCustomersByDateCompletedEventArgs
' carries the async result.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzRegistration
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzRegistrationSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class EzRegistration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached callback for RegisterCustomer completions, created on the first async call; each
        ''' operation keeps its own, so one operation's completions never reach the other's event.
        ''' </summary>
        Private RegisterCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for GetCustomersByDate completions, created lazily like the one above.
        ''' </summary>
        Private GetCustomersByDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically for a local endpoint;
        ''' any write through the UseDefaultCredentials property sets it to True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed setter, so its credential check runs against the URL
            ' the base class held before this assignment.
            Me.Url = Global.EzMigration.My.MySettings.Default.EzMigration_WebServices_EzRegistration_EzRegistration
            ' Example: localhost on port 5000 turns default credentials on; localhost on port 80
            ' does not, because 80 is below 1024.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The property write above set the flag to True; resetting it marks these
                ' credentials as automatic, so Url changes may undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint leaves credentials as they are and protects that setting from
                ' later Url changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when leaving a local URL for a non-local one while
                ' they are still automatic. Example: localhost:5000 to a remote host clears them;
                ' localhost:5000 to localhost:6000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Sets the base property directly, so the flag is not changed.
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
                MyBase.UseDefaultCredentials = value
                ' From here on, Url changes never alter the credentials the caller chose.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RegisterCustomerCompleted As RegisterCustomerCompletedEventHandler
        
        Public Event GetCustomersByDateCompleted As GetCustomersByDateCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterCustomer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RegisterCustomer(ByVal product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String)
            ' The thirteen values go out positionally and must stay in the order of the method's
            ' parameters; the operation returns nothing, so the result array is ignored, but
            ' faults still surface as exceptions from Invoke.
            Me.Invoke("RegisterCustomer", New Object() {product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID})
        End Sub
        
        Public Overloads Sub RegisterCustomerAsync(ByVal product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String)
            ' Nothing as the user state means the completion handler gets no way to match this
            ' call.
            Me.RegisterCustomerAsync(product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID, Nothing)
        End Sub
        
        Public Overloads Sub RegisterCustomerAsync(ByVal product As Products, ByVal firstName As String, ByVal lastName As String, ByVal email As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal phoneNumber As String, ByVal distributorID As String, ByVal userState As Object)
            If (Me.RegisterCustomerOperationCompleted Is Nothing) Then
                Me.RegisterCustomerOperationCompleted = AddressOf Me.OnRegisterCustomerOperationCompleted
            End If
            ' The argument array must list the values in the same order as the blocking call
            ' above.
            Me.InvokeAsync("RegisterCustomer", New Object() {product, firstName, lastName, email, company, address1, address2, city, state, zip, country, phoneNumber, distributorID}, Me.RegisterCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterCustomerOperationCompleted(ByVal arg As Object)
            ' RegisterCustomerCompletedEvent is the event's backing field; with no handler
            ' attached, errors from the async call go unnoticed.
            If (Not (Me.RegisterCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result is returned, so the plain AsyncCompletedEventArgs is enough and only
                ' the error, cancel flag and user state are passed on.
                RaiseEvent RegisterCustomerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCustomersByDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomersByDate(ByVal dateFrom As Date, ByVal dateTo As Date) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> Customer()
            ' The dates are serialized as XML date-time values; the order dateFrom, dateTo must
            ' match the operation's parameters.
            Dim results() As Object = Me.Invoke("GetCustomersByDate", New Object() {dateFrom, dateTo})
            ' The first slot holds the returned Customer array; with Option Strict Off the cast is
            ' checked only at run time.
            Return CType(results(0),Customer())
        End Function
        
        Public Overloads Sub GetCustomersByDateAsync(ByVal dateFrom As Date, ByVal dateTo As Date)
            Me.GetCustomersByDateAsync(dateFrom, dateTo, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomersByDateAsync(ByVal dateFrom As Date, ByVal dateTo As Date, ByVal userState As Object)
            If (Me.GetCustomersByDateOperationCompleted Is Nothing) Then
                Me.GetCustomersByDateOperationCompleted = AddressOf Me.OnGetCustomersByDateOperationCompleted
            End If
            ' Completion runs OnGetCustomersByDateOperationCompleted with the raw
            ' InvokeCompletedEventArgs.
            Me.InvokeAsync("GetCustomersByDate", New Object() {dateFrom, dateTo}, Me.GetCustomersByDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomersByDateOperationCompleted(ByVal arg As Object)
            ' Skips building the event args when no handler is attached.
            If (Not (Me.GetCustomersByDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is passed through unchanged, and
                ' GetCustomersByDateCompletedEventArgs casts it when Result is read.
                RaiseEvent GetCustomersByDateCompleted(Me, New GetCustomersByDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with this same user state object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Nothing or String.Empty returns False; otherwise the URL is parsed, and only host
        ''' localhost, in any case, on a port of 1024 or more counts.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws on a malformed or relative URL, so a bad setting fails at construction or on
            ' assignment to Url.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' One returned registration record; each property maps to the same-named element in the
    ''' service namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Customer
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Kept as text rather than a Date, so it is not parsed and reaches callers exactly as the
        ''' service sent it.
        ''' </summary>
        Private registrationDateField As String
        
        Private distributorField As String
        
        Private productField As String
        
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
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property RegistrationDate() As String
            Get
                Return Me.registrationDateField
            End Get
            Set
                Me.registrationDateField = value
            End Set
        End Property
        
        Public Property Distributor() As String
            Get
                Return Me.distributorField
            End Get
            Set
                Me.distributorField = value
            End Set
        End Property
        
        Public Property Product() As String
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomersByDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these; the results array is held without being
        ''' inspected until Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Customer()
            Get
                ' Throws the stored error, or an exception for a cancelled call, before the cast
                ' runs, so check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' The first slot holds the returned array, which may be Nothing if the response
                ' carried none.
                Return CType(Me.results(0),Customer())
            End Get
        End Property
    End Class
    
End Namespace
