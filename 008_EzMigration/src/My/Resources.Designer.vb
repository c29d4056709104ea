Namespace My.Resources

    ''' <summary>
    ''' The program's texts and images, read from Resources.resx (embedded as EzMigration.Resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EzMigration.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AdobeReaderRequired() As String
            Get
                Return ResourceManager.GetString("AdobeReaderRequired")
            End Get
        End Property

        Friend ReadOnly Property ConfirmCancel() As String
            Get
                Return ResourceManager.GetString("ConfirmCancel")
            End Get
        End Property

        Friend ReadOnly Property DiskPartNotInstalled() As String
            Get
                Return ResourceManager.GetString("DiskPartNotInstalled")
            End Get
        End Property

        Friend ReadOnly Property InitialRebootRequired() As String
            Get
                Return ResourceManager.GetString("InitialRebootRequired")
            End Get
        End Property

        Friend ReadOnly Property LicenseActivated() As String
            Get
                Return ResourceManager.GetString("LicenseActivated")
            End Get
        End Property

        Friend ReadOnly Property LicenseCannotReachSever() As String
            Get
                Return ResourceManager.GetString("LicenseCannotReachSever")
            End Get
        End Property

        Friend ReadOnly Property LicenseCouldNotVerify() As String
            Get
                Return ResourceManager.GetString("LicenseCouldNotVerify")
            End Get
        End Property

        Friend ReadOnly Property LicenseErrorOccurred() As String
            Get
                Return ResourceManager.GetString("LicenseErrorOccurred")
            End Get
        End Property

        Friend ReadOnly Property LicenseReachedLimit() As String
            Get
                Return ResourceManager.GetString("LicenseReachedLimit")
            End Get
        End Property

        Friend ReadOnly Property LicenseRegistrationFailed() As String
            Get
                Return ResourceManager.GetString("LicenseRegistrationFailed")
            End Get
        End Property

        Friend ReadOnly Property LicenseRegistrationSucceeded() As String
            Get
                Return ResourceManager.GetString("LicenseRegistrationSucceeded")
            End Get
        End Property

        Friend ReadOnly Property LicenseWrongProduct() As String
            Get
                Return ResourceManager.GetString("LicenseWrongProduct")
            End Get
        End Property

        Friend ReadOnly Property MigrationFailed() As String
            Get
                Return ResourceManager.GetString("MigrationFailed")
            End Get
        End Property

        Friend ReadOnly Property MigrationSucceeded() As String
            Get
                Return ResourceManager.GetString("MigrationSucceeded")
            End Get
        End Property

        Friend ReadOnly Property ProceedToManagePartitions() As String
            Get
                Return ResourceManager.GetString("ProceedToManagePartitions")
            End Get
        End Property

        Friend ReadOnly Property RebootRequired() As String
            Get
                Return ResourceManager.GetString("RebootRequired")
            End Get
        End Property

        Friend ReadOnly Property RegistrationNotRequired() As String
            Get
                Return ResourceManager.GetString("RegistrationNotRequired")
            End Get
        End Property

        Friend ReadOnly Property UnusualError() As String
            Get
                Return ResourceManager.GetString("UnusualError")
            End Get
        End Property

        Friend ReadOnly Property VerifyConvertVolume() As String
            Get
                Return ResourceManager.GetString("VerifyConvertVolume")
            End Get
        End Property

        Friend ReadOnly Property VerifyDataMigration() As String
            Get
                Return ResourceManager.GetString("VerifyDataMigration")
            End Get
        End Property

        Friend ReadOnly Property VerifyExpandVolume() As String
            Get
                Return ResourceManager.GetString("VerifyExpandVolume")
            End Get
        End Property

        Friend ReadOnly Property VerifyMoveVolume() As String
            Get
                Return ResourceManager.GetString("VerifyMoveVolume")
            End Get
        End Property

        Friend ReadOnly Property VerifyMoveAndExpandVolume() As String
            Get
                Return ResourceManager.GetString("VerifyMoveAndExpandVolume")
            End Get
        End Property

        Friend ReadOnly Property VolumeConvertFailed() As String
            Get
                Return ResourceManager.GetString("VolumeConvertFailed")
            End Get
        End Property

        Friend ReadOnly Property VolumeConvertSuccess() As String
            Get
                Return ResourceManager.GetString("VolumeConvertSuccess")
            End Get
        End Property

        Friend ReadOnly Property VolumeExpansionFailed() As String
            Get
                Return ResourceManager.GetString("VolumeExpansionFailed")
            End Get
        End Property

        Friend ReadOnly Property VolumeExpansionSuccess() As String
            Get
                Return ResourceManager.GetString("VolumeExpansionSuccess")
            End Get
        End Property

        Friend ReadOnly Property VolumeMoveInvalidPartition() As String
            Get
                Return ResourceManager.GetString("VolumeMoveInvalidPartition")
            End Get
        End Property

        Friend ReadOnly Property VolumeMoveUnknownError() As String
            Get
                Return ResourceManager.GetString("VolumeMoveUnknownError")
            End Get
        End Property

        Friend ReadOnly Property VolumeMoveSuccess() As String
            Get
                Return ResourceManager.GetString("VolumeMoveSuccess")
            End Get
        End Property

        Friend ReadOnly Property VolumeMoveAndExpandSuccess() As String
            Get
                Return ResourceManager.GetString("VolumeMoveAndExpandSuccess")
            End Get
        End Property

        Friend ReadOnly Property PrimaryPartitionInfo() As String
            Get
                Return ResourceManager.GetString("PrimaryPartitionInfo")
            End Get
        End Property

        Friend ReadOnly Property ExtendedPartitionInfo() As String
            Get
                Return ResourceManager.GetString("ExtendedPartitionInfo")
            End Get
        End Property

        Friend ReadOnly Property LogicalVolumeInfo() As String
            Get
                Return ResourceManager.GetString("LogicalVolumeInfo")
            End Get
        End Property

        Friend ReadOnly Property DiskDrive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DiskDrive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SystemDrive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SystemDrive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ManagePartitionsBox() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ManagePartitionsBox"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PanelBox() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PanelBox"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PanelBox2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PanelBox2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exclamation() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Exclamation"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EzMigrationIcon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("EzMigrationIcon"), Global.System.Drawing.Icon)
            End Get
        End Property

    End Module

End Namespace
