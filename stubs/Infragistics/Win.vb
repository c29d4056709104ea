' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win), which cannot be had here.
' Appearances, value lists and style enums are plain holders: what the code sets, it reads back.

Imports System.ComponentModel

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None
        Vertical
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
        Diagonal
        DarkBackward
        GlassBottom20Bright
        GlassBottom37
        GlassBottom50
        GlassLeft50
        GlassTop20Bright
        GlassTop50
        HorizontalBottomLeftToTopRight
        VerticalReflex
        VerticalWithGlassLeft50
        VerticalWithGlassRight50
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None
        Solid
        SolidZero
        [Single]
        Dotted
        Dotted2
        Etched
        Inset
        InsetSoft
        Raised
        Rounded1Etched
        Rounded3
        Rounded4
        WindowsVistaRaised
    End Enum

    Public Enum UIElementButtonStyle
        [Default] = 0
        Borderless
        Button3D
        ButtonSoft
        FlatBorderless
        HotTrackOfficeXP2007
        Office2007Button
        Office2007RibbonButton
        Office2010CommandButton
        VistaButton
        VisualStudio2005Button
        WindowsSoftCornered
        WindowsVista
        WindowsVistaButton
        WindowsXPButton
        WindowsXPCommandButton
    End Enum

    Public Enum BackHatchStyle
        [Default] = 0
        None
        LightHorizontal
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top
        Middle
        Bottom
    End Enum

    Public Enum Alpha
        [Default] = 0
        Opaque
        Transparent
        UseAlphaLevel
    End Enum

    Public Enum ScaleImage
        [Default] = 0
        Never
        OnlyWhenNeeded
        Always
        UpOnly
    End Enum

    Public Enum ToolTipImage
        [Default] = 0
        None
        [Error]
        Info
        Warning
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        Standard
        WindowsXPCommand
    End Enum

    Public Enum ButtonDisplayStyle
        Always = 0
        Never
        OnMouseEnter
    End Enum

    Public Enum AutoCompleteMode
        [Default] = 0
        None
        Append
        Suggest
        SuggestAppend
    End Enum

    <Flags()>
    Public Enum DrawPhase
        None = 0
        BeforeDrawForeground = 1
    End Enum

    ''' <summary>Font settings of an appearance.</summary>
    Public Class FontData
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property Bold As DefaultableBoolean
        Public Property BoldAsString As String
            Get
                Return Bold.ToString()
            End Get
            Set(value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property
    End Class

    ''' <summary>Colours, font, image and alignment of a part of a control.</summary>
    Public MustInherit Class AppearanceBase
        Public Property AlphaLevel As Short
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorAlpha As Alpha
        Public Property BackColorDisabled As Color
        Public Property BackColorDisabled2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackHatchStyle As BackHatchStyle
        Public Property BorderColor As Color
        Public Property BorderColor2 As Color
        Public Property ForeColor As Color
        Public Property ForeColorDisabled As Color
        Public Property Image As Object
        Public Property ImageBackground As Image
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public Property ThemedElementAlpha As Alpha
        Public Property StyleLibraryName As String
        Private _font As New FontData

        Public ReadOnly Property FontData As FontData
            Get
                Return _font
            End Get
        End Property

        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property

        Public Function Clone() As Appearance
            Dim copy As Appearance = CType(MemberwiseClone(), Appearance)
            copy._font = New FontData With {.Name = _font.Name, .SizeInPoints = _font.SizeInPoints, .Bold = _font.Bold}
            Return copy
        End Function
    End Class

    Public Class Appearance
        Inherits AppearanceBase
        Public Sub New()
        End Sub
        Public Sub New(key As String)
        End Sub
    End Class

    ''' <summary>Font and colours handed to a draw filter.</summary>
    Public Class AppearanceData
        Public Property ForeColor As Color
        Public Property BackColor As Color
    End Class

    ''' <summary>Glyph set of option and check boxes (kept, not drawn).</summary>
    Public Class GlyphInfoBase
    End Class

    Public Class CheckBoxImageGlyphInfo
        Inherits GlyphInfoBase
        Public ReadOnly Property Image As Bitmap
        Public ReadOnly Property Description As String
        Public Sub New(image As Bitmap, description As String)
            Me.Image = image
            Me.Description = description
        End Sub
    End Class

    ''' <summary>A part of a control on screen: its rectangle and the object it shows.</summary>
    Public Class UIElement
        Public Property Rect As Rectangle
        Public Property SelectableItem As Object
        Public Property Control As Control

        Public Function GetContext(type As Type) As Object
            If SelectableItem IsNot Nothing AndAlso type.IsInstanceOfType(SelectableItem) Then Return SelectableItem
            ' A grid cell's element is also in the context of its row and its column.
            Dim cell As UltraWinGrid.UltraGridCell = TryCast(SelectableItem, UltraWinGrid.UltraGridCell)
            If cell IsNot Nothing AndAlso type.IsInstanceOfType(cell.Row) Then Return cell.Row
            If cell IsNot Nothing AndAlso type.IsInstanceOfType(cell.Column) Then Return cell.Column
            Return Nothing
        End Function

        Public Overridable Function ElementFromPoint(point As Point) As UIElement
            Return If(Rect.Contains(point), Me, Nothing)
        End Function
    End Class

    Public Class TextUIElementBase
        Inherits UIElement
    End Class

    Public Class UIElementEventArgs
        Inherits EventArgs
        Public ReadOnly Property Element As UIElement
        Public Sub New(element As UIElement)
            Me.Element = element
        End Sub
    End Class

    Public Class UIElementDrawParams
        Public Property Element As UIElement
        Public Property AppearanceData As New AppearanceData

        Public Shared ReadOnly Property Office2007RadioButtonGlyphInfo As GlyphInfoBase = New GlyphInfoBase
    End Class

    Public Interface IUIElementDrawFilter
        Function GetPhasesToFilter(ByRef drawParams As UIElementDrawParams) As DrawPhase
        Function DrawElement(drawPhase As DrawPhase, ByRef drawParams As UIElementDrawParams) As Boolean
    End Interface

    ''' <summary>An entry of a value list: the value kept and the text shown.</summary>
    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property CheckState As CheckState
        Public Property Tag As Object

        Public Sub New()
        End Sub
        Public Sub New(dataValue As Object)
            Me.New(dataValue, Nothing)
        End Sub
        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = If(displayText, If(dataValue Is Nothing, "", dataValue.ToString()))
        End Sub

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)

        Friend Event Changed As EventHandler

        Public Overloads Function Add(dataValue As Object) As ValueListItem
            Return Add(dataValue, Nothing)
        End Function
        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            MyBase.Add(item)
            Return item
        End Function
        Public Overloads Sub Add(item As ValueListItem)
            MyBase.Add(item)
        End Sub
        Public Sub AddRange(items() As ValueListItem)
            For Each item As ValueListItem In items
                MyBase.Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A list of choices for a grid column or cell.</summary>
    Public Class ValueList
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection
        Public Property Key As String
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>The editor a colour picker uses; it holds the colour chosen.</summary>
    Public Class ColorPickerEditor
        Public Property Color As Color
    End Class

