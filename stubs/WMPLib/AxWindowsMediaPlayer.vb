' Stand-in for the Windows Media Player ActiveX control (AxWMPLib, WMPLib), which cannot be had
' here. It is a plain player holding only the members the callers use: it decodes nothing, so
' the media's duration and the position stay 0, while play, pause and stop change the play state
' and raise PlayStateChange as the real control does.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum

    Public Class WMPSettings
        ''' <summary>Modes such as "loop" have no effect, as nothing plays.</summary>
        Public Sub setMode(ByVal modeName As String, ByVal value As Boolean)
        End Sub
    End Class

    Public Class WMPMedia
        Public ReadOnly Property duration As Double
    End Class

    Public Class WMPControls
        Private ReadOnly _Player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            _Player = player
        End Sub

        Public ReadOnly Property currentPosition As Double

        Public Sub play()
            _Player.SetPlayState(WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            _Player.SetPlayState(WMPPlayState.wmppsPaused)
        End Sub

        Public Sub [stop]()
            _Player.SetPlayState(WMPPlayState.wmppsStopped)
        End Sub
    End Class

End Namespace

Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

        Public Property OcxState As AxHost.State
        Public Property URL As String = ""
        Public ReadOnly Property settings As New WMPLib.WMPSettings
        Public ReadOnly Property currentMedia As New WMPLib.WMPMedia
        Public ReadOnly Property Ctlcontrols As WMPLib.WMPControls
        Public ReadOnly Property playState As WMPLib.WMPPlayState

        Public Sub New()
            _Ctlcontrols = New WMPLib.WMPControls(Me)
        End Sub

        Public ReadOnly Property isOnline As Boolean
            Get
                Return Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
            End Get
        End Property

        Friend Sub SetPlayState(ByVal state As WMPLib.WMPPlayState)
            If state = WMPLib.WMPPlayState.wmppsPlaying AndAlso URL = "" Then Return
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
