' Client proxy that sends a product name and parallel arrays of questions and answers to a SOAP
' endpoint whose address comes from application settings. A call either blocks through
' EmailSurveyResults or runs in the background through EmailSurveyResultsAsync. A background
' call's completion comes back through a cached callback and is raised as
' EmailSurveyResultsCompleted. The Url and UseDefaultCredentials properties share a flag. It lets
' default credentials turn on by themselves for a localhost endpoint and turn off again when the
' address moves elsewhere, unless a caller has set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzSurvey

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzSurveySoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class EzSurvey
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback handed to InvokeAsync; created on the first asynchronous call and
        ''' reused for every later one on this instance.
        ''' </summary>
        Private EmailSurveyResultsOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False when the constructor switched default credentials on by itself for a localhost
        ''' address; any assignment through UseDefaultCredentials makes it True, which stops the Url
        ''' setter from switching them off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' The settings value must parse as an absolute URI, because
            ' IsLocalFileSystemWebService hands it to System.Uri, which throws on a relative
            ' address.
            Me.Url = My.MySettings.Default.EzMigration_WebServices_EzSurvey_EzSurvey
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Resets the mark that the UseDefaultCredentials setter just made, so a later Url
                ' change can still undo this automatic choice.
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
                ' Credentials are dropped only when leaving an automatic localhost setting for a
                ' non-local address; e.g. localhost:8080 to a remote host clears them, while
                ' localhost:8080 to localhost:9090 keeps them.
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
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event EmailSurveyResultsCompleted As EmailSurveyResultsCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EmailSurveyResults", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EmailSurveyResults(ByVal productName As String, ByVal questions() As String, ByVal answers() As String)
            ' The argument order fixes the element order in the request; the operation returns
            ' nothing, so Invoke's result array is ignored.
            Me.Invoke("EmailSurveyResults", New Object() {productName, questions, answers})
        End Sub

        Public Overloads Sub EmailSurveyResultsAsync(ByVal productName As String, ByVal questions() As String, ByVal answers() As String)
            Me.EmailSurveyResultsAsync(productName, questions, answers, Nothing)
        End Sub

        ''' <summary>
        ''' userState tags this call so its completion can be told apart from other pending calls
        ''' and so CancelAsync can target it.
        ''' </summary>
        Public Overloads Sub EmailSurveyResultsAsync(ByVal productName As String, ByVal questions() As String, ByVal answers() As String, ByVal userState As Object)
            If (Me.EmailSurveyResultsOperationCompleted Is Nothing) Then
                Me.EmailSurveyResultsOperationCompleted = AddressOf Me.OnEmailSurveyResultsOperationCompleted
            End If
            Me.InvokeAsync("EmailSurveyResults", New Object() {productName, questions, answers}, Me.EmailSurveyResultsOperationCompleted, userState)
        End Sub

        Private Sub OnEmailSurveyResultsOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome, including any error, is dropped.
            If (Not (Me.EmailSurveyResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EmailSurveyResultsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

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

End Namespace
