' Client proxy for a licensing SOAP service with four operations: IsLicenseEligible checks a
' license code, SetActivationDate sends a code with product, scheme and customer ID,
' SetNewActivationDate sends an old and a new code with scheme and customer ID, and GetUpgradeURL
' fetches a URL string for a product and code. Each operation has a blocking form that returns the
' unpacked result and a pair of asynchronous overloads. Their completion passes through a lazily
' cached callback into a per-operation event. The two operations that return a value wrap it in
' the EventArgs classes defined below. The endpoint comes from application settings, and Url and
' UseDefaultCredentials share a flag that keeps automatic localhost credentials from outliving a
' move to another host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzUpgrade

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzUpgradeSoap", [Namespace]:="http://calrevel.com/webservices/EzUpgrade")>  _
    Public Class EzUpgrade
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One completion callback per operation, each filled on the first asynchronous call of
        ''' that operation and reused afterwards.
        ''' </summary>
        Private IsLicenseEligibleOperationCompleted As System.Threading.SendOrPostCallback

        Private SetActivationDateOperationCompleted As System.Threading.SendOrPostCallback

        Private SetNewActivationDateOperationCompleted As System.Threading.SendOrPostCallback

        Private GetUpgradeURLOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only after the constructor enabled default credentials by itself for a localhost
        ''' address; any assignment through UseDefaultCredentials sets it True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter; the settings value must be an absolute URI, or
            ' IsLocalFileSystemWebService throws when the Uri is built.
            Me.Url = My.MySettings.Default.EzMigration_WebServices_EzUpgrade_EzUpgrade
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Undoes the explicit mark the UseDefaultCredentials setter just made, so the
                ' choice counts as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address the Url setter will never clear credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: after the constructor auto-enabled credentials for localhost on port
                ' 5000, pointing Url at a remote host clears them; this goes through MyBase so the
                ' flag stays False.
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
                ' Setting the flag means later Url changes leave this value as the caller chose
                ' it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Each event fires once per completed asynchronous call, on the context that started it,
        ''' and only if a handler is attached when the call completes.
        ''' </summary>
        Public Event IsLicenseEligibleCompleted As IsLicenseEligibleCompletedEventHandler

        Public Event SetActivationDateCompleted As SetActivationDateCompletedEventHandler

        Public Event SetNewActivationDateCompleted As SetNewActivationDateCompletedEventHandler

        Public Event GetUpgradeURLCompleted As GetUpgradeURLCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzUpgrade/IsLicenseEligible", RequestNamespace:="http://calrevel.com/webservices/EzUpgrade", ResponseNamespace:="http://calrevel.com/webservices/EzUpgrade", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsLicenseEligible(ByVal licenseCode As String) As Boolean
            ' results(0) is the deserialized return value, already typed Boolean by the
            ' serializer, so CType only unboxes it.
            Dim results() As Object = Me.Invoke("IsLicenseEligible", New Object() {licenseCode})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub IsLicenseEligibleAsync(ByVal licenseCode As String)
            Me.IsLicenseEligibleAsync(licenseCode, Nothing)
        End Sub

        ''' <summary>
        ''' userState may be Nothing; a non-null value is handed back in the completed event and is
        ''' the key CancelAsync uses to target this call.
        ''' </summary>
        Public Overloads Sub IsLicenseEligibleAsync(ByVal licenseCode As String, ByVal userState As Object)
            If (Me.IsLicenseEligibleOperationCompleted Is Nothing) Then
                Me.IsLicenseEligibleOperationCompleted = AddressOf Me.OnIsLicenseEligibleOperationCompleted
            End If
            Me.InvokeAsync("IsLicenseEligible", New Object() {licenseCode}, Me.IsLicenseEligibleOperationCompleted, userState)
        End Sub

        Private Sub OnIsLicenseEligibleOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsLicenseEligibleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results are not read here; IsLicenseEligibleCompletedEventArgs.Result
                ' reads them later, after checking for an error or a cancellation.
                RaiseEvent IsLicenseEligibleCompleted(Me, New IsLicenseEligibleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzUpgrade/SetActivationDate", RequestNamespace:="http://calrevel.com/webservices/EzUpgrade", ResponseNamespace:="http://calrevel.com/webservices/EzUpgrade", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetActivationDate(ByVal licenseCode As String, ByVal product As Products, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer)
            ' No return value; a SOAP fault from the service surfaces as an exception thrown by
            ' Invoke.
            Me.Invoke("SetActivationDate", New Object() {licenseCode, product, scheme, schemeCustomerID})
        End Sub

        Public Overloads Sub SetActivationDateAsync(ByVal licenseCode As String, ByVal product As Products, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer)
            Me.SetActivationDateAsync(licenseCode, product, scheme, schemeCustomerID, Nothing)
        End Sub

        ''' <summary>
        ''' Every call of this operation reports through the same cached callback, so concurrent
        ''' calls are told apart only by their userState.
        ''' </summary>
        Public Overloads Sub SetActivationDateAsync(ByVal licenseCode As String, ByVal product As Products, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer, ByVal userState As Object)
            If (Me.SetActivationDateOperationCompleted Is Nothing) Then
                Me.SetActivationDateOperationCompleted = AddressOf Me.OnSetActivationDateOperationCompleted
            End If
            Me.InvokeAsync("SetActivationDate", New Object() {licenseCode, product, scheme, schemeCustomerID}, Me.SetActivationDateOperationCompleted, userState)
        End Sub

        Private Sub OnSetActivationDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetActivationDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no result, so a plain AsyncCompletedEventArgs with error,
                ' cancellation and user state is enough.
                RaiseEvent SetActivationDateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzUpgrade/SetNewActivationDate", RequestNamespace:="http://calrevel.com/webservices/EzUpgrade", ResponseNamespace:="http://calrevel.com/webservices/EzUpgrade", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetNewActivationDate(ByVal oldLicenseCode As String, ByVal newLicenseCode As String, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer)
            ' oldLicenseCode and newLicenseCode are sent in this order, so their positions in the
            ' array must match the service's parameters.
            Me.Invoke("SetNewActivationDate", New Object() {oldLicenseCode, newLicenseCode, scheme, schemeCustomerID})
        End Sub

        Public Overloads Sub SetNewActivationDateAsync(ByVal oldLicenseCode As String, ByVal newLicenseCode As String, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer)
            Me.SetNewActivationDateAsync(oldLicenseCode, newLicenseCode, scheme, schemeCustomerID, Nothing)
        End Sub

        Public Overloads Sub SetNewActivationDateAsync(ByVal oldLicenseCode As String, ByVal newLicenseCode As String, ByVal scheme As LicenseScheme, ByVal schemeCustomerID As Integer, ByVal userState As Object)
            If (Me.SetNewActivationDateOperationCompleted Is Nothing) Then
                Me.SetNewActivationDateOperationCompleted = AddressOf Me.OnSetNewActivationDateOperationCompleted
            End If
            Me.InvokeAsync("SetNewActivationDate", New Object() {oldLicenseCode, newLicenseCode, scheme, schemeCustomerID}, Me.SetNewActivationDateOperationCompleted, userState)
        End Sub

        Private Sub OnSetNewActivationDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetNewActivationDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result to carry, so a plain AsyncCompletedEventArgs is raised.
                RaiseEvent SetNewActivationDateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzUpgrade/GetUpgradeURL", RequestNamespace:="http://calrevel.com/webservices/EzUpgrade", ResponseNamespace:="http://calrevel.com/webservices/EzUpgrade", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpgradeURL(ByVal product As Products, ByVal licenseCode As String) As String
            Dim results() As Object = Me.Invoke("GetUpgradeURL", New Object() {product, licenseCode})
            ' If the response holds no value, results(0) is Nothing and so is the returned string.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub GetUpgradeURLAsync(ByVal product As Products, ByVal licenseCode As String)
            Me.GetUpgradeURLAsync(product, licenseCode, Nothing)
        End Sub

        Public Overloads Sub GetUpgradeURLAsync(ByVal product As Products, ByVal licenseCode As String, ByVal userState As Object)
            If (Me.GetUpgradeURLOperationCompleted Is Nothing) Then
                Me.GetUpgradeURLOperationCompleted = AddressOf Me.OnGetUpgradeURLOperationCompleted
            End If
            Me.InvokeAsync("GetUpgradeURL", New Object() {product, licenseCode}, Me.GetUpgradeURLOperationCompleted, userState)
        End Sub

        Private Sub OnGetUpgradeURLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUpgradeURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results are wrapped so the URL can be read through Result only after the
                ' error and cancellation checks.
                RaiseEvent GetUpgradeURLCompleted(Me, New GetUpgradeURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending call whose userState matches.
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

    ''' <summary>
    ''' Completion data for IsLicenseEligibleAsync: the Boolean answer plus the error, cancellation
    ''' and user state from the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsLicenseEligibleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw response values; index 0 holds the return value.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so instances are built from InvokeCompletedEventArgs inside this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws InvalidOperationException if the call was cancelled, or a
                ' TargetInvocationException wrapping the error if it failed, so results(0) is read
                ' only after success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for GetUpgradeURLAsync, holding the URL string returned by the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUpgradeURLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' The same error and cancellation check runs before the string is unpacked.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

End Namespace
