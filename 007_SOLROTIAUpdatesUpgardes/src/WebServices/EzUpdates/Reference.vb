' Client proxy for a SOAP update service, plus the XML data types it exchanges. EzUpdate sends an
' EzUpdatesInfo record to GetLatestUpdate or GetNextUpdateFileName and hands back the copy the
' server returns. Synchronous calls go through Invoke; asynchronous calls go through InvokeAsync,
' whose completion passes through a cached callback into a Completed event carrying the matching
' args class. The endpoint is read from application settings. A flag records whether default
' credentials were turned on automatically for a localhost endpoint or set by the caller, so
' moving the proxy off localhost undoes only the automatic choice. VersionInfo, Feature and
' EzFilesVersions hang off EzUpdatesInfo as nested elements and arrays.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzUpdates
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzUpdateSoap", [Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Partial Public Class EzUpdate
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync; created on the first asynchronous call and reused for
        ''' every later one.
        ''' </summary>
        Private GetLatestUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazy, reused callback for the GetNextUpdateFileName operation.
        ''' </summary>
        Private GetNextUpdateFileNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a localhost
        ''' endpoint. Any assignment through the public UseDefaultCredentials setter makes it True,
        ''' and from then on the Url setter leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Runs the shadowed Url setter below. The setting must hold an absolute URI, because
            ' IsLocalFileSystemWebService parses it with System.Uri and an invalid string makes
            ' construction throw.
            Me.Url = My.MySettings.Default.SOLROTIA_Updates_Upgardes_WebServices_EzUpdates_EzUpdate
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the flag to True,
                ' so the next line must come after it to mark the choice as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves credentials at the base default but counts as
                ' explicit, so later Url changes never alter them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url, so the credential reset below happens only for assignments
        ''' made through an EzUpdate reference, not through a SoapHttpClientProtocol reference.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. Example: the proxy starts on localhost port
                ' 8080, so the constructor turned default credentials on with the flag False.
                ' Assigning a URL whose host is another server makes the old URL local, the flag
                ' False and the new URL non-local, so default credentials are switched off. If the
                ' caller had set UseDefaultCredentials at any point, they are kept.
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
        ''' Shadowed so that every assignment by the caller is recorded as explicit.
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
        Public Event GetLatestUpdateCompleted As GetLatestUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNextUpdateFileNameCompleted As GetNextUpdateFileNameCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example/webservices/EzUpdate/GetLatestUpdate", RequestNamespace:="http://updates.example/webservices/EzUpdate", ResponseNamespace:="http://updates.example/webservices/EzUpdate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestUpdate(ByRef VerInfo As EzUpdatesInfo) As Boolean
            ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
            ' error. The Boolean result comes back at index 0 and the round-tripped ByRef argument
            ' at index 1. The caller's variable is replaced with the server's object rather than
            ' updated in place.
            Dim results() As Object = Me.Invoke("GetLatestUpdate", New Object() {VerInfo})
            VerInfo = CType(results(1),EzUpdatesInfo)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLatestUpdateAsync(ByVal VerInfo As EzUpdatesInfo)
            ' With Nothing as userState, handlers cannot tell concurrent calls apart by UserState.
            Me.GetLatestUpdateAsync(VerInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLatestUpdateAsync(ByVal VerInfo As EzUpdatesInfo, ByVal userState As Object)
            ' Bound only once, so repeated calls reuse one delegate instead of allocating a new
            ' one each time.
            If (Me.GetLatestUpdateOperationCompleted Is Nothing) Then
                Me.GetLatestUpdateOperationCompleted = AddressOf Me.OnGetLatestUpdateOperationCompleted
            End If
            ' VerInfo is ByVal here. The server's updated copy arrives only through
            ' GetLatestUpdateCompletedEventArgs.VerInfo, not through this parameter.
            Me.InvokeAsync("GetLatestUpdate", New Object() {VerInfo}, Me.GetLatestUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLatestUpdateOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, so no args object is built when nothing is
            ' subscribed; the result is then discarded.
            If (Not (Me.GetLatestUpdateCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes an InvokeCompletedEventArgs; its Results array has the same
                ' order as the synchronous call's array.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLatestUpdateCompleted(Me, New GetLatestUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://updates.example/webservices/EzUpdate/GetNextUpdateFileName", RequestNamespace:="http://updates.example/webservices/EzUpdate", ResponseNamespace:="http://updates.example/webservices/EzUpdate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub GetNextUpdateFileName(ByRef VerInfo As EzUpdatesInfo)
            ' A Sub has no return value, so the round-tripped VerInfo sits at index 0 here, unlike
            ' GetLatestUpdate where it is at index 1.
            Dim results() As Object = Me.Invoke("GetNextUpdateFileName", New Object() {VerInfo})
            VerInfo = CType(results(0),EzUpdatesInfo)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNextUpdateFileNameAsync(ByVal VerInfo As EzUpdatesInfo)
            ' Delegates with Nothing as userState, like GetLatestUpdateAsync.
            Me.GetNextUpdateFileNameAsync(VerInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNextUpdateFileNameAsync(ByVal VerInfo As EzUpdatesInfo, ByVal userState As Object)
            If (Me.GetNextUpdateFileNameOperationCompleted Is Nothing) Then
                Me.GetNextUpdateFileNameOperationCompleted = AddressOf Me.OnGetNextUpdateFileNameOperationCompleted
            End If
            ' As with GetLatestUpdateAsync, the updated record reaches the caller only through the
            ' Completed event args.
            Me.InvokeAsync("GetNextUpdateFileName", New Object() {VerInfo}, Me.GetNextUpdateFileNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNextUpdateFileNameOperationCompleted(ByVal arg As Object)
            ' Raises nothing and drops the result when no handler is attached.
            If (Not (Me.GetNextUpdateFileNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNextUpdateFileNameCompleted(Me, New GetNextUpdateFileNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Pass the same userState object that was given to the Async call to cancel that
            ' pending call. Its Completed event then reports Cancelled, and reading its values
            ' throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at this machine, by host name and port only. It feeds both
        ''' the constructor's credential default and the Url setter's reset.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null URL returns False without parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws UriFormatException for a relative or malformed string, and that exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 8080 passes both tests and returns True. Localhost with
            ' no explicit port resolves to port 80, which is below 1024, so it returns False. A
            ' machine name other than localhost returns False on any port. The host comparison
            ' ignores case.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Partial Public Class EzUpdatesInfo
        
        ''' <summary>
        ''' Each private field backs one public property. XmlSerializer writes the properties as
        ''' child elements named after them, so renaming a property changes the XML the service
        ''' receives.
        ''' </summary>
        Private userDomainField As String
        
        Private userEmailField As String
        
        Private oEMNamField As String
        
        ''' <summary>
        ''' The three version records are independent references. When one is Nothing, its element
        ''' is left out of the message.
        ''' </summary>
        Private currentVerField As VersionInfo
        
        Private previosVerField As VersionInfo
        
        Private lastVerField As VersionInfo
        
        ''' <summary>
        ''' Integer and Boolean fields default to 0 and False when their element is missing from the
        ''' XML.
        ''' </summary>
        Private totalFilesField As Integer
        
        ''' <summary>
        ''' Serialized by member name (Minor, Major or Intermediate). A name outside the enum makes
        ''' deserializing the response fail.
        ''' </summary>
        Private updateTypeField As UpdateType
        
        Private is64bitOsField As Boolean
        
        Private isWindows2000Field As Boolean
        
        Private upgardeFileField As String
        
        Private modifiedFileField As EzFilesVersions
        
        Private modifiedFilePathField As String
        
        Private modifiedFileIndexField As Integer
        
        ''' <summary>
        ''' Array properties become a wrapper element with one child per item. IsNullable:=false on
        ''' the item attribute means items are never written as nil elements.
        ''' </summary>
        Private modifiedItemsField() As Feature
        
        ''' <summary>
        ''' The three file lists are separate arrays of EzFilesVersions, and nothing here relates
        ''' their entries to each other or to ModifiedFile.
        ''' </summary>
        Private modifiedFilesListField() As EzFilesVersions
        
        Private currentVerFilesListField() As EzFilesVersions
        
        Private upgardeVerFilesListField() As EzFilesVersions
        
        '''<remarks/>
        Public Property UserDomain() As String
            Get
                Return Me.userDomainField
            End Get
            Set
                Me.userDomainField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserEmail() As String
            Get
                Return Me.userEmailField
            End Get
            Set
                Me.userEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OEMNam() As String
            Get
                Return Me.oEMNamField
            End Get
            Set
                Me.oEMNamField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentVer() As VersionInfo
            Get
                Return Me.currentVerField
            End Get
            Set
                Me.currentVerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreviosVer() As VersionInfo
            Get
                Return Me.previosVerField
            End Get
            Set
                Me.previosVerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastVer() As VersionInfo
            Get
                Return Me.lastVerField
            End Get
            Set
                Me.lastVerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalFiles() As Integer
            Get
                Return Me.totalFilesField
            End Get
            Set
                Me.totalFilesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpdateType() As UpdateType
            Get
                Return Me.updateTypeField
            End Get
            Set
                Me.updateTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Is64bitOs() As Boolean
            Get
                Return Me.is64bitOsField
            End Get
            Set
                Me.is64bitOsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsWindows2000() As Boolean
            Get
                Return Me.isWindows2000Field
            End Get
            Set
                Me.isWindows2000Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UpgardeFile() As String
            Get
                Return Me.upgardeFileField
            End Get
            Set
                Me.upgardeFileField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifiedFile() As EzFilesVersions
            Get
                Return Me.modifiedFileField
            End Get
            Set
                Me.modifiedFileField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifiedFilePath() As String
            Get
                Return Me.modifiedFilePathField
            End Get
            Set
                Me.modifiedFilePathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifiedFileIndex() As Integer
            Get
                Return Me.modifiedFileIndexField
            End Get
            Set
                Me.modifiedFileIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property ModifiedItems() As Feature()
            Get
                Return Me.modifiedItemsField
            End Get
            Set
                Me.modifiedItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property ModifiedFilesList() As EzFilesVersions()
            Get
                Return Me.modifiedFilesListField
            End Get
            Set
                Me.modifiedFilesListField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CurrentVerFilesList() As EzFilesVersions()
            Get
                Return Me.currentVerFilesListField
            End Get
            Set
                Me.currentVerFilesListField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property UpgardeVerFilesList() As EzFilesVersions()
            Get
                Return Me.upgardeVerFilesListField
            End Get
            Set
                Me.upgardeVerFilesListField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Partial Public Class VersionInfo
        
        ''' <summary>
        ''' Assembly and Build are held as strings, so nothing in this type parses or compares
        ''' versions.
        ''' </summary>
        Private assemblyField As String
        
        Private buildField As String
        
        ''' <summary>
        ''' Being a Date value, it never holds Nothing; a missing element leaves the default Date.
        ''' </summary>
        Private releasedDateField As Date
        
        Private setupFileField As String
        
        '''<remarks/>
        Public Property Assembly() As String
            Get
                Return Me.assemblyField
            End Get
            Set
                Me.assemblyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Build() As String
            Get
                Return Me.buildField
            End Get
            Set
                Me.buildField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReleasedDate() As Date
            Get
                Return Me.releasedDateField
            End Get
            Set
                Me.releasedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SetupFile() As String
            Get
                Return Me.setupFileField
            End Get
            Set
                Me.setupFileField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Partial Public Class Feature
        
        Private nameField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' The lowercase property name below becomes the element name status on the wire.
        ''' </summary>
        Private statusField As Boolean
        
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
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property status() As Boolean
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Partial Public Class EzFilesVersions
        
        Private nameField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' Size is carried as text, not a number, so callers must parse it themselves.
        ''' </summary>
        Private sizeField As String
        
        ''' <summary>
        ''' UTC and local write times travel as two separate Date values, and nothing here keeps
        ''' them consistent.
        ''' </summary>
        Private lastWriteTimeUtcField As Date
        
        Private lastWriteTimeField As Date
        
        Private installerRequiredField As String
        
        Private descriptionField As String
        
        Private relativeInstallPathField As String
        
        ''' <summary>
        ''' The three path strings are stored as given, with no check that they exist or agree.
        ''' </summary>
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example/webservices/EzUpdate")>  _
    Public Enum UpdateType
        
        '''<remarks/>
        Minor
        
        '''<remarks/>
        Major
        
        '''<remarks/>
        Intermediate
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLatestUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As GetLatestUpdateCompletedEventArgs)
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLatestUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of GetLatestUpdate: the Boolean at index 0 and the returned EzUpdatesInfo at
        ''' index 1, matching the synchronous method.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for an error or cancellation before indexing, because results may be
                ' Nothing then.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VerInfo() As EzUpdatesInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read casts the same stored object again, so repeated reads return the same
                ' EzUpdatesInfo instance.
                Return CType(Me.results(1),EzUpdatesInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetNextUpdateFileNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetNextUpdateFileNameCompletedEventArgs)
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetNextUpdateFileNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds a single element, the returned EzUpdatesInfo, because the operation has no return
        ''' value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property VerInfo() As EzUpdatesInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0, unlike GetLatestUpdateCompletedEventArgs where the record is at index
                ' 1; both property reads check for errors first.
                Return CType(Me.results(0),EzUpdatesInfo)
            End Get
        End Property
    End Class
End Namespace
