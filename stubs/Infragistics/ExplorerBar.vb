' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinExplorerBar), which cannot be had here.
' UltraExplorerBar stacks a header button per group; the selected group shows its container below its header.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum AnimationSpeed
        [Default] = 0
        Slow
        Medium
        Fast
    End Enum
    Public Enum GroupStyle
        [Default] = 0
        ControlContainer = 6
    End Enum
    Public Enum ScrollbarStyle
        [Default] = 0
        Always
        Never
    End Enum
    Public Enum UltraExplorerBarStyle
        ExplorerBar = 0
        Listbar
        OutlookNavigationPane
        Toolbox = 3
    End Enum
    Public Enum UltraExplorerBarViewStyle
        [Default] = 0
        Office2007 = 6
    End Enum

    Public Class GroupAppearances
        Public Property HeaderAppearance As AppearanceBase = New Appearance
    End Class

    Public Class GroupSettings
        Public Property AppearancesSmall As New GroupAppearances
        Public Property ShowExpansionIndicator As DefaultableBoolean
        Public Property Style As GroupStyle
    End Class

    Public Class ItemSettings
        Public Property UseDefaultImage As DefaultableBoolean
    End Class

    Public Class UltraExplorerBarContainerControl
        Inherits Panel
    End Class

    Public Class UltraExplorerBarGroup
        Friend Bar As UltraExplorerBar
        Friend ReadOnly Header As New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .Height = 26, .BackColor = SystemColors.Control}
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Public Property Key As String
        Public Property Container As UltraExplorerBarContainerControl
        Public Property Settings As New GroupSettings
        Public Property Tag As Object

        Public Sub New()
            AddHandler Header.Click, Sub() If Bar IsNot Nothing Then Bar.SelectGroup(Me)
        End Sub

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Bar IsNot Nothing Then Bar.PerformLayout()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Header.Enabled = value
            End Set
        End Property

        Public ReadOnly Property ExplorerBar As UltraExplorerBar
            Get
                Return Bar
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Bar Is Nothing, -1, Bar.Groups.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class GroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarGroup)
        Private ReadOnly _bar As UltraExplorerBar

        Friend Sub New(bar As UltraExplorerBar)
            _bar = bar
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraExplorerBarGroup
            Get
                Dim g As UltraExplorerBarGroup = Me.FirstOrDefault(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
                If g Is Nothing Then Throw New ArgumentException("No group with key " & key)
                Return g
            End Get
        End Property

        Public Sub AddRange(groups() As UltraExplorerBarGroup)
            For Each g As UltraExplorerBarGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarGroup)
            item.Bar = _bar
            MyBase.InsertItem(index, item)
            _bar.Controls.Add(item.Header)
            If _bar.SelectedGroup Is Nothing Then _bar.SelectedGroup = item
            _bar.PerformLayout()
        End Sub
    End Class

    Public Class GroupEventArgs
        Inherits EventArgs
        Public ReadOnly Property Group As UltraExplorerBarGroup
        Public Sub New(group As UltraExplorerBarGroup)
            Me.Group = group
        End Sub
    End Class

    Public Class CancelableGroupEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Group As UltraExplorerBarGroup
        Public Sub New(group As UltraExplorerBarGroup)
            Me.Group = group
        End Sub
    End Class

    ''' <summary>A stack of group headers; the selected group's container is shown.</summary>
    Public Class UltraExplorerBar
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Groups As GroupsCollection
        Public ReadOnly Property GroupSettings As New GroupSettings
        Public ReadOnly Property ItemSettings As New ItemSettings
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property AnimationSpeed As AnimationSpeed
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property NavigationAllowGroupReorder As Boolean
        Public Property Scrollbars As ScrollbarStyle
        Public Property ShowDefaultContextMenu As Boolean
        Public Property Style As UltraExplorerBarStyle
        Public Property UseAppStyling As Boolean = True
        Public Property UseLargeGroupHeaderImages As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property ViewStyle As UltraExplorerBarViewStyle
        Private _selected As UltraExplorerBarGroup
        Private _active As UltraExplorerBarGroup

        Public Event SelectedGroupChanging As EventHandler(Of CancelableGroupEventArgs)
        Public Event ActiveGroupChanged As EventHandler(Of GroupEventArgs)
        Public Event GroupClick As EventHandler(Of GroupEventArgs)

        Public Sub New()
            Groups = New GroupsCollection(Me)
        End Sub

        ''' <summary>A click on a header: SelectedGroupChanging may cancel it.</summary>
        Friend Sub SelectGroup(group As UltraExplorerBarGroup)
            RaiseEvent GroupClick(Me, New GroupEventArgs(group))
            If group Is _selected Then
                ActiveGroup = group
                Return
            End If
            Dim e As New CancelableGroupEventArgs(group)
            RaiseEvent SelectedGroupChanging(Me, e)
            If e.Cancel Then Return
            SelectedGroup = group
            ActiveGroup = group
        End Sub

        Public Property SelectedGroup As UltraExplorerBarGroup
            Get
                Return _selected
            End Get
            Set(value As UltraExplorerBarGroup)
                If value Is _selected Then Return
                _selected = value
                PerformLayout()
            End Set
        End Property

        Public Property ActiveGroup As UltraExplorerBarGroup
            Get
                Return _active
            End Get
            Set(value As UltraExplorerBarGroup)
                If value Is _active Then Return
                _active = value
                RaiseEvent ActiveGroupChanged(Me, New GroupEventArgs(value))
            End Set
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Groups Is Nothing Then Return
            Dim y As Integer = 0
            For Each g As UltraExplorerBarGroup In Groups
                g.Header.Visible = g.Visible
                If Not g.Visible Then
                    If g.Container IsNot Nothing Then g.Container.Visible = False
                    Continue For
                End If
                ApplyAppearance(g.Header, g.Settings.AppearancesSmall.HeaderAppearance)
                g.Header.SetBounds(0, y, ClientSize.Width, g.Header.Height)
                y += g.Header.Height
                If g.Container IsNot Nothing Then
                    Dim open As Boolean = (g Is _selected)
                    g.Container.Visible = open
                    If open Then
                        g.Container.SetBounds(0, y, ClientSize.Width, Math.Max(0, ClientSize.Height - y - 26 * Groups.Where(Function(x) x.Visible AndAlso x.Index > g.Index).Count()))
                        y += g.Container.Height
                    End If
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class

End Namespace
