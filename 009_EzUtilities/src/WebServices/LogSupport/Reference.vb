' Defines the XML-serializable data shapes and asynchronous-completion argument types for a
' log-support web service client. A LogSupportPackage bundles one UserInfo, a product name, a
' problem description and an array of Log name/body pairs. XmlSerializer reads and writes them
' through their public properties, so each property is a plain get/set over a private backing
' field with no validation. The five CompletedEventArgs classes each keep the object array given
' to their constructor, together with an error, a cancellation flag and caller state, and expose
' element 0 as a Boolean.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.LogSupport
  
  ''' <summary>
  ''' The XmlType namespace qualifies this type's elements on the wire, and DebuggerStepThrough
  ''' makes the debugger skip over these simple accessors.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
   System.SerializableAttribute(),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code"),  _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices")>  _
  Public Class LogSupportPackage
    Inherits Object
    
    ''' <summary>
    ''' When left as Nothing, XmlSerializer omits the UserInformation element rather than writing an
    ''' empty one.
    ''' </summary>
    Private userInformationField As UserInfo
    
    Private productNameField As String
    
    Private problemDescriptionField As String
    
    ''' <summary>
    ''' The setter stores the caller's array reference rather than a copy, so later edits to that
    ''' array remain visible through Logs.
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
    ''' Serializes Logs as a wrapper element with one Log child per item. IsNullable:=false means
    ''' items are not written as xsi:nil, so a Nothing entry produces no element.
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
  ''' Every member is a String, so values such as PhoneNumber or Version are carried as raw text
  ''' with no parsing or format check on either side.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
   System.SerializableAttribute(),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code"),  _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices")>  _
  Public Class UserInfo
    Inherits Object
    
    Private firstNameField As String
    
    Private lastNameField As String
    
    Private userIDField As String
    
    Private phoneNumberField As String
    
    Private emailAddressField As String
    
    Private licenseCodeField As String
    
    ''' <summary>
    ''' Stored and serialized exactly as assigned, like every other field here.
    ''' </summary>
    Private userPasswordField As String
    
    Private exceptionField As String
    
    Private versionField As String
    
    Private oSInfoField As String
    
    Private fileAttachmentField As String
    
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
    
    Public Property UserID() As String
      Get
        Return Me.userIDField
      End Get
      Set
        Me.userIDField = value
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
    
    Public Property LicenseCode() As String
      Get
        Return Me.licenseCodeField
      End Get
      Set
        Me.licenseCodeField = value
      End Set
    End Property
    
    Public Property UserPassword() As String
      Get
        Return Me.userPasswordField
      End Get
      Set
        Me.userPasswordField = value
      End Set
    End Property
    
    ''' <summary>
    ''' The brackets let the property be named Exception even though System.Exception is in scope
    ''' through Imports System; the serialized element name is still Exception.
    ''' </summary>
    Public Property [Exception]() As String
      Get
        Return Me.exceptionField
      End Get
      Set
        Me.exceptionField = value
      End Set
    End Property
    
    Public Property Version() As String
      Get
        Return Me.versionField
      End Get
      Set
        Me.versionField = value
      End Set
    End Property
    
    Public Property OSInfo() As String
      Get
        Return Me.oSInfoField
      End Get
      Set
        Me.oSInfoField = value
      End Set
    End Property
    
    Public Property FileAttachment() As String
      Get
        Return Me.fileAttachmentField
      End Get
      Set
        Me.fileAttachmentField = value
      End Set
    End Property
  End Class
  
  ''' <summary>
  ''' A single named text entry; Body holds the whole log content as one string, whatever its size.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
   System.SerializableAttribute(),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code"),  _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://vendor.example/webservices")>  _
  Public Class Log
    Inherits Object
    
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
  ''' Completion data for the SendLogSupportEmail operation, read by whoever handles its completed
  ''' event.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code")>  _
  Public Class SendLogSupportEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the operation's returned values in order; only index 0 is read below.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend restricts construction to this assembly, so outside code can read these arguments but
    ''' not create them.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
      Get
        ' Throws before any result is touched. If an error was recorded it is rethrown wrapped in
        ' a TargetInvocationException, and if the call was cancelled an InvalidOperationException
        ' is raised.
        Me.RaiseExceptionIfNecessary
        ' Converts the first returned value to Boolean. For example, results = {True} yields True,
        ' and a Nothing element converts to False.
        Return CType(Me.results(0),Boolean)
      End Get
    End Property
  End Class
  
  ''' <summary>
  ''' Same pattern as the class above, for the SendupgradeRequestEmail operation.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code")>  _
  Public Class SendupgradeRequestEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Kept as given. A null or empty array only fails when Result is read, not here.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
      Get
        Me.RaiseExceptionIfNecessary
        ' Requires at least one element; with Option Strict Off, CType still performs an explicit
        ' conversion from Object to Boolean.
        Return CType(Me.results(0),Boolean)
      End Get
    End Property
  End Class
  
  ''' <summary>
  ''' Completion data for SendLogSupportPackage, the operation whose payload is presumably the
  ''' LogSupportPackage defined above.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code")>  _
  Public Class SendLogSupportPackageCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
      Get
        ' Reading Result on a failed or cancelled call throws instead of returning a stale or
        ' default value.
        Me.RaiseExceptionIfNecessary
        Return CType(Me.results(0),Boolean)
      End Get
    End Property
  End Class
  
  ''' <summary>
  ''' Completion data for the SendExceptionReportEmail operation, with the same single-Boolean
  ''' result shape.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code")>  _
  Public Class SendExceptionReportEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor stores exception, cancelled and userState, which
    ''' RaiseExceptionIfNecessary and UserState later read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
      Get
        Me.RaiseExceptionIfNecessary
        Return CType(Me.results(0),Boolean)
      End Get
    End Property
  End Class
  
  ''' <summary>
  ''' Completion data for SendEmailNotification, the fifth operation, built the same way.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
   System.Diagnostics.DebuggerStepThroughAttribute(),  _
   System.ComponentModel.DesignerCategoryAttribute("code")>  _
  Public Class SendEmailNotificationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Boolean
      Get
        ' The same guard as in the other event argument classes, so every Result getter here
        ' behaves alike on error or cancellation.
        Me.RaiseExceptionIfNecessary
        ' Any object convertible to Boolean is accepted here, for example True or the string
        ' "False".
        Return CType(Me.results(0),Boolean)
      End Get
    End Property
  End Class
  
End Namespace
