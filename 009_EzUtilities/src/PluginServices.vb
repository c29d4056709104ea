Class PluginServices

    'Objects
    Private Shared objHost As EzUtilities.Interfaces.IHost
    Private Shared HexEditor As Object
    'Structures
    Public Structure AvailablePlugin
        ''' <summary>
        ''' There is one entry per matching type, so a library holding several plugins appears more
        ''' than once.
        ''' </summary>
        Dim AssemblyPath As String   'Path of the assembly that contains the 
        'plugin
        Dim ClassName As String 'Full class name in assembly so we can use
        'Activator class
    End Structure

    Public Shared Function FindPlugins( _
      ByVal strPath As String, _
      ByVal strInterface As String _
      ) As AvailablePlugin()

        Dim aryFiles() As String
        Dim objDLL As System.Reflection.Assembly
        Dim i As Integer
        Dim Plugins As New ArrayList
        Dim udtPlugins() As AvailablePlugin
        aryFiles = System.IO.Directory.GetFileSystemEntries(strPath, "*.dll")
        For i = 0 To aryFiles.Length - 1
            ' A file that fails to load, or whose types cannot be listed, is skipped; the scan
            ' goes on with the next file.
            Try
                ' Load the DLL as an assembly
                objDLL = System.Reflection.Assembly.LoadFrom( _
                        aryFiles(i))
                ' Examine the assembly to see if it contains a type that implements the required interface.
                ExamineAssembly(objDLL, strInterface, Plugins)

            Catch excep As Exception
                ' problem loading the assembly so ignore and carry on
            End Try
        Next i

        ' return an array of available plugins.  convert arraylist to array
        ReDim udtPlugins(Plugins.Count - 1)
        ' A nonzero count converts to True. With no matches this returns Nothing, not an empty
        ' array, so callers must check for Nothing.
        If Plugins.Count Then
            Plugins.CopyTo(udtPlugins)
            Return udtPlugins
        Else
            Return Nothing
        End If

    End Function
    Private Shared Sub ExamineAssembly( _
       ByVal objDLL As System.Reflection.Assembly, _
       ByVal strInterface As String, _
       ByVal Plugins As ArrayList)

        Dim objType As System.Type
        Dim objExportedTypes() As System.Type
        Dim objInterface As Type
        Dim udtPlugin As AvailablePlugin


        ' Get all public types.
        objExportedTypes = objDLL.GetTypes
        ' Iterate through the list to find one that implements required interface.
        For Each objType In objExportedTypes
            ' Only public, non-abstract types are kept. Interfaces carry the Abstract flag, so
            ' they are skipped here too.
            If (objType.IsPublic) AndAlso (Not ((objType.Attributes And _
                System.Reflection.TypeAttributes.Abstract) = _
                System.Reflection.TypeAttributes.Abstract)) Then
                'classes that are abstract cannot be created and so are skipped also
                ' See if this type implements the interface we want
                objInterface = objType.GetInterface(strInterface, _
                   True)
                ' GetInterface was asked to ignore case, so a type matches by interface name
                ' alone, whatever the casing.
                If Not objInterface Is Nothing Then
                    ' yes, it does.  so create a new Available Plugin and add it to array.
                    udtPlugin = New AvailablePlugin
                    udtPlugin.AssemblyPath = objDLL.Location
                    udtPlugin.ClassName = objType.FullName
                    Plugins.Add(udtPlugin)
                Else
                    'do nothing - go onto next exported type
                End If
            End If ' end if Public
        Next objType

    End Sub
    Public Shared Function CreateInstance(ByVal Plugin _
       As AvailablePlugin) As Object

        ' This function creates an instance of the requested plugin.
        Dim objPlugin As Object
        Dim objDLL As System.Reflection.Assembly
        Try
            ' Load the DLL
            objDLL = System.Reflection.Assembly.LoadFrom(Plugin.AssemblyPath)
            ' Create an instance of the plugin 
            objPlugin = objDLL.CreateInstance(Plugin.ClassName)
            ' Return the object
            Return objPlugin


        Catch excep As Exception
            ' Any failure while loading or constructing yields Nothing instead of an exception.
            Return Nothing
        End Try

    End Function
    Public Shared Sub ExceutePlugin(ByVal Plugin As PluginServices.AvailablePlugin)


        Dim obj As Object = CreateInstance(Plugin)

        ' Initialize and EntryPoint are bound by name at run time; Initialize runs first so the
        ' plugin holds the host.
        obj.Initialize(objHost)
       
        Try
            Dim pluginResult As Double
            pluginResult = obj.EntryPoint(HexEditor)

        Catch

        End Try

    End Sub

End Class
