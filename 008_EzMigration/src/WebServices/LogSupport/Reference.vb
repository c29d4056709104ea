' Client proxy for a support-log service that offers two ways to submit a problem report, both
' returning a Boolean from the service. SendLogSupportEmail takes flat contact fields, product,
' description and a zip file name. SendLogSupportPackage takes a structured package object plus a
' zip file name. Each has a blocking form and two asynchronous overloads, whose completions run
' through a cached callback and raise a per-operation event carrying the results. The endpoint
' comes from application settings, and Url and UseDefaultCredentials share a flag, so credentials
' turned on by themselves for a localhost endpoint are turned off when the address moves away. The
' classes under #If False lay out the package as user details, product, problem description and an
' array of named log bodies.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.LogSupport

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LogSupportSoap", [Namespace]:="http://calrevel.com/webservices")>  _
    Public Class LogSupport
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One completion callback per operation, created on its first asynchronous call and reused
        ''' afterwards.
        ''' </summary>
        Private SendLogSupportEmailOperationCompleted As System.Threading.SendOrPostCallback

        Private SendLogSupportPackageOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials were enabled by the constructor itself for a
        ''' localhost address; becomes True on any assignment through UseDefaultCredentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' Passes through the shadowed Url setter; the setting must be an absolute URI, or
            ' building the Uri in IsLocalFileSystemWebService throws.
            Me.Url = My.MySettings.Default.EzMigration_WebServices_LogSupport_LogSupport
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Resets the mark left by the UseDefaultCredentials setter, so a later Url change
                ' may still clear these credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' E.g. moving from an automatic localhost:8080 setting to a remote host clears
                ' default credentials; moving between two localhost ports, or after the caller set
                ' credentials, changes nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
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
                ' Any caller assignment, True or False, fixes the choice against later Url
                ' changes.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised once per completed asynchronous call, on the context that started it, and only if
        ''' a handler is attached at that moment.
        ''' </summary>
        Public Event SendLogSupportEmailCompleted As SendLogSupportEmailCompletedEventHandler

        Public Event SendLogSupportPackageCompleted As SendLogSupportPackageCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendLogSupportEmail", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendLogSupportEmail(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String) As Boolean
            ' The seven strings go into the request in this order; results(0) holds the service's
            ' Boolean reply, already typed by the serializer.
            Dim results() As Object = Me.Invoke("SendLogSupportEmail", New Object() {zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendLogSupportEmailAsync(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String)
            Me.SendLogSupportEmailAsync(zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription, Nothing)
        End Sub

        ''' <summary>
        ''' userState, when not Nothing, tags this call for CancelAsync and comes back in the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub SendLogSupportEmailAsync(ByVal zipFileName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNumber As String, ByVal emailAddress As String, ByVal productName As String, ByVal problemDescription As String, ByVal userState As Object)
            If (Me.SendLogSupportEmailOperationCompleted Is Nothing) Then
                Me.SendLogSupportEmailOperationCompleted = AddressOf Me.OnSendLogSupportEmailOperationCompleted
            End If
            Me.InvokeAsync("SendLogSupportEmail", New Object() {zipFileName, firstName, lastName, phoneNumber, emailAddress, productName, problemDescription}, Me.SendLogSupportEmailOperationCompleted, userState)
        End Sub

        Private Sub OnSendLogSupportEmailOperationCompleted(ByVal arg As Object)
            ' Without a handler the reply and any error of the asynchronous call are dropped.
            If (Not (Me.SendLogSupportEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result on the args reads results(0), after error and cancellation are checked.
                RaiseEvent SendLogSupportEmailCompleted(Me, New SendLogSupportEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/SendLogSupportPackage", RequestNamespace:="http://calrevel.com/webservices", ResponseNamespace:="http://calrevel.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendLogSupportPackage(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String) As Boolean
            ' The package object is serialized as XML into the request next to the zip file name;
            ' results(0) is the Boolean reply.
            Dim results() As Object = Me.Invoke("SendLogSupportPackage", New Object() {logSupportPackage, zipFileName})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub SendLogSupportPackageAsync(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String)
            Me.SendLogSupportPackageAsync(logSupportPackage, zipFileName, Nothing)
        End Sub

        ''' <summary>
        ''' All calls of this operation share one cached callback and are told apart by userState.
        ''' </summary>
        Public Overloads Sub SendLogSupportPackageAsync(ByVal logSupportPackage As LogSupportPackage, ByVal zipFileName As String, ByVal userState As Object)
            If (Me.SendLogSupportPackageOperationCompleted Is Nothing) Then
                Me.SendLogSupportPackageOperationCompleted = AddressOf Me.OnSendLogSupportPackageOperationCompleted
            End If
            Me.InvokeAsync("SendLogSupportPackage", New Object() {logSupportPackage, zipFileName}, Me.SendLogSupportPackageOperationCompleted, userState)
        End Sub

        Private Sub OnSendLogSupportPackageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendLogSupportPackageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendLogSupportPackageCompleted(Me, New SendLogSupportPackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base class to cancel the pending call with the matching userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    ' These four types stand again in 014's Reference.vb, with the delegates and EventArgs this proxy
    ' lacks; EzMigration.vbproj builds that file with this one, so they are left out here.
#If False Then
    ''' <summary>
    ''' Body for SendLogSupportPackage: who reports, for which product, what went wrong, and the
    ''' collected logs; a plain property bag with no checks, so any member may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Public Class LogSupportPackage

        Private userInformationField As UserInfo

        Private productNameField As String

        Private problemDescriptionField As String

        ''' <summary>
        ''' Array of attached logs; Nothing means no Logs array is sent.
        ''' </summary>
        Private logsField() As Log

        Public Property UserInformation() As UserInfo
            Get
                Return Me.userInformationField
            End Get
            Set
                Me.userInformationField = value
            End Set
        End Property

        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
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

        ''' <summary>
        ''' With IsNullable set to False, Nothing entries in the array are written as no element at
        ''' all rather than as nil elements.
        ''' </summary>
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

    ''' <summary>
    ''' Contact details of the reporter; the same four values that SendLogSupportEmail takes as
    ''' separate strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Public Class UserInfo

        Private firstNameField As String

        Private lastNameField As String

        Private phoneNumberField As String

        Private emailAddressField As String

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
    End Class

    ''' <summary>
    ''' One log as a name and its full text body, both sent as plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
    Public Class Log

        Private nameField As String

        Private bodyField As String

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Body() As String
            Get
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion data for SendLogSupportEmailAsync, holding the service's Boolean reply in
    ''' results(0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendLogSupportEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when the call was cancelled or failed, before the Boolean is unboxed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
#End If

End Namespace
