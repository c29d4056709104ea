' Declares the helper types MainWindow uses: button look presets, enums for navigation and
' partition work, structures for imaging requests and disk group boxes, and a handler for
' UI-thread exceptions. Button looks are set in two steps: a Load method fills a ButtonState with
' the enabled flag and the resting, hover and pressed colors, and ApplyStateToButton then copies
' those values onto an UltraButton. Each Load method sets only its own field (_DisabledState,
' _EnabledState or _FocusedState), so that method must run before the field is passed to
' ApplyStateToButton.
Imports System.Threading
Imports System.ComponentModel
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports EzMigration.Win32API
Imports System.Resources
Imports System.Reflection
Imports License.Cls_Lic_Functions
Imports Tools.IniFileManager
Imports AutoPlay

Imports AxWMPLib
Imports WMPLib
Imports IMEDWLib

Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win
Imports Infragistics.Win.Misc.Expando

Imports System.Web
Imports System.Web.HttpUtility
Imports System.Web.Services

Imports EzWatch

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Partial Public Class ButtonStateHelper

#Region "State-Related Classes"

        ''' <summary>
        ''' Holds every value that ApplyStateToButton copies, grouped as it is on an UltraButton:
        ''' the Enabled flag, the resting look, the hover look and the pressed look.
        ''' </summary>
        Private Class ButtonState
            Public Enabled As Boolean
            Public Appearance As MainWindow.ButtonAppearance
            Public HotTrackAppearance As MainWindow.ButtonHotTrackingAppearance
            Public PressedAppearance As MainWindow.ButtonPressedAppearance

            ''' <summary>
            ''' The three appearance objects are created here so the Load methods can set their
            ''' colors directly; without them, the With blocks would fail on the first appearance
            ''' access.
            ''' </summary>
            Public Sub New()
                Me.Appearance = New MainWindow.ButtonAppearance
                Me.HotTrackAppearance = New MainWindow.ButtonHotTrackingAppearance
                Me.PressedAppearance = New MainWindow.ButtonPressedAppearance
            End Sub
        End Class ' End of ButtonState class

#End Region

#Region "Members"

#End Region

#Region "Methods"

        ''' <summary>
        ''' Disabled preset: the hover and pressed backgrounds stay Blue like the resting
        ''' background, so a disabled button never changes color. Its resting border is Transparent,
        ''' while the other two presets use Black.
        ''' </summary>
        Private Sub LoadDisabledState()
            Me._DisabledState = New ButtonState
            With Me._DisabledState
                .Enabled = False
                ' AlphaLevel is 0 in all three presets, so switching between them never changes
                ' it.
                .Appearance.AlphaLevel = 0
                .Appearance.BackColor = AppResources.Colors.Blue
                .Appearance.BorderColor = AppResources.Colors.Transparent
                .Appearance.BackColorDisabled = AppResources.Colors.Blue
                .HotTrackAppearance.BackColor = AppResources.Colors.Blue
                .HotTrackAppearance.BorderColor = AppResources.Colors.Black
                .PressedAppearance.BackColor = AppResources.Colors.Blue
                .PressedAppearance.BorderColor = AppResources.Colors.Black
            End With
        End Sub ' End of LoadDisabledState()

        ''' <summary>
        ''' Enabled preset: Blue at rest, BrightGreen on hover and DarkGreen when pressed, with a
        ''' black border in every case.
        ''' </summary>
        Private Sub LoadEnabledState()
            Me._EnabledState = New ButtonState
            With Me._EnabledState
                .Enabled = True
                .Appearance.AlphaLevel = 0
                .Appearance.BackColor = AppResources.Colors.Blue
                .Appearance.BorderColor = AppResources.Colors.Black
                .Appearance.BackColorDisabled = AppResources.Colors.Blue
                .HotTrackAppearance.BackColor = AppResources.Colors.BrightGreen
                .HotTrackAppearance.BorderColor = AppResources.Colors.Black
                .PressedAppearance.BackColor = AppResources.Colors.DarkGreen
                .PressedAppearance.BorderColor = AppResources.Colors.Black
            End With

        End Sub ' End of LoadEnabledState()

        ''' <summary>
        ''' Focused differs from Enabled only in its resting BackColor, DarkGreen, which matches the
        ''' pressed color, so a focused button looks pressed until the pointer hovers over it.
        ''' </summary>
        Private Sub LoadFocusedState()
            Me._FocusedState = New ButtonState
            With Me._FocusedState
                .Enabled = True
                .Appearance.AlphaLevel = 0
                .Appearance.BackColor = AppResources.Colors.DarkGreen
                .Appearance.BorderColor = AppResources.Colors.Black
                .Appearance.BackColorDisabled = AppResources.Colors.Blue
                .HotTrackAppearance.BackColor = AppResources.Colors.BrightGreen
                .HotTrackAppearance.BorderColor = AppResources.Colors.Black
                .PressedAppearance.BackColor = AppResources.Colors.DarkGreen
                .PressedAppearance.BorderColor = AppResources.Colors.Black
            End With
        End Sub ' End of LoadFocusedState()

        ''' <summary>
        ''' Copies values onto the button's own appearance objects instead of attaching the preset's
        ''' objects, so a single preset can be applied to many buttons.
        ''' </summary>
        Private Sub ApplyStateToButton(ByVal state As ButtonState, ByRef [button] As UltraButton)
            [button].Enabled = state.Enabled
            [button].Appearance.AlphaLevel = state.Appearance.AlphaLevel
            [button].Appearance.BackColor = state.Appearance.BackColor
            [button].Appearance.BorderColor = state.Appearance.BorderColor
            ' BackColorDisabled is Blue in every preset, so a disabled button keeps the resting
            ' Blue background.
            [button].Appearance.BackColorDisabled = state.Appearance.BackColorDisabled
            [button].HotTrackAppearance.BackColor = state.HotTrackAppearance.BackColor
            [button].HotTrackAppearance.BorderColor = state.HotTrackAppearance.BorderColor
            [button].PressedAppearance.BackColor = state.PressedAppearance.BackColor
            [button].PressedAppearance.BorderColor = state.PressedAppearance.BorderColor
        End Sub ' End of ApplyStateToButton()

