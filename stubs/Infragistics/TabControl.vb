' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinTabControl), which cannot be had here.
' UltraTabControl is a TabControl whose tabs are found by key; a hidden tab's page leaves the control.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTabs
    Public Enum MultiRowSelectionStyle
        [Default] = 0
        MoveSelectedRowToBottom
        ScrollTabsWhenSelected
    End Enum
End Namespace

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        [Default] = 0
        Flat
        PropertyPage
        Wizard
    End Enum

    Public Enum ViewStyle
        [Default] = 0
        Standard
        Office2003
        Office2007
        VisualStudio2005
    End Enum

    Public Class UltraTabPageControl
        Inherits TabPage
        Public Shadows Property BorderStyle As UIElementBorderStyle
    End Class

    ''' <summary>Controls shown on every tab (kept apart from the tab pages).</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class UltraTab
        Friend Owner As UltraTabControl
        Private _text As String
        Private _visible As Boolean = True
        Private _page As UltraTabPageControl
        Public Property Key As String
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property Tag As Object

        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(value As UltraTabPageControl)
                _page = value
                If _page IsNot Nothing Then _page.Text = _text
            End Set
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If _page IsNot Nothing Then _page.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.ShowTabs()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)
        Private ReadOnly _owner As UltraTabControl

        Friend Sub New(owner As UltraTabControl)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraTab
            Get
                Dim t As UltraTab = Me.FirstOrDefault(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
                If t Is Nothing Then Throw New ArgumentException("No tab with key " & key)
                Return t
            End Get
        End Property

        Public Sub AddRange(tabs() As UltraTab)
            For Each t As UltraTab In tabs
                Add(t)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraTab)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.ShowTabs()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.ShowTabs()
        End Sub
    End Class

    ''' <summary>A tab control whose tabs are UltraTab objects found by key.</summary>
    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public ReadOnly Property Tabs As UltraTabsCollection
        Public Property ActiveTabAppearance As AppearanceBase = New Appearance
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property MultiRowSelectionStyle As Infragistics.Win.UltraWinTabs.MultiRowSelectionStyle
        Public Shadows Property Style As UltraTabControlStyle
        Public Property TabButtonStyle As UIElementButtonStyle
        Public Property UseOsThemes As DefaultableBoolean
        Public Property ViewStyle As ViewStyle
        Private _shared As UltraTabSharedControlsPage

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub

        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return _shared
            End Get
            Set(value As UltraTabSharedControlsPage)
                _shared = value
            End Set
        End Property

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New TabControls(Me)
        End Function

        ''' <summary>Takes tab pages; the shared controls page is kept aside, not shown as a tab.</summary>
        Public Class TabControls
            Inherits TabControl.ControlCollection
            Public Sub New(owner As TabControl)
                MyBase.New(owner)
            End Sub
            Public Overrides Sub Add(value As Control)
                If TypeOf value Is UltraTabSharedControlsPage Then
                    DirectCast(Owner, UltraTabControl)._shared = DirectCast(value, UltraTabSharedControlsPage)
                    Return
                End If
                MyBase.Add(value)
            End Sub
        End Class

        ''' <summary>Shows the pages of the visible tabs, in the order of the tabs.</summary>
        Friend Sub ShowTabs()
            Dim current As UltraTab = SelectedTab
            Dim wanted As List(Of TabPage) = Tabs.Where(Function(t) t.Visible AndAlso t.TabPage IsNot Nothing).Select(Function(t) CType(t.TabPage, TabPage)).ToList()
            If TabPages.Cast(Of TabPage)().SequenceEqual(wanted) Then Return
            SuspendLayout()
            TabPages.Clear()
            For Each p As TabPage In wanted
                TabPages.Add(p)
            Next
            ResumeLayout()
            If current IsNot Nothing AndAlso current.Visible Then SelectedTab = current
        End Sub

        Public Shadows Property SelectedTab As UltraTab
            Get
                Dim page As TabPage = MyBase.SelectedTab
                Return Tabs.FirstOrDefault(Function(t) t.TabPage Is page AndAlso page IsNot Nothing)
            End Get
            Set(value As UltraTab)
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing AndAlso TabPages.Contains(value.TabPage) Then MyBase.SelectedTab = value.TabPage
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
