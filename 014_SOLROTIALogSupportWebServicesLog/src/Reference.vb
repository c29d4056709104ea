' Defines the XML-serialized data types and asynchronous completion types for a log-support web
' service. A LogSupportPackage bundles a UserInfo contact record, a product name, a problem
' description and an array of Log entries, and the serializer maps each to an XML type in the
' service's namespace. For the SendLogSupportEmail and SendLogSupportPackage operations, a
' delegate and an AsyncCompletedEventArgs subclass carry the outcome to completion handlers. Each
' Result property reads a Boolean from the first slot of the results array, after first checking
' for a failure or cancellation.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
Partial Public Class LogSupportPackage
    
    ''' <summary>
    ''' Serialized as a nested element holding the contact fields of UserInfo. It stays Nothing
    ''' until a caller assigns it.
    ''' </summary>
    Private userInformationField As UserInfo
    
    Private productNameField As String
    
    Private problemDescriptionField As String
    
    ''' <summary>
    ''' No setter validates its value, so the array may be Nothing, empty or contain Nothing
    ''' entries.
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
    ''' Logs is written as a wrapper element with one child per Log. With IsNullable set to False,
    ''' Nothing entries are not written as nil elements.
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

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
Partial Public Class UserInfo
    
    ''' <summary>
    ''' All four contact fields are free-form strings, and nothing here checks their format or
    ''' whether they are present.
    ''' </summary>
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

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices")>  _
Partial Public Class Log
    
    ''' <summary>
    ''' Each Log pairs a Name with its Body text. The package carries these in its Logs array.
    ''' </summary>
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
''' Completion handlers attached to the email operation's completed event must match this signature.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
Public Delegate Sub SendLogSupportEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendLogSupportEmailCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class SendLogSupportEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the decoded return values of the call, and Result reads only index 0.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Being Friend, this constructor can be called only from within this assembly. The exception,
    ''' cancellation flag and user state go to the base class, which exposes them as Error,
    ''' Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' Called before the array is touched, so reading Result after an error or cancellation
            ' throws (TargetInvocationException wrapping Error, or InvalidOperationException)
            ' instead of returning a value.
            Me.RaiseExceptionIfNecessary
            ' Unboxes the first element. A non-Boolean value there would raise
            ' InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

''' <summary>
''' Handlers for the package operation's completed event use this signature, with arguments of the
''' matching type below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
Public Delegate Sub SendLogSupportPackageCompletedEventHandler(ByVal sender As Object, ByVal e As SendLogSupportPackageCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class SendLogSupportPackageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as the email variant: index 0 carries the operation's Boolean return value.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
        Get
            ' As in the email variant, a failed or cancelled call throws here before results(0) is
            ' read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class
