' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinProgressBar), which cannot be had here.

Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinProgressBar

    Public Enum ProgressBarStyle
        Continuous = 0
        Segmented
        AutoSize
    End Enum

    ''' <summary>The element that draws the text over the filled part (seen by draw filters).</summary>
    Public Class ProgressFillTextUIElement
        Inherits TextUIElementBase
    End Class

    ''' <summary>A bar showing Value between Minimum and Maximum.</summary>
    Public Class UltraProgressBar
        Inherits ProgressBar

        Public Property Appearance As AppearanceBase = New Appearance
        Public Property FillAppearance As AppearanceBase = New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property UseOsThemes As DefaultableBoolean
        Public Shadows Property Style As ProgressBarStyle

        Public Event ValueChanged As EventHandler

        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                If value = MyBase.Value Then Return
                MyBase.Value = value
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub IncrementValue(increment As Integer)
            Value = Math.Min(Maximum, Math.Max(Minimum, Value + increment))
        End Sub
    End Class

End Namespace
