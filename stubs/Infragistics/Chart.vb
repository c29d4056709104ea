' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinChart and
' Infragistics.UltraChart.*), which cannot be had here. UltraChart keeps the data it is given and draws it as a pie:
' the first text column names the slices, the first numeric column sizes them.

Imports System.ComponentModel
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Resources.Appearance

Namespace Infragistics.UltraChart.Shared.Styles
    Public Enum ChartType
        PieChart = 0
    End Enum
    Public Enum ColorModels
        CustomLinear = 0
        CustomSkin
        Grayscale
    End Enum
    Public Enum GradientStyle
        None = 0
        BackwardDiagonal
        ForwardDiagonal
    End Enum
    Public Enum LineDrawStyle
        Solid = 0
        Dash
        Dot
    End Enum
    Public Enum PaintElementType
        None = 0
        SolidFill
        Gradient
    End Enum
    Public Enum TextOrientation
        Horizontal = 0
        HorizontalLeftFacing
    End Enum
End Namespace

Namespace Infragistics.UltraChart.Resources.Appearance

    Public Class PaintElement
        Public Property ElementType As PaintElementType
        Public Property Fill As Color
        Public Property FillGradientStyle As GradientStyle
        Public Property FillStopColor As Color
        Public Property Stroke As Color
    End Class

    Public Class ChartLabelsAppearance
        Public Property Font As Font
        Public Property FontColor As Color
    End Class

    Public Class PieChartAppearance
        Public Property Labels As New ChartLabelsAppearance
        Public Property RadiusFactor As Integer = 90
    End Class

    Public Class GridlinesAppearance
        Public Property AlphaLevel As Byte
        Public Property Color As Color
        Public Property DrawStyle As LineDrawStyle
        Public Property Visible As Boolean
    End Class

    Public Class AxisSeriesLabelAppearance
        Public Property FormatString As String
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property Orientation As TextOrientation
    End Class

    Public Class AxisLabelAppearance
        Public Property Font As Font
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property ItemFormatString As String
        Public Property Orientation As TextOrientation
        Public Property Visible As Boolean = True
        Public ReadOnly Property SeriesLabels As New AxisSeriesLabelAppearance
    End Class

    Public Class AxisAppearance
        Public ReadOnly Property Labels As New AxisLabelAppearance
        Public ReadOnly Property MajorGridLines As New GridlinesAppearance
        Public ReadOnly Property MinorGridLines As New GridlinesAppearance
        Public Property Visible As Boolean
    End Class

    Public Class AxisAppearances
        Public ReadOnly Property X As New AxisAppearance
        Public ReadOnly Property X2 As New AxisAppearance
        Public ReadOnly Property Y As New AxisAppearance
        Public ReadOnly Property Y2 As New AxisAppearance
        Public ReadOnly Property Z As New AxisAppearance
        Public ReadOnly Property Z2 As New AxisAppearance
        Public Property BackColor As Color
        Public Property PE As PaintElement
    End Class

    Public Class BorderAppearance
        Public Property Color As Color
        Public Property CornerRadius As Integer
    End Class

    Public Class SkinAppearance
        Public ReadOnly Property PEs As New List(Of PaintElement)
    End Class

    Public Class ColorAppearance
        Public Property AlphaLevel As Byte = 255
        Public Property CustomPalette As Color()
        Public Property ModelStyle As ColorModels
        Public ReadOnly Property Skin As New SkinAppearance
    End Class

    Public Class LineStyle
        Public Property DrawStyle As LineDrawStyle
    End Class

    Public Class EmptyAppearance
        Public ReadOnly Property LineStyle As New LineStyle
    End Class

    Public Class TooltipsAppearance
        Public Property Font As Font
        Public Property HighlightFillColor As Color
        Public Property HighlightOutlineColor As Color
    End Class

    ''' <summary>The chart's data source; DataBind reads it into the chart's slices.</summary>
    Public Class DataAppearance
        Friend Chart As Infragistics.Win.UltraWinChart.UltraChart
        Public Property DataSource As Object
        Public ReadOnly Property EmptyStyle As New EmptyAppearance

        Public Sub DataBind()
            Chart.Bind(DataSource)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinChart

    Public Class UltraChart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Axis As New AxisAppearances
        Public ReadOnly Property Border As New BorderAppearance
        Public ReadOnly Property ColorModel As New ColorAppearance
        Public ReadOnly Property Data As New DataAppearance
        Public ReadOnly Property Tooltips As New TooltipsAppearance
        Public Property ChartType As ChartType
        Public Property PieChart As New PieChartAppearance
        Private ReadOnly _labels As New List(Of String)
        Private ReadOnly _values As New List(Of Double)

        Public Sub New()
            Data.Chart = Me
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Friend Sub Bind(source As Object)
            _labels.Clear()
            _values.Clear()
            Dim list As IList = Infragistics.Win.ResolveList(source, Nothing)
            If list Is Nothing Then Return
            Dim props As PropertyDescriptorCollection = Infragistics.Win.ResolveProperties(list)
            Dim label As PropertyDescriptor = props.Cast(Of PropertyDescriptor)().FirstOrDefault(Function(p) p.PropertyType Is GetType(String))
            Dim value As PropertyDescriptor = props.Cast(Of PropertyDescriptor)().FirstOrDefault(Function(p) IsNumeric(p.PropertyType))
            If value Is Nothing Then Return
            For Each item As Object In list
                _labels.Add(If(label Is Nothing, "", CStr(label.GetValue(item))))
                Dim v As Object = value.GetValue(item)
                _values.Add(If(v Is Nothing OrElse v Is DBNull.Value, 0, Convert.ToDouble(v)))
            Next
            Invalidate()
        End Sub

        Private Shared Function IsNumeric(t As Type) As Boolean
            Return Type.GetTypeCode(t) >= TypeCode.SByte AndAlso Type.GetTypeCode(t) <= TypeCode.Decimal
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim total As Double = _values.Where(Function(v) v > 0).Sum()
            If total <= 0 Then Return
            Dim d As Integer = CInt(Math.Min(Width, Height) * PieChart.RadiusFactor / 100.0)
            Dim rect As New Rectangle((Width - d) \ 2, (Height - d) \ 2, d, d)
            Dim palette As Color() = If(ColorModel.CustomPalette, New Color() {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick})
            Dim start As Single = -90
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i As Integer = 0 To _values.Count - 1
                If _values(i) <= 0 Then Continue For
                Dim sweep As Single = CSng(_values(i) / total * 360)
                Dim c As Color = palette(i Mod palette.Length)
                If ColorModel.ModelStyle = ColorModels.Grayscale Then
                    Dim g As Integer = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)
                    c = Color.FromArgb(g, g, g)
                End If
                Using b As New SolidBrush(Color.FromArgb(ColorModel.AlphaLevel, c))
                    e.Graphics.FillPie(b, rect, start, sweep)
                End Using
                start += sweep
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
