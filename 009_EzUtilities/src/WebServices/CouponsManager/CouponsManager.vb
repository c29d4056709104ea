Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.CouponsManager
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CouponsManagerSoap", [Namespace]:="http://calrevel.com/webservices/Coupons")>  _
    Partial Public Class CouponsManager
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback per operation, created on the first asynchronous call and reused
        ''' afterwards.
        ''' </summary>
        Private QueryCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCouponsInfoPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadCouponsValueOperationCompleted As System.Threading.SendOrPostCallback
        
        Private QueryCoupon_AOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials came from the caller; only values set
        ''' automatically are undone when Url moves away from a local address.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' MyBase.New runs first, so the base protocol is set up before the Url and credential
            ' properties below are assigned through the shadowing members.
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter of this class. That setter checks
            ' credentials against the address held before this assignment, not only the new one.
            Me.Url = My.MySettings.Default.EzMigration_WebServices_CouponsManager_CouponsManager
            ' A localhost endpoint on port 1024 or above gets default credentials automatically.
            ' They are flagged as not explicit, so a later non-local Url can turn them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me.UseDefaultCredentials runs the shadowing setter, which sets
                ' the explicit flag to True. The next line has to put the flag back to False so
                ' this automatic value can still be undone.
                Me.UseDefaultCredentials = true
                ' This False is what later allows the Url setter to switch default credentials off
                ' again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local address at construction counts as explicit. No later Url assignment
                ' on this instance will then touch UseDefaultCredentials, because the setter's
                ' condition needs the flag to be False.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The rule here runs only for assignments made through this class type. Through a
        ''' SoapHttpClientProtocol reference, the base setter runs unchanged.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when leaving a local address for a non-local one,
                ' and only if the caller never set them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check reads the old
                ' address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even one repeating the current value, stops later Url changes
                ' from resetting credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event QueryCouponCompleted As QueryCouponCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCouponsInfoPathCompleted As GetCouponsInfoPathCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadCouponsValueCompleted As LoadCouponsValueCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryCoupon_ACompleted As QueryCoupon_ACompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/Coupons/QueryCoupon", RequestNamespace:="http://calrevel.com/webservices/Coupons", ResponseNamespace:="http://calrevel.com/webservices/Coupons", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QueryCoupon(ByRef RequestCoupon As RequestCoupon) As Boolean
            ' Element 0 is the return value, and element 1 is the RequestCoupon sent back for the
            ' ByRef parameter.
            Dim results() As Object = Me.Invoke("QueryCoupon", New Object() {RequestCoupon})
            ' The caller's variable is replaced with the object deserialised from the response, so
            ' it no longer refers to the one it passed in.
            RequestCoupon = CType(results(1),RequestCoupon)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub QueryCouponAsync(ByVal RequestCoupon As RequestCoupon)
            ' With userState left as Nothing, the completion handler receives Nothing in
            ' UserState.
            Me.QueryCouponAsync(RequestCoupon, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryCouponAsync(ByVal RequestCoupon As RequestCoupon, ByVal userState As Object)
            If (Me.QueryCouponOperationCompleted Is Nothing) Then
                Me.QueryCouponOperationCompleted = AddressOf Me.OnQueryCouponOperationCompleted
            End If
            ' InvokeAsync returns at once. OnQueryCouponOperationCompleted runs when the response
            ' arrives, and userState is carried through to the event arguments.
            Me.InvokeAsync("QueryCoupon", New Object() {RequestCoupon}, Me.QueryCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryCouponOperationCompleted(ByVal arg As Object)
            ' QueryCouponCompletedEvent is the field behind the event. With no handlers attached,
            ' the result is discarded.
            If (Not (Me.QueryCouponCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs built by InvokeAsync. Its Results array has
                ' the same layout the synchronous QueryCoupon reads, with the Boolean at index 0.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed call does not throw here. The exception travels in Error, and Cancelled
                ' is True when the call was cancelled, so handlers must check both before reading
                ' the result.
                RaiseEvent QueryCouponCompleted(Me, New QueryCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/Coupons/GetCouponsInfoPath", RequestNamespace:="http://calrevel.com/webservices/Coupons", ResponseNamespace:="http://calrevel.com/webservices/Coupons", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCouponsInfoPath() As String
            ' New Object(-1) {} is an empty array, because the operation takes no parameters.
            Dim results() As Object = Me.Invoke("GetCouponsInfoPath", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCouponsInfoPathAsync()
            Me.GetCouponsInfoPathAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCouponsInfoPathAsync(ByVal userState As Object)
            If (Me.GetCouponsInfoPathOperationCompleted Is Nothing) Then
                Me.GetCouponsInfoPathOperationCompleted = AddressOf Me.OnGetCouponsInfoPathOperationCompleted
            End If
            ' Follows the same pattern as QueryCouponAsync, but with an empty parameter array.
            Me.InvokeAsync("GetCouponsInfoPath", New Object(-1) {}, Me.GetCouponsInfoPathOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCouponsInfoPathOperationCompleted(ByVal arg As Object)
            ' As with the other completion handlers, nothing is raised and the result is discarded
            ' when no handler is attached.
            If (Not (Me.GetCouponsInfoPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCouponsInfoPathCompleted(Me, New GetCouponsInfoPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/Coupons/LoadCouponsValue", RequestNamespace:="http://calrevel.com/webservices/Coupons", ResponseNamespace:="http://calrevel.com/webservices/Coupons", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LoadCouponsValue(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef OemAccounts() As OemAccount)
            ' Because of IsNullable:=false on the parameter's item attribute, Nothing items in the
            ' array are left out of the request rather than written as nil elements.
            Dim results() As Object = Me.Invoke("LoadCouponsValue", New Object() {OemAccounts})
            ' With no return value, element 0 holds the array sent back for the ByRef parameter.
            OemAccounts = CType(results(0),OemAccount())
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadCouponsValueAsync(ByVal OemAccounts() As OemAccount)
            ' Delegates to the overload below with userState set to Nothing.
            Me.LoadCouponsValueAsync(OemAccounts, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LoadCouponsValueAsync(ByVal OemAccounts() As OemAccount, ByVal userState As Object)
            If (Me.LoadCouponsValueOperationCompleted Is Nothing) Then
                Me.LoadCouponsValueOperationCompleted = AddressOf Me.OnLoadCouponsValueOperationCompleted
            End If
            ' The asynchronous form has no ByRef parameter. The array returned by the service
            ' reaches the caller only through LoadCouponsValueCompletedEventArgs, and the array
            ' passed in here is not replaced.
            Me.InvokeAsync("LoadCouponsValue", New Object() {OemAccounts}, Me.LoadCouponsValueOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadCouponsValueOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when no handler is attached, so the returned accounts are then
            ' lost.
            If (Not (Me.LoadCouponsValueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadCouponsValueCompleted(Me, New LoadCouponsValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/Coupons/QueryCoupon_A", RequestNamespace:="http://calrevel.com/webservices/Coupons", ResponseNamespace:="http://calrevel.com/webservices/Coupons", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QueryCoupon_A() As Boolean
            ' Unlike QueryCoupon, this operation sends no parameters and returns only the Boolean
            ' at index 0.
            Dim results() As Object = Me.Invoke("QueryCoupon_A", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub QueryCoupon_AAsync()
            Me.QueryCoupon_AAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryCoupon_AAsync(ByVal userState As Object)
            If (Me.QueryCoupon_AOperationCompleted Is Nothing) Then
                Me.QueryCoupon_AOperationCompleted = AddressOf Me.OnQueryCoupon_AOperationCompleted
            End If
            ' Same pattern as the other asynchronous starters. The callback field is filled on
            ' first use and then reused.
            Me.InvokeAsync("QueryCoupon_A", New Object(-1) {}, Me.QueryCoupon_AOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryCoupon_AOperationCompleted(ByVal arg As Object)
            ' Raises nothing when there are no subscribers.
            If (Not (Me.QueryCoupon_ACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent QueryCoupon_ACompleted(Me, New QueryCoupon_ACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' With no address to inspect, it is treated as non-local.
                Return false
            End If
            ' A relative or malformed address makes this constructor throw UriFormatException,
            ' which then surfaces from the Url setter or the constructor that called this
            ' function.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
