' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.Misc), which cannot be had here.
' Each control is the nearest WinForms control; appearances are applied as plain colours, font and image.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win

    ''' <summary>Puts the colours, font and image of an appearance onto a WinForms control.</summary>
    Friend Module AppearanceApplier
        Private ReadOnly Applied As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Control, String)

        ''' <summary>Applies the appearance when its values differ from those applied last to this control.</summary>
        Friend Sub ApplyAppearance(c As Control, a As AppearanceBase)
            If a Is Nothing Then Return
            Dim f As FontData = a.FontData
            Dim sig As String = String.Join("|", a.BackColor.ToArgb(), a.ForeColor.ToArgb(), f.Name, f.SizeInPoints, f.Bold, If(a.Image Is Nothing, 0, a.Image.GetHashCode()))
            Dim last As String = Nothing
            If Applied.TryGetValue(c, last) Then
                If last = sig Then Return
                Applied.Remove(c)
            End If
            Applied.Add(c, sig)
            Try
                If Not a.BackColor.IsEmpty Then c.BackColor = a.BackColor
            Catch ex As ArgumentException
            End Try
            If Not a.ForeColor.IsEmpty Then c.ForeColor = a.ForeColor
            If f.Name IsNot Nothing OrElse f.SizeInPoints > 0 OrElse f.Bold <> DefaultableBoolean.Default Then
                Dim style As FontStyle = c.Font.Style
                If f.Bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
                If f.Bold = DefaultableBoolean.False Then style = style And Not FontStyle.Bold
                c.Font = New Font(If(f.Name, c.Font.Name), If(f.SizeInPoints > 0, f.SizeInPoints, c.Font.SizeInPoints), style)
            End If
            Dim img As Image = TryCast(a.Image, Image)
            If img IsNot Nothing Then
                If TypeOf c Is ButtonBase Then DirectCast(c, ButtonBase).Image = img
                If TypeOf c Is Label Then DirectCast(c, Label).Image = img
            End If
        End Sub
    End Module

