' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinToolTip), which cannot be had here.
' UltraToolTipManager hands each control's tip on to a WinForms ToolTip.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinToolTip

    Public Class UltraToolTipInfo
        Public Property ToolTipText As String
        Public Property ToolTipImage As ToolTipImage
        Public Property ToolTipTitle As String
        Public Property Enabled As DefaultableBoolean

        Public Sub New()
        End Sub

        Public Sub New(toolTipText As String, toolTipImage As ToolTipImage, toolTipTitle As String, enabled As DefaultableBoolean)
            Me.ToolTipText = toolTipText
            Me.ToolTipImage = toolTipImage
            Me.ToolTipTitle = toolTipTitle
            Me.Enabled = enabled
        End Sub
    End Class

    Public Class UltraToolTipManager
        Inherits Component

        Private ReadOnly _tip As New ToolTip
        Private ReadOnly _infos As New Dictionary(Of Control, UltraToolTipInfo)
        Private _shownOn As Control
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property ToolTipTitleAppearance As AppearanceBase = New Appearance
        Public Property ContainingControl As ContainerControl

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

        Public Sub SetUltraToolTip(control As Control, info As UltraToolTipInfo)
            If info Is Nothing OrElse info.Enabled = DefaultableBoolean.False Then
                _infos.Remove(control)
                _tip.SetToolTip(control, Nothing)
            Else
                _infos(control) = info
                _tip.SetToolTip(control, info.ToolTipText)
            End If
        End Sub

        Public Sub ShowToolTip(control As Control)
            Dim info As UltraToolTipInfo = Nothing
            If Not _infos.TryGetValue(control, info) Then Return
            _tip.ToolTipTitle = If(info.ToolTipTitle, "")
            _tip.Show(info.ToolTipText, control, control.Width \ 2, control.Height, Math.Max(1000, AutoPopDelay))
            _shownOn = control
        End Sub

        Public Sub HideToolTip()
            If _shownOn IsNot Nothing Then _tip.Hide(_shownOn)
            _shownOn = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
