Namespace Interfaces

    ''' <summary>
    ''' The host side of the plug-in contract: PluginServices hands it to each plug-in's
    ''' Initialize before calling its EntryPoint.
    ''' </summary>
    Public Interface IHost
    End Interface

End Namespace
