''' <summary>
''' Holds the settings of one boot configuration entry, such as boot path, device, description,
''' timeout and kernel, as plain properties. Each property reads and writes its own backing field
''' directly, with no validation, parsing or shared state. Any value, including Nothing, is stored
''' exactly as given.
''' </summary>
Public Class BCDObject
    'Boot path
    'device
    'resume
    'description
    'default path
    'timeout
    'timeout sequence 'Microsoft.InteropServices.'See Win32.SYSTEM_POWER_CAPABILITIES for more information about this union (MSDN)
    'Bootmenupolicy 'Microsoft.InteropServices.'See Win32.SYSTEM_POWER_CAPABILITIES for more information about this union (MSDN)
    'allowedinmmempowerstates 'Microsoft.InteropServices.'See Win32.SYSTEM_POWER_CAPABILITIES for more information about this union (MSDN)
    'nx
    'Osdevice 
    'Kernel
    'Systemroot
    'Configaccesspolicy
    'Ems
    'pae
    Dim _DeviceDrive As String
    ''' <summary>
    ''' Each backing field starts as Nothing until its setter runs, and the string fields keep text
    ''' exactly as assigned.
    ''' </summary>
    Dim _BootPath As String
    Dim _BaseDir As String
    Dim _Resume As String
    Dim _Description As String
    Dim _Default_Path As String
    Dim _Timeout As String
    ''' <summary>
    ''' These three fields are typed Object, so they accept a value of any type, and callers must
    ''' cast what they read back.
    ''' </summary>
    Dim _TimeoutSequence As Object
    Dim _BootMenuPolicy As Object
    Dim _AllowedInMMemPowerStates As Object
    Dim _NX As String
    Dim _OSDevice As String
    Dim _Kernel As String
    Dim _Systemroot As String
    Dim _configAccessPolicy As String
    Dim _EMS As String
    Dim _PAE As String

    ''' <summary>
    ''' Every property in the class follows this pattern: the getter returns the field, and the
    ''' setter overwrites it with no checks and no change notification.
    ''' </summary>
    Public Property DeviceDrive() As String
        Get
            Return _DeviceDrive
        End Get
        Set(ByVal value As String)
            _DeviceDrive = value
        End Set
    End Property

    Public Property BootPath() As String
        Get
            Return _BootPath
        End Get
        Set(ByVal value As String)
            _BootPath = value
        End Set
    End Property

    Public Property BaseDir() As String
        Get
            Return _BaseDir
        End Get
        Set(ByVal value As String)
            _BaseDir = value
        End Set
    End Property

    ''' <summary>
    ''' The brackets are needed because Resume is a Visual Basic keyword; callers can still write
    ''' obj.Resume.
    ''' </summary>
    Public Property [Resume]() As String
        Get
            Return _Resume
        End Get
        Set(ByVal value As String)
            _Resume = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Public Property Default_Path() As String
        Get
            Return _Default_Path
        End Get
        Set(ByVal value As String)
            _Default_Path = value
        End Set
    End Property

    Public Property Timeout() As String
        Get
            Return _Timeout
        End Get
        Set(ByVal value As String)
            _Timeout = value
        End Set
    End Property

    Public Property TimeoutSequence() As Object
        Get
            Return _TimeoutSequence
        End Get
        Set(ByVal value As Object)
            _TimeoutSequence = value
        End Set
    End Property

    Public Property BootMenuPolicy() As Object
        Get
            Return _BootMenuPolicy
        End Get
        Set(ByVal value As Object)
            _BootMenuPolicy = value
        End Set
    End Property

    Public Property AllowedInMMemPowerStates() As Object
        Get
            Return _AllowedInMMemPowerStates
        End Get
        Set(ByVal value As Object)
            _AllowedInMMemPowerStates = value
        End Set
    End Property

    Public Property NX() As String
        Get
            Return _NX
        End Get
        Set(ByVal value As String)
            _NX = value
        End Set
    End Property

    Public Property OSDevice() As String
        Get
            Return _OSDevice
        End Get
        Set(ByVal value As String)
            _OSDevice = value
        End Set
    End Property

    Public Property Kernel() As String
        Get
            Return _Kernel
        End Get
        Set(ByVal value As String)
            _Kernel = value
        End Set
    End Property

    Public Property Systemroot() As String
        Get
            Return _Systemroot
        End Get
        Set(ByVal value As String)
            _Systemroot = value
        End Set
    End Property

    Public Property configAccessPolicy() As String
        Get
            Return _configAccessPolicy
        End Get
        Set(ByVal value As String)
            _configAccessPolicy = value
        End Set
    End Property

    Public Property EMS() As String
        Get
            Return _EMS
        End Get
        Set(ByVal value As String)
            _EMS = value
        End Set
    End Property

    Public Property PAE() As String
        Get
            Return _PAE
        End Get
        Set(ByVal value As String)
            _PAE = value
        End Set
    End Property
End Class
