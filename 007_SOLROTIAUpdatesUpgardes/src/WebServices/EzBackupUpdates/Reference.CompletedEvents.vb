' Carries the outcome of asynchronous update-service calls to whoever handles the proxy's
' Completed events. Each args class keeps the raw object array from the finished SOAP invocation
' and exposes element 0, cast to the operation's return type, through Result. Reading Result first
' calls RaiseExceptionIfNecessary, so a failed or cancelled call surfaces as an exception before
' the array is touched. The delegates fix the handler signature those events use: the sender plus
' the matching args type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServices.EzBackupUpdates
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetCurrentUpadteFileVerstionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response values in the order the service returned them; for these operations the return
        ''' value sits at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds it, passing the Results, Error, Cancelled
        ''' and UserState of the finished invocation; the base class keeps the last three.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed (the error wrapped in a TargetInvocationException) or
                ' was cancelled (InvalidOperationException); it must stay before the index because
                ' results may be Nothing in those cases.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this CType converts whatever object the deserializer
                ' produced; a String result may be Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetCurrentUpadteFileCreationDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the class above: element 0 holds the returned date.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' Date is a value type, so a Nothing element converts to the default Date instead
                ' of failing.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAvalibleUpdateFilesListCompletedEventHandler(ByVal sender As Object, ByVal e As GetAvalibleUpdateFilesListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCurrentUpadteFileCreationDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentUpadteFileCreationDateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCurrentUpadteFileVerstionCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentUpadteFileVerstionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetNextUpdateFileNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetNextUpdateFileNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TestAvalibleUpdateFilesListCompletedEventHandler(ByVal sender As Object, ByVal e As TestAvalibleUpdateFilesListCompletedEventArgs)
End Namespace