End Namespace

Namespace Infragistics.Win

    ''' <summary>Resolves a data source to its list and item properties (Mono lacks ListBindingHelper's overloads).</summary>
    Friend Module ListResolver
        Friend Function ResolveList(source As Object, member As String) As IList
            If TypeOf source Is DataSet Then
                Dim ds As DataSet = DirectCast(source, DataSet)
                If ds.Tables.Count = 0 Then Return Nothing
                source = If(String.IsNullOrEmpty(member), ds.Tables(0), ds.Tables(member))
            End If
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
            If TypeOf source Is IListSource Then Return DirectCast(source, IListSource).GetList()
            Return TryCast(source, IList)
        End Function

        Friend Function ResolveProperties(list As IList) As PropertyDescriptorCollection
            If TypeOf list Is ITypedList Then Return DirectCast(list, ITypedList).GetItemProperties(Nothing)
            If list.Count > 0 AndAlso list(0) IsNot Nothing Then Return TypeDescriptor.GetProperties(list(0))
            Dim itemType As Type = list.GetType().GetInterfaces().Where(Function(i) i.IsGenericType AndAlso i.GetGenericTypeDefinition() Is GetType(IList(Of ))).Select(Function(i) i.GetGenericArguments()(0)).FirstOrDefault()
            Return If(itemType Is Nothing, New PropertyDescriptorCollection(Nothing), TypeDescriptor.GetProperties(itemType))
        End Function
    End Module

End Namespace
