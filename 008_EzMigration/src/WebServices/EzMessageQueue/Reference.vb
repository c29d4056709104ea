' Calls a remote SOAP service that returns the messages for a product name and a date string,
' either blocking or asynchronously with a completion event. The constructor reads the endpoint
' URL from application settings and turns on default credentials only when that URL is localhost
' on port 1024 or higher. The shadowed Url and UseDefaultCredentials properties share one flag
' that records whether the caller chose the credentials, so moving the URL off localhost drops
' credentials that were switched on automatically. Async calls share one cached callback, which
' wraps the raw results in GetProductMessagesForDateCompletedEventArgs before raising the event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzMessageQueue
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzMessageQueueSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class EzMessageQueue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused by every later one, so all requests complete
        ''' through the same handler.
        ''' </summary>
        Private GetProductMessagesForDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint; True once the caller has written UseDefaultCredentials or when the endpoint
        ''' was remote at construction.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, so the credential reset there runs against
            ' whatever URL the base class held before.
            Me.Url = Global.EzMigration.My.MySettings.Default.EzMigration_WebServices_EzMessageQueue_EzMessageQueue
            ' Example: host "localhost" on port 8080 passes, but port 80 fails the 1024 test, so a
            ' local server on the default HTTP port is treated as remote and gets no automatic
            ' credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Writing the property just set the flag to True, so it is put back to False to
                ' mark these credentials as automatic rather than chosen.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a remote endpoint nothing is turned on, and the flag keeps later Url
                ' changes from touching the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the old URL is local, the credentials were automatic, and
                ' the new URL is not local. Example: localhost:8080 to a remote host clears
                ' UseDefaultCredentials, while localhost:8080 to localhost:9090 keeps it.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False.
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
                ' Any write, even of the current value, counts as the caller's choice, and later
                ' Url changes will then leave it alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetProductMessagesForDateCompleted As GetProductMessagesForDateCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductMessagesForDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductMessagesForDate(ByVal productName As String, ByVal [date] As String) As Message()
            ' Blocks until the response arrives; transport and SOAP faults surface as exceptions
            ' from Invoke, and the argument order must match the operation's parameters.
            Dim results() As Object = Me.Invoke("GetProductMessagesForDate", New Object() {productName, [date]})
            ' The first slot of the results array holds the return value; with Option Strict Off
            ' the cast is checked at run time.
            Return CType(results(0),Message())
        End Function
        
        Public Overloads Sub GetProductMessagesForDateAsync(ByVal productName As String, ByVal [date] As String)
            ' Passes Nothing as the user state, so the completion handler cannot tell overlapping
            ' calls apart by state.
            Me.GetProductMessagesForDateAsync(productName, [date], Nothing)
        End Sub
        
        Public Overloads Sub GetProductMessagesForDateAsync(ByVal productName As String, ByVal [date] As String, ByVal userState As Object)
            If (Me.GetProductMessagesForDateOperationCompleted Is Nothing) Then
                Me.GetProductMessagesForDateOperationCompleted = AddressOf Me.OnGetProductMessagesForDateOperationCompleted
            End If
            ' The base class posts the completion through the cached callback, which receives an
            ' InvokeCompletedEventArgs.
            Me.InvokeAsync("GetProductMessagesForDate", New Object() {productName, [date]}, Me.GetProductMessagesForDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductMessagesForDateOperationCompleted(ByVal arg As Object)
            ' GetProductMessagesForDateCompletedEvent is the backing field VB creates for the
            ' event; with no handler attached, the result and any error are dropped.
            If (Not (Me.GetProductMessagesForDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductMessagesForDateCompleted(Me, New GetProductMessagesForDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the user state on to the base class, which cancels the pending call that was
        ''' started with that same state object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for the host localhost, compared without regard to case, on a port of 1024 or
        ''' above; Nothing or String.Empty returns False before any parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A malformed or relative string makes the Uri constructor throw, which propagates out
            ' of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The item type of the message array; XmlSerializer fills each property from the element of
    ''' the same name in the service's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Message
        
        ''' <summary>
        ''' An Integer, so it reads 0 when the response omits the element.
        ''' </summary>
        Private idField As Integer
        
        Private titleField As String
        
        Private bodyField As String
        
        Private uRLField As String
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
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
        
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductMessagesForDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these; the results array is kept as received and
        ''' cast only when read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Message()
            Get
                ' Throws the stored error if the call failed, or an exception if it was cancelled,
                ' so check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Message())
            End Get
        End Property
    End Class
    
End Namespace
