' Defines the enumerations and completion-delegate types exposed by the SOAP client for the users
' service. Option Strict Off allows late binding and implicit narrowing conversions throughout the
' file. Each delegate matches the completion event of one asynchronous operation. Operations that
' return data get a dedicated event-args type that carries the result, while the three test
' operations use plain AsyncCompletedEventArgs, which carries no result. The enums carry XML type
' attributes so that the XmlSerializer maps them to the service's schema types.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.LogsWizard.WebServices.EzBackupUsers
    
    ''' <summary>
    ''' XmlSerializer writes enum values by member name rather than by number. Renaming a member
    ''' here therefore changes the text sent to the service and the text expected back, and a name
    ''' returned by the service that is not listed here makes deserialization fail. Reordering the
    ''' members does not change what goes over the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Enum BackupModes
        
        '''<remarks/>
        ImageBackup
        
        '''<remarks/>
        Mirroring
        
        '''<remarks/>
        IncrementalPartition
        
        '''<remarks/>
        FileBackup
        
        '''<remarks/>
        Invalid
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://calrevel.com/webservices/EzBackupUsers")>  _
    Public Enum DD4ProtocolTransfer
        
        '''<remarks/>
        ATAPIBuffer
        
        '''<remarks/>
        ATABuffer
        
        '''<remarks/>
        FileTransfer
        
        '''<remarks/>
        SerialPort
        
        '''<remarks/>
        None
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCouponsInfoPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetCouponsInfoPathCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetBuyNowCouponCompletedEventHandler(ByVal sender As Object, ByVal e As GetBuyNowCouponCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub Activation_Old_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccessDataBaseCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccessDataBaseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub Exception_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub Activation_Sql_TestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetConfigurationData_CompletedEventHandler(ByVal sender As Object, ByVal e As GetConfigurationData_CompletedEventArgs)
End Namespace
