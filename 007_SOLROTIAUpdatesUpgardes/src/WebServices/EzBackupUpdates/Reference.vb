' Client proxy for a SOAP updates web service reached over HTTP. All five operations follow one
' pattern: a blocking method calls Invoke and unpacks the returned object array, where index 0 is
' the return value and index 1 is the new value of the ByRef parameter where there is one.
' Alongside it, a pair of Async overloads calls InvokeAsync with a callback created on first use,
' and that callback raises a Completed event carrying a typed event-args object. The Url and
' UseDefaultCredentials properties are shadowed so that default credentials, switched on for a
' localhost endpoint, are switched off again when the URL moves elsewhere, unless the caller chose
' them. EzFilesVersions is the file record the service exchanges.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzBackupUpdates
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzBackupUpdatesSoap", [Namespace]:="http://calrevel.com/webservices/EzBackupUpdates")>  _
    Partial Public Class EzBackupUpdates
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion callback per operation. Each stays Nothing until the first Async
        ''' call of that operation creates it, and later calls reuse the same delegate.
        ''' </summary>
        Private GetAvalibleUpdateFilesListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestAvalibleUpdateFilesListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNextUpdateFileNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentUpadteFileVerstionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentUpadteFileCreationDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller, or the constructor for a non-local URL, has settled the
        ''' credentials. While it is False, the Url setter may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me runs the shadowed Url setter of this class rather than the base
            ' property directly.
            Me.Url = My.MySettings.Default.FTPFunctions_WebServices_EzBackupUpdates_EzBackupUpdates
            ' For a localhost URL on a port of 1024 or above, the process's default credentials
            ' are used but recorded as not explicit, so moving Url to another host later clears
            ' them. Any other URL marks the choice as explicit and leaves credentials to the
            ' caller.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which marks the choice as
                ' explicit. The next line must therefore come after it, to reset the flag to
                ' False.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a change of endpoint can undo credentials that were
        ''' switched on only because the service was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the caller has not
                ' chosen credentials, and the new URL is not local. For example, moving from
                ' localhost port 8080 to a remote host, or to localhost port 80, clears default
                ' credentials. A move from localhost port 8080 to port 9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the credentials as chosen by the
        ''' caller. From then on the Url setter never changes them.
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
        Public Event GetAvalibleUpdateFilesListCompleted As GetAvalibleUpdateFilesListCompletedEventHandler
        
        '''<remarks/>
        Public Event TestAvalibleUpdateFilesListCompleted As TestAvalibleUpdateFilesListCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNextUpdateFileNameCompleted As GetNextUpdateFileNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCurrentUpadteFileVerstionCompleted As GetCurrentUpadteFileVerstionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCurrentUpadteFileCreationDateCompleted As GetCurrentUpadteFileCreationDateCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzBackupUpdates/GetAvalibleUpdateFilesList", RequestNamespace:="http://calrevel.com/webservices/EzBackupUpdates", ResponseNamespace:="http://calrevel.com/webservices/EzBackupUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAvalibleUpdateFilesList(ByVal Version As String, ByRef FileVersionPath As String) As Integer
            ' FileVersionPath is both sent and received. Its current value goes into the request,
            ' and results(1) holds the value returned for it.
            Dim results() As Object = Me.Invoke("GetAvalibleUpdateFilesList", New Object() {Version, FileVersionPath})
            ' Overwrites the caller's variable with the service's value. The Integer result comes
            ' from results(0).
            FileVersionPath = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAvalibleUpdateFilesListAsync(ByVal Version As String, ByVal FileVersionPath As String)
            ' Convenience overload that passes Nothing as user state. Without a user state, a
            ' handler cannot tell concurrent calls of this operation apart.
            Me.GetAvalibleUpdateFilesListAsync(Version, FileVersionPath, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAvalibleUpdateFilesListAsync(ByVal Version As String, ByVal FileVersionPath As String, ByVal userState As Object)
            If (Me.GetAvalibleUpdateFilesListOperationCompleted Is Nothing) Then
                Me.GetAvalibleUpdateFilesListOperationCompleted = AddressOf Me.OnGetAvalibleUpdateFilesListOperationCompleted
            End If
            ' Returns at once. Because the Async method has no ByRef parameter, the returned
            ' FileVersionPath is available only from the Completed event arguments.
            Me.InvokeAsync("GetAvalibleUpdateFilesList", New Object() {Version, FileVersionPath}, Me.GetAvalibleUpdateFilesListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAvalibleUpdateFilesListOperationCompleted(ByVal arg As Object)
            ' GetAvalibleUpdateFilesListCompletedEvent is the implicit backing field of the event.
            ' With no handler attached, the result and any error are dropped unseen.
            If (Not (Me.GetAvalibleUpdateFilesListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, cancellation and user state are passed through unchanged. The results
                ' array is handed over as received and is read only when a property of the event
                ' arguments is accessed.
                RaiseEvent GetAvalibleUpdateFilesListCompleted(Me, New GetAvalibleUpdateFilesListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzBackupUpdates/TestAvalibleUpdateFilesList", RequestNamespace:="http://calrevel.com/webservices/EzBackupUpdates", ResponseNamespace:="http://calrevel.com/webservices/EzBackupUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestAvalibleUpdateFilesList(ByVal Version As String) As Integer
            ' Only the Integer in results(0) comes back; there is no ByRef parameter.
            Dim results() As Object = Me.Invoke("TestAvalibleUpdateFilesList", New Object() {Version})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestAvalibleUpdateFilesListAsync(ByVal Version As String)
            Me.TestAvalibleUpdateFilesListAsync(Version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestAvalibleUpdateFilesListAsync(ByVal Version As String, ByVal userState As Object)
            If (Me.TestAvalibleUpdateFilesListOperationCompleted Is Nothing) Then
                Me.TestAvalibleUpdateFilesListOperationCompleted = AddressOf Me.OnTestAvalibleUpdateFilesListOperationCompleted
            End If
            Me.InvokeAsync("TestAvalibleUpdateFilesList", New Object() {Version}, Me.TestAvalibleUpdateFilesListOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestAvalibleUpdateFilesListOperationCompleted(ByVal arg As Object)
            ' Follows the same pattern as the other handlers: the event is raised only when a
            ' handler is attached.
            If (Not (Me.TestAvalibleUpdateFilesListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestAvalibleUpdateFilesListCompleted(Me, New TestAvalibleUpdateFilesListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzBackupUpdates/GetNextUpdateFileName", RequestNamespace:="http://calrevel.com/webservices/EzBackupUpdates", ResponseNamespace:="http://calrevel.com/webservices/EzBackupUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNextUpdateFileName(ByVal Version As String, ByVal Index As Integer, ByRef NextFile As EzFilesVersions) As Boolean
            ' NextFile is sent with the request as well as returned. Version, Index and NextFile
            ' go in the order listed in the array.
            Dim results() As Object = Me.Invoke("GetNextUpdateFileName", New Object() {Version, Index, NextFile})
            ' The caller's NextFile is replaced by the record deserialized from results(1), so an
            ' object passed in is not updated in place.
            NextFile = CType(results(1),EzFilesVersions)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNextUpdateFileNameAsync(ByVal Version As String, ByVal Index As Integer, ByVal NextFile As EzFilesVersions)
            Me.GetNextUpdateFileNameAsync(Version, Index, NextFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNextUpdateFileNameAsync(ByVal Version As String, ByVal Index As Integer, ByVal NextFile As EzFilesVersions, ByVal userState As Object)
            If (Me.GetNextUpdateFileNameOperationCompleted Is Nothing) Then
                Me.GetNextUpdateFileNameOperationCompleted = AddressOf Me.OnGetNextUpdateFileNameOperationCompleted
            End If
            ' As with the blocking call, NextFile's current value is serialized into the request.
            ' The returned record is read from the event arguments.
            Me.InvokeAsync("GetNextUpdateFileName", New Object() {Version, Index, NextFile}, Me.GetNextUpdateFileNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNextUpdateFileNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNextUpdateFileNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNextUpdateFileNameCompleted(Me, New GetNextUpdateFileNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzBackupUpdates/GetCurrentUpadteFileVerstion", RequestNamespace:="http://calrevel.com/webservices/EzBackupUpdates", ResponseNamespace:="http://calrevel.com/webservices/EzBackupUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentUpadteFileVerstion(ByVal UpadteType As String) As String
            ' The String in results(0) is returned as received.
            Dim results() As Object = Me.Invoke("GetCurrentUpadteFileVerstion", New Object() {UpadteType})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUpadteFileVerstionAsync(ByVal UpadteType As String)
            Me.GetCurrentUpadteFileVerstionAsync(UpadteType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUpadteFileVerstionAsync(ByVal UpadteType As String, ByVal userState As Object)
            If (Me.GetCurrentUpadteFileVerstionOperationCompleted Is Nothing) Then
                Me.GetCurrentUpadteFileVerstionOperationCompleted = AddressOf Me.OnGetCurrentUpadteFileVerstionOperationCompleted
            End If
            Me.InvokeAsync("GetCurrentUpadteFileVerstion", New Object() {UpadteType}, Me.GetCurrentUpadteFileVerstionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentUpadteFileVerstionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCurrentUpadteFileVerstionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCurrentUpadteFileVerstionCompleted(Me, New GetCurrentUpadteFileVerstionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://calrevel.com/webservices/EzBackupUpdates/GetCurrentUpadteFileCreationDate", RequestNamespace:="http://calrevel.com/webservices/EzBackupUpdates", ResponseNamespace:="http://calrevel.com/webservices/EzBackupUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentUpadteFileCreationDate(ByVal UpadteType As String) As Date
            ' The service's date arrives in results(0) and is cast to Date.
            Dim results() As Object = Me.Invoke("GetCurrentUpadteFileCreationDate", New Object() {UpadteType})
            Return CType(results(0),Date)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUpadteFileCreationDateAsync(ByVal UpadteType As String)
            Me.GetCurrentUpadteFileCreationDateAsync(UpadteType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCurrentUpadteFileCreationDateAsync(ByVal UpadteType As String, ByVal userState As Object)
            If (Me.GetCurrentUpadteFileCreationDateOperationCompleted Is Nothing) Then
                Me.GetCurrentUpadteFileCreationDateOperationCompleted = AddressOf Me.OnGetCurrentUpadteFileCreationDateOperationCompleted
            End If
            Me.InvokeAsync("GetCurrentUpadteFileCreationDate", New Object() {UpadteType}, Me.GetCurrentUpadteFileCreationDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentUpadteFileCreationDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCurrentUpadteFileCreationDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCurrentUpadteFileCreationDateCompleted(Me, New GetCurrentUpadteFileCreationDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base class, which cancels the pending asynchronous call
            ' registered with this userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points to a service on this machine. Nothing or the empty string
        ''' returns False before any parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here. The exception reaches
            ' the constructor or the Url setter that asked.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUpdates")>  _
    Partial Public Class EzFilesVersions
        
        ''' <summary>
        ''' Backing fields of a record that the XML serializer reads and writes through the public
        ''' properties, in the service's namespace. Size and InstallerRequired are carried as
        ''' strings.
        ''' </summary>
        Private nameField As String
        
        Private versionField As String
        
        Private sizeField As String
        
        ''' <summary>
        ''' Both a UTC and a local last-write time are carried. As Date values they are never
        ''' Nothing, so an unset one serializes as the minimum date.
        ''' </summary>
        Private lastWriteTimeUtcField As Date
        
        Private lastWriteTimeField As Date
        
        Private installerRequiredField As String
        
        Private descriptionField As String
        
        Private relativeInstallPathField As String
        
        Private currentFilePathField As String
        
        Private physicalPathField As String
        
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
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Size() As String
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastWriteTimeUtc() As Date
            Get
                Return Me.lastWriteTimeUtcField
            End Get
            Set
                Me.lastWriteTimeUtcField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastWriteTime() As Date
            Get
                Return Me.lastWriteTimeField
            End Get
            Set
                Me.lastWriteTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InstallerRequired() As String
            Get
                Return Me.installerRequiredField
            End Get
            Set
                Me.installerRequiredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RelativeInstallPath() As String
            Get
                Return Me.relativeInstallPathField
            End Get
            Set
                Me.relativeInstallPathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentFilePath() As String
            Get
                Return Me.currentFilePathField
            End Get
            Set
                Me.currentFilePathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhysicalPath() As String
            Get
                Return Me.physicalPathField
            End Get
            Set
                Me.physicalPathField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAvalibleUpdateFilesListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of the call: index 0 is the return value and index 1 the ByRef value. They
        ''' stay unread until a property is accessed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as the completion handler above,
        ''' builds these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws before returning if the call failed (a TargetInvocationException wrapping
                ' Error) or was cancelled (an InvalidOperationException). Handlers should check
                ' Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' results(0) is the Integer returned by the service.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property FileVersionPath() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' results(1) is the value the service returned for FileVersionPath, and it is
                ' guarded the same way as Result.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TestAvalibleUpdateFilesListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the other argument classes, but only results(0) is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws on a failed or cancelled call before reading the Integer result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetNextUpdateFileNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' results(0) holds the Boolean return value and results(1) the returned record.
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
                ' results(0) is the Boolean the service returned, separate from the record.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property NextFile() As EzFilesVersions
            Get
                ' Like Result, this throws when the call failed or was cancelled, so the record is
                ' read only from a completed call.
                Me.RaiseExceptionIfNecessary
                ' results(1) is the record deserialized from the response, a new object rather
                ' than the one that was sent.
                Return CType(Me.results(1),EzFilesVersions)
            End Get
        End Property
    End Class
End Namespace
