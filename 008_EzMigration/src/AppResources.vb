''' <summary>
''' Groups the application's message text, font name, colors and bitmaps behind shared read-only
''' properties in nested classes, so callers write AppResources.Messages.X or AppResources.Colors.Y
''' without creating an instance. Every image and every message except BackupWarrning forwards to a
''' generated My.Resources accessor, so that text and those pictures live in the project's resource
''' file. The font name and colors are fixed in code instead. No fields hold state; each getter
''' fetches or builds its value on every read.
''' </summary>
Public Class AppResources
    ''' <summary>
    ''' Message text for dialogs and status output, one property per resource string, so callers
    ''' never touch My.Resources directly and resource keys can be renamed behind a single mapping.
    ''' </summary>
    Public Class Messages
        ''' <summary>
        ''' The My.Resources members are generated from the resource file, so a new message needs
        ''' its resource entry added before a getter like this one will compile.
        ''' </summary>
        Public Shared ReadOnly Property AdobeReaderRequired As String
            Get
                Return My.Resources.AdobeReaderRequired
            End Get
        End Property
        Public Shared ReadOnly Property ConfirmCancel As String
            Get
                Return My.Resources.ConfirmCancel
            End Get
        End Property
        Public Shared ReadOnly Property DiskPartNotInstalled As String
            Get
                Return My.Resources.DiskPartNotInstalled
            End Get
        End Property
        Public Shared ReadOnly Property InitialRebootRequired As String
            Get
                Return My.Resources.InitialRebootRequired
            End Get
        End Property
        Public Shared ReadOnly Property LicenseActivated As String
            Get
                Return My.Resources.LicenseActivated
            End Get
        End Property
        ''' <summary>
        ''' The public name and the resource key it reads are spelled differently, so renaming
        ''' either side must keep this getter pointed at the existing resource entry.
        ''' </summary>
        Public Shared ReadOnly Property LicenseCannotReachServer As String
            Get
                Return My.Resources.LicenseCannotReachSever
            End Get
        End Property
        Public Shared ReadOnly Property LicenseCouldNotVerify As String
            Get
                Return My.Resources.LicenseCouldNotVerify
            End Get
        End Property
        Public Shared ReadOnly Property LicenseErrorOccurred As String
            Get
                Return My.Resources.LicenseErrorOccurred
            End Get
        End Property
        Public Shared ReadOnly Property LicenseReachedLimit As String
            Get
                Return My.Resources.LicenseReachedLimit
            End Get
        End Property
        Public Shared ReadOnly Property LicenseRegistrationFailed As String
            Get
                Return My.Resources.LicenseRegistrationFailed
            End Get
        End Property
        Public Shared ReadOnly Property LicenseRegistrationSucceeded As String
            Get
                Return My.Resources.LicenseRegistrationSucceeded
            End Get
        End Property
        Public Shared ReadOnly Property LicenseWrongProduct As String
            Get
                Return My.Resources.LicenseWrongProduct
            End Get
        End Property
        Public Shared ReadOnly Property MigrationFailed As String
            Get
                Return My.Resources.MigrationFailed
            End Get
        End Property
        Public Shared ReadOnly Property MigrationSucceeded As String
            Get
                Return My.Resources.MigrationSucceeded
            End Get
        End Property
        Public Shared ReadOnly Property ProceedToManagePartitions As String
            Get
                Return My.Resources.ProceedToManagePartitions
            End Get
        End Property
        Public Shared ReadOnly Property RebootRequired As String
            Get
                Return My.Resources.RebootRequired
            End Get
        End Property
        Public Shared ReadOnly Property RegistrationNotRequired As String
            Get
                Return My.Resources.RegistrationNotRequired
            End Get
        End Property
        Public Shared ReadOnly Property UnusualError As String
            Get
                Return My.Resources.UnusualError
            End Get
        End Property
        ''' <summary>
        ''' The Verify messages cover separate operations: convert, data migration, expand, move,
        ''' and move plus expand. Each operation reads its own string, so the combined
        ''' move-and-expand text is not assembled from the move and expand texts.
        ''' </summary>
        Public Shared ReadOnly Property VerifyConvertVolume As String
            Get
                Return My.Resources.VerifyConvertVolume
            End Get
        End Property
        Public Shared ReadOnly Property VerifyDataMigration As String
            Get
                Return My.Resources.VerifyDataMigration
            End Get
        End Property
        Public Shared ReadOnly Property VerifyExpandVolume As String
            Get
                Return My.Resources.VerifyExpandVolume
            End Get
        End Property
        Public Shared ReadOnly Property VerifyMoveVolume As String
            Get
                Return My.Resources.VerifyMoveVolume
            End Get
        End Property
        Public Shared ReadOnly Property VerifyMoveAndExpandVolume As String
            Get
                Return My.Resources.VerifyMoveAndExpandVolume
            End Get
        End Property
        Public Shared ReadOnly Property VolumeConvertFailed As String
            Get
                Return My.Resources.VolumeConvertFailed
            End Get
        End Property
        Public Shared ReadOnly Property VolumeConvertSuccess As String
            Get
                Return My.Resources.VolumeConvertSuccess
            End Get
        End Property
        Public Shared ReadOnly Property VolumeExpansionFailed As String
            Get
                Return My.Resources.VolumeExpansionFailed
            End Get
        End Property
        Public Shared ReadOnly Property VolumeExpansionSuccess As String
            Get
                Return My.Resources.VolumeExpansionSuccess
            End Get
        End Property
        Public Shared ReadOnly Property VolumeMoveInvalidPartition As String
            Get
                Return My.Resources.VolumeMoveInvalidPartition
            End Get
        End Property
        Public Shared ReadOnly Property VolumeMoveUnknownError As String
            Get
                Return My.Resources.VolumeMoveUnknownError
            End Get
        End Property
        Public Shared ReadOnly Property VolumeMoveSuccess As String
            Get
                Return My.Resources.VolumeMoveSuccess
            End Get
        End Property
        Public Shared ReadOnly Property VolumeMoveAndExpandSuccess As String
            Get
                Return My.Resources.VolumeMoveAndExpandSuccess
            End Get
        End Property
        ''' <summary>
        ''' This is the only message built in code rather than read from the resource file, so
        ''' translating the resource file leaves it unchanged. The two vbCrLf pairs before the
        ''' question produce a blank line, which separates it from the two warning lines.
        ''' </summary>
        Public Shared ReadOnly Property BackupWarrning As String
            Get
                Return "WARNING: Any interruption during the move process can cause data loss." & vbCrLf _
                    & "It is recommended to backup valuable data before proceeding." & vbCrLf & vbCrLf _
                    & "Would you like to continue?"
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Only a font family name is supplied here; size and style are not fixed by this class.
    ''' </summary>
    Public Class Fonts
        Public Shared ReadOnly Property DefaultFontName As String
            Get
                Return "Verdana"
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Colors mix named framework colors with custom RGB values. The three-argument Color.FromArgb
    ''' sets alpha to 255, so every custom color is fully opaque.
    ''' </summary>
    Public Class Colors
        Public Shared ReadOnly Property Black As Color
            Get
                Return Color.Black
            End Get
        End Property
        Public Shared ReadOnly Property DarkBlue As Color
            Get
                Return Color.DarkBlue
            End Get
        End Property
        ''' <summary>
        ''' Despite its name this is not Color.Blue but a dark navy built from red 0, green 49, blue
        ''' 100. Swapping in Color.Blue would change the shade wherever this property is used.
        ''' </summary>
        Public Shared ReadOnly Property Blue As Color
            Get
                Return Color.FromArgb(0, 49, 100)
            End Get
        End Property
        ''' <summary>
        ''' BrightGreen (31, 204, 37) and DarkGreen (19, 128, 29) are two strengths of the same
        ''' green hue, with the dark one at roughly two thirds of each channel.
        ''' </summary>
        Public Shared ReadOnly Property BrightGreen As Color
            Get
                Return Color.FromArgb(31, 204, 37)
            End Get
        End Property
        Public Shared ReadOnly Property DarkGreen As Color
            Get
                Return Color.FromArgb(19, 128, 29)
            End Get
        End Property
        ''' <summary>
        ''' Text color is a neutral gray with equal channels of 51 each, a softer tone than the
        ''' Black property above.
        ''' </summary>
        Public Shared ReadOnly Property FontText As Color
            Get
                Return Color.FromArgb(51, 51, 51)
            End Get
        End Property
        ''' <summary>
        ''' Returns WhiteSmoke, not Color.LightGray, so code that reads this property gets a much
        ''' paler tint than the framework color of the same name.
        ''' </summary>
        Public Shared ReadOnly Property LightGray As Color
            Get
                Return Color.WhiteSmoke
            End Get
        End Property
        ''' <summary>
        ''' Gainsboro is slightly darker than the WhiteSmoke returned by LightGray, which lets a
        ''' highlighted partition stand out against that lighter background.
        ''' </summary>
        Public Shared ReadOnly Property PartitionHighlight As Color
            Get
                Return Color.Gainsboro
            End Get
        End Property
        ''' <summary>
        ''' Color.Transparent has alpha 0, so anything painted with it shows whatever lies beneath.
        ''' </summary>
        Public Shared ReadOnly Property Transparent As Color
            Get
                Return Color.Transparent
            End Get
        End Property
        Public Shared ReadOnly Property White As Color
            Get
                Return Color.White
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Each image property returns a Bitmap straight from the project's resource file through its
    ''' generated accessor.
    ''' </summary>
    Public Class Images
        Public Shared ReadOnly Property DiskDrive As Bitmap
            Get
                Return My.Resources.DiskDrive
            End Get
        End Property
        Public Shared ReadOnly Property ManagePartitionsBox As Bitmap
            Get
                Return My.Resources.ManagePartitionsBox
            End Get
        End Property
        Public Shared ReadOnly Property PanelBox As Bitmap
            Get
                Return My.Resources.PanelBox
            End Get
        End Property
        Public Shared ReadOnly Property SystemDrive As Bitmap
            Get
                Return My.Resources.SystemDrive
            End Get
        End Property
    End Class

End Class
