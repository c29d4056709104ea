Namespace My.Resources

    ''' <summary>
    ''' The part's images, read from Resources.resx (embedded as SOLROTIA.Updates_Upgardes.Resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SOLROTIA.Updates_Upgardes.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Rotation() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rotation"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EZBackup_Upgrade_Logo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EZBackup_Upgrade_Logo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