End Namespace

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        [Default] = 0
        None
        CustomSolid
        Cutout
        HeaderDoubleSolid
        HeaderLine
        ImageAreaRaised3D
        Rounded3
        Rounded6
    End Enum

    Public Enum GroupBoxExpansionIndicator
        [Default] = 0
        None
        CheckBox
        Near
        Far
        OutlookBar
    End Enum

    Public Enum GroupBoxHeaderPosition
        [Default] = 0
        BottomLeft
        Right
        TopInsideBorder
        TopOnBorder
        TopRight
    End Enum

    Public Enum GroupBoxViewStyle
        [Default] = 0
        Alternate
        Banner
        Office2003
        Office2003Outlook
        Office2007
        Rectangular
    End Enum

    Public Enum GroupBoxCaptionAlignment
        [Default] = 0
        Near
        Center
        Far
    End Enum

    ''' <summary>A push button.</summary>
    Public Class UltraButton
        Inherits Button

        Private _appearance As AppearanceBase = New Appearance
        Public Property HotTrackAppearance As AppearanceBase = New Appearance
        Public Property PressedAppearance As AppearanceBase = New Appearance
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property ImageSize As Size
        Public Property AcceptsFocus As Boolean = True
        Public Property UseAppStyling As Boolean = True
        Public Property UseHotTracking As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean

        Public Shadows Property Appearance As AppearanceBase
            Get
                Return _appearance
            End Get
            Set(value As AppearanceBase)
                _appearance = value
                ApplyAppearance(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ApplyAppearance(Me, _appearance)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>A text label.</summary>
    Public Class UltraLabel
        Inherits Label

        Private _appearance As AppearanceBase = New Appearance
        Public Property BorderStyleInner As UIElementBorderStyle
        Public Property BorderStyleOuter As UIElementBorderStyle
        Public Property UseAppStyling As Boolean = True
        Public Property UseOsThemes As DefaultableBoolean

        Public Property Appearance As AppearanceBase
            Get
                Return _appearance
            End Get
            Set(value As AppearanceBase)
                _appearance = value
                ApplyAppearance(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ApplyAppearance(Me, _appearance)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>A group box with a caption.</summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Private _appearance As AppearanceBase = New Appearance
        Public Property ContentAreaAppearance As AppearanceBase = New Appearance
        Public Property HeaderAppearance As AppearanceBase = New Appearance
        Public Property BorderStyle As GroupBoxBorderStyle
        Public Property HeaderPosition As GroupBoxHeaderPosition
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property CaptionAlignment As GroupBoxCaptionAlignment
        Public Property UseAppStyling As Boolean = True
        Public Property UseOsThemes As DefaultableBoolean

        Public Property Appearance As AppearanceBase
            Get
                Return _appearance
            End Get
            Set(value As AppearanceBase)
                _appearance = value
                ApplyAppearance(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ApplyAppearance(Me, _appearance)
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A group box whose content panel collapses to the header.</summary>
    Public Class UltraExpandableGroupBox
        Inherits UltraGroupBox

        Private _expanded As Boolean = True
        Private _expandedSize As Size
        Public Property ExpansionIndicator As GroupBoxExpansionIndicator

        Public Property ExpandedSize As Size
            Get
                Return If(_expandedSize.IsEmpty, Size, _expandedSize)
            End Get
            Set(value As Size)
                _expandedSize = value
                If _expanded Then Size = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                If Not value Then _expandedSize = Size
                _expanded = value
                For Each c As Control In Controls
                    c.Visible = value
                Next
                Size = If(value, _expandedSize, New Size(Width, Font.Height + 8))
            End Set
        End Property
    End Class

    Public Class UltraExpandableGroupBoxPanel
        Inherits Panel
    End Class

    ''' <summary>A panel that lays its children out one under the other.</summary>
    Public Class UltraGridBagLayoutPanel
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public Property ExpandToFitWidth As Boolean

        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraGridBagLayoutManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Shows its PopupControl at the mouse pointer, inside the control's parent, until Close.</summary>
    Public Class UltraPopupControlContainer
        Inherits Component

        Public Property PopupControl As Control

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsDisplayed As Boolean
            Get
                Return PopupControl IsNot Nothing AndAlso PopupControl.Visible
            End Get
        End Property

        Public Sub Show()
            If PopupControl Is Nothing Then Return
            If PopupControl.Parent IsNot Nothing Then
                Dim p As Point = PopupControl.Parent.PointToClient(Cursor.Position)
                p.X = Math.Max(0, Math.Min(p.X, PopupControl.Parent.ClientSize.Width - PopupControl.Width))
                p.Y = Math.Max(0, Math.Min(p.Y, PopupControl.Parent.ClientSize.Height - PopupControl.Height))
                PopupControl.Location = p
            End If
            PopupControl.Visible = True
            PopupControl.BringToFront()
            ' Like the real popup, a mouse press anywhere outside it closes it.
            If _Closer IsNot Nothing Then Application.RemoveMessageFilter(_Closer)
            _Closer = New OutsideClickCloser(Me)
            Application.AddMessageFilter(_Closer)
        End Sub

        Public Sub Close()
            If _Closer IsNot Nothing Then Application.RemoveMessageFilter(_Closer)
            _Closer = Nothing
            If PopupControl IsNot Nothing Then PopupControl.Visible = False
        End Sub

        Private _Closer As OutsideClickCloser

        Private Class OutsideClickCloser
            Implements IMessageFilter
            Private ReadOnly _Popup As UltraPopupControlContainer
            Public Sub New(popup As UltraPopupControlContainer)
                _Popup = popup
            End Sub
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                ' WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN
                If m.Msg <> &H201 AndAlso m.Msg <> &H204 AndAlso m.Msg <> &H207 Then Return False
                Dim target As Control = Control.FromHandle(m.HWnd)
                Dim popup As Control = _Popup.PopupControl
                If popup IsNot Nothing AndAlso (target Is popup OrElse (target IsNot Nothing AndAlso popup.Contains(target))) Then Return False
                _Popup.Close()
                Return False
            End Function
        End Class
    End Class

    Public Class UltraDesktopAlertButton
        Public Property Key As String
        Public Property ToolTipText As String
        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class UltraDesktopAlertButtonsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraDesktopAlertButton)
        Public Overloads Function Add(key As String) As UltraDesktopAlertButton
            Dim b As New UltraDesktopAlertButton(key)
            MyBase.Add(b)
            Return b
        End Function
    End Class

    Public Class UltraDesktopAlertShowWindowInfo
        Public Property Caption As String
        Public Property Text As String
        Public Property Data As Object
        Public Property Sound As IO.Stream
    End Class

    ''' <summary>A desktop alert: a balloon from a notification icon, with its sound.</summary>
    Public Class UltraDesktopAlert
        Inherits Component

        Public ReadOnly Property AlertButtons As New UltraDesktopAlertButtonsCollection
        Private _icon As NotifyIcon

        Public Sub Show(info As UltraDesktopAlertShowWindowInfo)
            If _icon Is Nothing Then _icon = New NotifyIcon With {.Icon = SystemIcons.Information, .Visible = True}
            _icon.ShowBalloonTip(5000, StripMarkup(info.Caption), StripMarkup(info.Text), ToolTipIcon.Info)
            If info.Sound IsNot Nothing Then
                Try
                    Call New Media.SoundPlayer(info.Sound).Play()
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Shared Function StripMarkup(s As String) As String
            If s Is Nothing Then Return ""
            s = Text.RegularExpressions.Regex.Replace(s, "<br/>", " ")
            Return Text.RegularExpressions.Regex.Replace(s, "<[^>]*>", "").Trim()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _icon IsNot Nothing Then _icon.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.Misc.CommonControls

    Public Enum AnimationType
        File = 0
        CopyFile = 161
    End Enum

    ''' <summary>Plays a video clip. No AVI player exists here, so it keeps the clip and its state.</summary>
    Public Class AnimationControl
        Inherits PictureBox

        Public Property AnimationSource As AnimationType
        Public Property FileName As String
        Public Property AutoPlay As Boolean
        Public Property AutoCenter As Boolean
        Private _playing As Boolean

        Public Sub Play()
            _playing = True
        End Sub

        Public Sub [Stop]()
            _playing = False
        End Sub
    End Class

End Namespace
