Imports System.Drawing.Printing

''' <summary>
''' Prints or previews a fixed-width text report: a title, a subtitle, up to four column-header
''' lines and the report text, in a monospaced font sized so that CharsPerLine characters fill
''' the printable width, over as many pages as the text needs. Print goes to the default printer;
''' where no printer is installed the report is previewed instead (ShowPages).
''' </summary>
Public Class CPrintReportString

    Public Enum Align
        Left
        Right
        Center
    End Enum

    Public Enum CharsPerLine
        CPL80 = 80
        CPL96 = 96
        CPL120 = 120
        CPL132 = 132
    End Enum

    Public Enum PrintPreview
        Print
        Preview
    End Enum

    Public Enum PrintOrientation
        Portrait
        Landscape
    End Enum

    ''' <summary>Extra margin beyond the printer's own, in hundredths of an inch.</summary>
    Public Enum MarginExtender
        None = 0
        OneQuarterInch = 25
        OneHalfInch = 50
        ThreeQuarterInch = 75
        OneInch = 100
    End Enum

    Public Enum FormatString
        [Default]
        [Boolean]
    End Enum

    Public Class PrintOptions
        Public ColHdr1 As String = ""
        Public ColHdr2 As String = ""
        Public ColHdr3 As String = ""
        Public ColHdr4 As String = ""
        Public CharsPerLine As CharsPerLine = CharsPerLine.CPL80
        Public Title As String = ""
        Public SubTitle As String = ""
        Public PrintOrPreview As PrintPreview = PrintPreview.Preview
        Public Portrait As PrintOrientation = PrintOrientation.Portrait
        Public Boxed As Boolean
        Public LeftMarginExtender As MarginExtender
        Public RightMarginExtender As MarginExtender
        Public TopMarginExtender As MarginExtender
        Public BottomMarginExtender As MarginExtender
    End Class

    Public Class PrintStructureDataGrid
        Public Column As Integer
        Public Title As String
        Public Format As FormatString
        Public NumberDataColumnChars As Integer
        Public Alignment As Align
        Public PrintColumnWidth As Integer
    End Class

    Public Class PrintGridCollection
        Inherits List(Of PrintStructureDataGrid)
    End Class

    ''' <summary>The document printed or previewed; it keeps the report's lines.</summary>
    Public Class ReportDocument
        Inherits PrintDocument
        Public Lines As New List(Of String)
        Public Headers As New List(Of String)
        Public Title As String
        Public SubTitle As String
        Public Chars As Integer
        Public Boxed As Boolean
        Friend NextLine As Integer
    End Class

    Public LeftMarginExtender As MarginExtender
    Public RightMarginExtender As MarginExtender
    Public TopMarginExtender As MarginExtender
    Public BottomMarginExtender As MarginExtender
    Public DrawBox As Boolean

    Public Sub PrintOrPreview(ByVal cpl As CharsPerLine, ByVal text As String, ByVal title As String, ByVal subTitle As String, _
                              ByVal mode As PrintPreview, ByVal orientation As PrintOrientation, _
                              ByVal hdr1 As String, ByVal hdr2 As String, ByVal hdr3 As String, ByVal hdr4 As String)
        Dim doc As New ReportDocument
        doc.DocumentName = title
        doc.Title = title
        doc.SubTitle = subTitle
        doc.Chars = cpl
        doc.Boxed = DrawBox
        For Each h As String In New String() {hdr1, hdr2, hdr3, hdr4}
            If Not String.IsNullOrEmpty(h) Then doc.Headers.Add(h)
        Next
        doc.Lines.AddRange(text.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10)))
        ' Page settings come from a printer; with none installed the preview keeps its defaults.
        If doc.PrinterSettings.IsValid Then doc.DefaultPageSettings.Landscape = (orientation = PrintOrientation.Landscape)
        AddHandler doc.BeginPrint, Sub(s, e) doc.NextLine = 0
        AddHandler doc.PrintPage, AddressOf PrintPage

        If mode = PrintPreview.Print AndAlso doc.PrinterSettings.IsValid Then
            doc.Print()
        ElseIf doc.PrinterSettings.IsValid Then
            Using dlg As New PrintPreviewDialog
                dlg.Document = doc
                dlg.Text = title
                dlg.ShowDialog()
            End Using
        Else
            ShowPages(doc, orientation)
        End If
    End Sub

    ''' <summary>
    ''' The preview where no printer is installed (the print preview dialog needs one): each page is
    ''' drawn on a Letter sheet at 100 dpi with one-inch margins and shown in a scrolling window.
    ''' </summary>
    Private Sub ShowPages(ByVal doc As ReportDocument, ByVal orientation As PrintOrientation)
        Dim sheet As New Rectangle(0, 0, 850, 1100)
        If orientation = PrintOrientation.Landscape Then sheet.Size = New Size(1100, 850)
        Dim margins As Rectangle = Rectangle.Inflate(sheet, -100, -100)
        Using view As New Form With {.Text = doc.Title, .Tag = doc, .Size = New Size(sheet.Width + 60, 700), .StartPosition = FormStartPosition.CenterParent}
            Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
            view.Controls.Add(pages)
            Dim more As Boolean = True
            doc.NextLine = 0
            While more
                Dim page As New Bitmap(sheet.Width, sheet.Height)
                page.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, margins, sheet, New PageSettings)
                    PrintPage(doc, e)
                    more = e.HasMorePages
                End Using
                pages.Controls.Add(New PictureBox With {.Image = page, .Size = page.Size})
            End While
            view.ShowDialog()
        End Using
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim doc As ReportDocument = CType(sender, ReportDocument)
        Dim area As Rectangle = e.MarginBounds
        area = New Rectangle(area.Left + LeftMarginExtender, area.Top + TopMarginExtender,
                             area.Width - LeftMarginExtender - RightMarginExtender, area.Height - TopMarginExtender - BottomMarginExtender)
        Dim g As Graphics = e.Graphics

        ' A monospaced font whose width for doc.Chars characters fills the printable width.
        Dim size As Single = 10
        Using probe As New Font(FontFamily.GenericMonospace, size)
            Dim w As Single = g.MeasureString(New String("W"c, doc.Chars), probe, New PointF(0, 0), StringFormat.GenericTypographic).Width
            If w > 0 Then size = size * area.Width / w
        End Using

        Using body As New Font(FontFamily.GenericMonospace, size), head As New Font(FontFamily.GenericMonospace, size * 1.4F, FontStyle.Bold)
            Dim y As Single = area.Top
            g.DrawString(doc.Title, head, Brushes.Black, area.Left, y)
            y += head.GetHeight(g)
            If doc.SubTitle <> "" Then
                g.DrawString(doc.SubTitle, body, Brushes.Black, area.Left, y)
                y += body.GetHeight(g)
            End If
            y += body.GetHeight(g) / 2
            Dim boxTop As Single = y
            For Each h As String In doc.Headers
                g.DrawString(h, body, Brushes.Black, area.Left, y, StringFormat.GenericTypographic)
                y += body.GetHeight(g)
            Next
            If doc.Headers.Count > 0 Then g.DrawLine(Pens.Black, area.Left, y, area.Right, y)

            Dim lineHeight As Single = body.GetHeight(g)
            While doc.NextLine < doc.Lines.Count AndAlso y + lineHeight <= area.Bottom
                g.DrawString(doc.Lines(doc.NextLine), body, Brushes.Black, area.Left, y, StringFormat.GenericTypographic)
                y += lineHeight
                doc.NextLine += 1
            End While
            If doc.Boxed Then g.DrawRectangle(Pens.Black, area.Left - 2, boxTop - 2, area.Width + 4, y - boxTop + 4)
        End Using
        e.HasMorePages = doc.NextLine < doc.Lines.Count
    End Sub

End Class