#End Region

    End Class

    ''' <summary>
    ''' The resting look; AlphaLevel is an Int16 and is passed to the button unchanged.
    ''' </summary>
    Public Class ButtonAppearance
        Public AlphaLevel As Int16
        Public BackColor As Color
        Public BackColorDisabled As Color
        Public BorderColor As Color
    End Class ' End of ButtonAppearance class

    ''' <summary>
    ''' Holds only the back and border colors, the only two hover values ApplyStateToButton copies.
    ''' </summary>
    Private Class ButtonHotTrackingAppearance
        Public BackColor As Color
        Public BorderColor As Color
    End Class ' End of ButtonHotTrackingAppearance class

    ''' <summary>
    ''' Like the hover type, it holds only the back and border colors used for the pressed look.
    ''' </summary>
    Private Class ButtonPressedAppearance
        Public BackColor As Color
        Public BorderColor As Color
    End Class ' End of ButtonPressedAppearance class

    Friend Class ThreadExceptionHandler

        ''' <summary>
        ''' The error goes to the global handler with the program's file name. End then stops the
        ''' process at once, so no form closing events or Finally blocks run and the wizard never
        ''' continues after an unhandled UI-thread exception.
        ''' </summary>
        Public Shared Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

            ' The handler receives only the executable's file name, because GetFileName drops the
            ' directory part of ExecutablePath.
            Dim obj As New LogsWizard.GlobalException
            obj.HandleMyException(sender, e, IO.Path.GetFileName(Application.ExecutablePath))
            End

        End Sub

    End Class

    ''' <summary>
    ''' Its three values match the three button presets built by the Load methods.
    ''' </summary>
    Public Enum ButtonStates As Integer
        Disabled = 0
        Enabled = 1
        Focused = 2
    End Enum

    Private Enum CommandLineArguments As Integer
        DisplayPrompt = 0
    End Enum

    ''' <summary>
    ''' A structure, so assigning one copies it; changing OriginalLocation on a copy does not change
    ''' the stored value.
    ''' </summary>
    Private Structure DiskGroupBox
        Public GroupBox As UltraExpandableGroupBox
        Public Container As UltraExpandableGroupBoxPanel
        Public DiskLayout As Panel
        Public DriveImage As Infragistics.Win.UltraWinEditors.UltraPictureBox
        Public OriginalLocation As Point
    End Structure

    Public Structure EzWatchParameters
        Public Pause As Byte
        Public StopWatching As Byte
        Public GlobalErease As Byte
        Public EraesetDeleteFiles As Byte
    End Structure

    ''' <summary>
    ''' EzWatch is nested by value. NewGuide and Reserved start as Nothing until arrays are
    ''' assigned, because structure array fields have no default storage.
    ''' </summary>
    Public Structure ImageRequestParameters
        Public Logging As Byte
        Public EreaseClipingRecord As Byte
        Public EzWatch As MainWindow.EzWatchParameters
        Public FunctionType As SOLROTIA.DataType.Enums.RequestType
        Public BackupMode As SOLROTIA.DataType.Enums.BackupModes
        Public RefreshDisk As Byte
        Public Application As Byte
        Public Compresion As Byte
        Public OldDataSnapShot As Byte
        Public NewDataSnapShot As Byte
        Public DeleteSnapFileAfterMerging As Byte
        Public SnapFileEzLogs As Byte
        Public RestoreType As Byte
        Public NewGuide() As Byte
        Public Reserved() As Byte
    End Structure

    ''' <summary>
    ''' CancelOperation is ByRef, so the code receiving progress reports can write a value that the
    ''' code raising them reads back after the call.
    ''' </summary>
    Public Delegate Sub ImagingProgressCallback(ByVal percent As Byte, ByVal volume As Byte, ByVal RequestType As Byte, ByVal Phase As Byte, ByVal ImageType As Byte, ByRef CancelOperation As Byte)

    Private Enum NavButtons As Integer
        Back = 0
        Cancel = 1
        Forward = 2
    End Enum

    ''' <summary>
    ''' Idle = 0 is the default value of any field of this type before it is assigned.
    ''' </summary>
    Private Enum Operation As Integer
        Idle = 0
        DataMigration = 1
    End Enum

    ''' <summary>
    ''' Groups the target disk, volume and drive with the chosen operation. VolumeSizeAddition is a
    ''' ULong, so a size addition cannot be negative.
    ''' </summary>
    Private Structure PartitionManagerOperation
        Public Operation As MainWindow.PartitionManagerOperations
        Public DiskIndex As Integer
        Public DriveLetter As String
        Public VolumeID As Integer
        Public VolumeSizeAddition As ULong
        Public drive As SOLROTIA.DataType.DiskDrive
    End Structure

    ''' <summary>
    ''' Idle = 0, so the Operation field of a new PartitionManagerOperation starts as Idle.
    ''' </summary>
    Private Enum PartitionManagerOperations As Integer
        Idle = 0
        ExpandVolume = 1
        MoveVolume = 2
        MoveAndExpandVolume = 3
        ConvertToNTFS = 4
        MoveToTheLeft = 5
        MoveToTheRight = 6
    End Enum

End Class
