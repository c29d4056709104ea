Namespace My.Resources

    ''' <summary>
    ''' The part's images, read from Resources.resx (embedded as SOLROTIA.DataType.Resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SOLROTIA.DataType.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property DiskDrive1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DiskDrive1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disk_Statuses_Source() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disk_Statuses_Source"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
