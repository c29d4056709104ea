''' <summary>
''' One boot entry as named fields, with every value kept as a string, including NoStart and
''' IsHidden.
''' </summary>
Public Class BootEntry
    ''' <summary>
    ''' _Section is the only field that is not a string, and it backs the Location property. Like
    ''' every field here, it stays Nothing until its setter runs.
    ''' </summary>
    Dim _Section As List(Of BootEntryPair)
    Dim _Identifier As String
    Dim _ApplicationPath As String
    Dim _Description As String
    Dim _Path As String
    Dim _Device As String
    Dim _SystemRoot As String
    Dim _OsDevice As String
    Dim _ApplicationDevice As String
    Dim _ConfigAccessPolicy As String
    Dim _NoStart As String
    Dim _IsHidden As String
    ''' <summary>
    ''' Location reads and writes the _Section list. No list is created here, so it is Nothing until
    ''' one is assigned, and the getter returns the stored list itself, so changes made through it
    ''' change the entry.
    ''' </summary>
    Public Property Location() As List(Of BootEntryPair)
        Get
            Return _Section
        End Get
        Set(ByVal value As List(Of BootEntryPair))
            ' The setter keeps the list it is given without copying it, so the caller and this
            ' entry share one list. Assigning Nothing returns Location to its unset state.
            _Section = value
        End Set
    End Property

    ''' <summary>
    ''' Identifier, like each string property below, passes values straight through. Its setter
    ''' stores the value unchanged, with no trimming or validation, and keeps Nothing or an empty
    ''' string as given.
    ''' </summary>
    Public Property Identifier() As String
        Get
            Return _Identifier
        End Get
        Set(ByVal value As String)
            _Identifier = value
        End Set
    End Property

    Public Property ApplicationPath() As String
        Get
            Return _ApplicationPath
        End Get
        Set(ByVal value As String)
            _ApplicationPath = value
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

    ''' <summary>
    ''' Path and ApplicationPath are separate fields with no link between them, so setting one
    ''' leaves the other unchanged.
    ''' </summary>
    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Public Property Device() As String
        Get
            Return _Device
        End Get
        Set(ByVal value As String)
            _Device = value
        End Set
    End Property

    Public Property SystemRoot() As String
        Get
            Return _SystemRoot
        End Get
        Set(ByVal value As String)
            _SystemRoot = value
        End Set
    End Property

    ''' <summary>
    ''' Device, OsDevice and ApplicationDevice are likewise independent, and no default is copied
    ''' from one to another.
    ''' </summary>
    Public Property OsDevice() As String
        Get
            Return _OsDevice
        End Get
        Set(ByVal value As String)
            _OsDevice = value
        End Set
    End Property

    Public Property ApplicationDevice() As String
        Get
            Return _ApplicationDevice
        End Get
        Set(ByVal value As String)
            _ApplicationDevice = value
        End Set
    End Property

    Public Property ConfigAccessPolicy() As String
        Get
            Return _ConfigAccessPolicy
        End Get
        Set(ByVal value As String)
            _ConfigAccessPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' No conversion happens here, so any text, such as "Yes" or "true", is stored and returned
    ''' exactly as written.
    ''' </summary>
    Public Property NoStart() As String
        Get
            Return _NoStart
        End Get
        Set(ByVal value As String)
            _NoStart = value
        End Set
    End Property

    ''' <summary>
    ''' IsHidden follows the same pass-through rule as NoStart. Callers must interpret the text
    ''' themselves.
    ''' </summary>
    Public Property IsHidden() As String
        Get
            Return _IsHidden
        End Get
        Set(ByVal value As String)
            _IsHidden = value
        End Set
    End Property
End Class
