' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinEditors), which cannot be had here.
' Each editor is its WinForms counterpart.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>A set of option buttons, one per item; Value is the DataValue of the checked item.</summary>
    Public Class UltraOptionSet
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public ReadOnly Property Items As New ValueListItemsCollection
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property GlyphInfo As GlyphInfoBase
        Public Property ItemSpacingVertical As Integer
        Public Property UseOsThemes As DefaultableBoolean
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Private _checkedIndex As Integer = -1
        Private _focusedIndex As Integer = -1

        Public Event ValueChanged As EventHandler

        Public Sub New()
            ' Items go down a column and, where the height ends, on in the next column (a low set shows them side by side).
            FlowDirection = FlowDirection.TopDown
            WrapContents = True
            AddHandler Items.Changed, AddressOf RebuildButtons
        End Sub

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Private Sub RebuildButtons(sender As Object, e As EventArgs)
            If _checkedIndex < 0 Then _checkedIndex = Items.ToList().FindIndex(Function(x) x.CheckState = CheckState.Checked)
            Controls.Clear()
            For i As Integer = 0 To Items.Count - 1
                Dim item As ValueListItem = Items(i)
                Dim rb As New RadioButton With {.Text = item.DisplayText, .AutoSize = True, .Tag = i,
                    .Checked = (i = _checkedIndex), .Margin = New Padding(3, 0, 3, ItemSpacingVertical)}
                If Not item.Appearance.ForeColor.IsEmpty Then rb.ForeColor = item.Appearance.ForeColor
                AddHandler rb.CheckedChanged, AddressOf ButtonChecked
                AddHandler rb.Click, Sub(b, a) OnClick(a) ' a click on an item is a click on the set, as in the control
                Controls.Add(rb)
            Next
            If _checkedIndex >= Items.Count Then CheckedIndex = -1
        End Sub

        Private Sub ButtonChecked(sender As Object, e As EventArgs)
            Dim rb As RadioButton = DirectCast(sender, RadioButton)
            If rb.Checked Then
                _focusedIndex = CInt(rb.Tag)
                CheckedIndex = CInt(rb.Tag)
            End If
        End Sub

        Public Property CheckedIndex As Integer
            Get
                Return _checkedIndex
            End Get
            Set(value As Integer)
                If value = _checkedIndex Then Return
                _checkedIndex = value
                For Each rb As RadioButton In Controls
                    rb.Checked = (CInt(rb.Tag) = value)
                Next
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CheckedItem As ValueListItem
            Get
                Return If(_checkedIndex >= 0 AndAlso _checkedIndex < Items.Count, Items(_checkedIndex), Nothing)
            End Get
            Set(value As ValueListItem)
                CheckedIndex = Items.IndexOf(value)
            End Set
        End Property

        Public Property FocusedIndex As Integer
            Get
                Return _focusedIndex
            End Get
            Set(value As Integer)
                _focusedIndex = value
                If value >= 0 AndAlso value < Controls.Count Then Controls(value).Focus()
            End Set
        End Property

        Public Property Value As Object
            Get
                Return If(CheckedItem Is Nothing, Nothing, CheckedItem.DataValue)
            End Get
            Set(value As Object)
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(Items(i).DataValue, value) OrElse (value IsNot Nothing AndAlso Items(i).DataValue IsNot Nothing AndAlso Items(i).DataValue.ToString() = value.ToString()) Then
                        CheckedIndex = i
                        Return
                    End If
                Next
                CheckedIndex = -1
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(CheckedItem Is Nothing, "", CheckedItem.DisplayText)
            End Get
            Set(value As String)
                For i As Integer = 0 To Items.Count - 1
                    If Items(i).DisplayText = value Then CheckedIndex = i
                Next
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A picture box; DefaultImage shows while Image is Nothing.</summary>
    Public Class UltraPictureBox
        Inherits PictureBox

        Private _image As Object
        Private _defaultImage As Image
        Public Property Appearance As AppearanceBase = New Appearance
        Public Property BorderShadowColor As Color
        Public Property DrawBorderShadow As Boolean
        Public Property ScaleImage As ScaleImage

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Shadows Property Image As Object
            Get
                Return _image
            End Get
            Set(value As Object)
                _image = value
                ShowImage()
            End Set
        End Property

        Public Property DefaultImage As Image
            Get
                Return _defaultImage
            End Get
            Set(value As Image)
                _defaultImage = value
                ShowImage()
            End Set
        End Property

        Private Sub ShowImage()
            MyBase.Image = If(TryCast(_image, Image), _defaultImage)
        End Sub
    End Class

    ''' <summary>A check box.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Property Appearance As AppearanceBase = New Appearance
        Public Property CheckedAppearance As AppearanceBase = New Appearance
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property GlyphInfo As GlyphInfoBase

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A colour swatch; a click opens the colour dialog.</summary>
    Public Class UltraColorPicker
        Inherits Button
        Implements ISupportInitialize

        Public ReadOnly Property Editor As New ColorPickerEditor

        Public Property Color As Color
            Get
                Return Editor.Color
            End Get
            Set(value As Color)
                Editor.Color = value
                BackColor = value
                MyBase.Text = value.Name
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog With {.Color = Color}
                If dlg.ShowDialog(Me) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A numeric spinner between MinValue and MaxValue.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown

        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle

        Public Property MinValue As Object
            Get
                Return Minimum
            End Get
            Set(value As Object)
                Minimum = Convert.ToDecimal(value)
            End Set
        End Property

        Public Property MaxValue As Object
            Get
                Return Maximum
            End Get
            Set(value As Object)
                Maximum = Convert.ToDecimal(value)
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(value As Object)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, Convert.ToDecimal(value)))
            End Set
        End Property
    End Class

    ''' <summary>A date and time picker.</summary>
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker

        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
        Public Property SpinWrap As Boolean
        Public Property MaskInput As String

        Public Property FormatString As String
            Get
                Return CustomFormat
            End Get
            Set(value As String)
                Format = DateTimePickerFormat.Custom
                CustomFormat = value
            End Set
        End Property
    End Class

End Namespace
