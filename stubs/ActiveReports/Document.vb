' Stand-in for the ActiveReports section document: the laid-out pages a report run produces
' (GrapeCity.ActiveReports.Document.SectionDocument and its pages), drawn with System.Drawing,
' shown by the viewer, printed through a PrintDocument and handed to the exports.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace GrapeCity.ActiveReports.Document

    ''' <summary>The result of SectionReport.Run: the pages in order.</summary>
    Public Class SectionDocument
        Public Property Name As String = ""
        Public ReadOnly Property Pages As New Section.PagesCollection
        Private _printer As Printer

        Public ReadOnly Property Printer As Printer
            Get
                If _printer Is Nothing Then _printer = New Printer(Me)
                Return _printer
            End Get
        End Property

        ''' <summary>Prints every page on Printer; with showPrintDialog the user picks the printer first.</summary>
        Public Function Print(ByVal showPrintDialog As Boolean, ByVal showPrintProgressDialog As Boolean) As Boolean
            Return Print(showPrintDialog, showPrintProgressDialog, False)
        End Function

        Public Function Print(ByVal showPrintDialog As Boolean, ByVal showPrintProgressDialog As Boolean, ByVal usePrintingThread As Boolean) As Boolean
            If Pages.Count = 0 Then Return False
            If showPrintDialog Then
                Using dlg As New System.Windows.Forms.PrintDialog
                    dlg.PrinterSettings = Printer.PrinterSettings
                    dlg.AllowSomePages = True
                    dlg.PrinterSettings.MinimumPage = 1
                    dlg.PrinterSettings.MaximumPage = Pages.Count
                    If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
                End Using
            End If
            If Not showPrintProgressDialog Then Printer.PrintController = New StandardPrintController
            Printer.Print()
            Return True
        End Function
    End Class

    ''' <summary>Sends a document's pages to a printer, one page image per sheet.</summary>
    Public Class Printer
        Inherits PrintDocument

        Private ReadOnly _doc As SectionDocument
        Private _index As Integer
        Private _last As Integer

        Friend Sub New(ByVal doc As SectionDocument)
            _doc = doc
        End Sub

        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(ByVal value As String)
                If Not String.IsNullOrEmpty(value) Then PrinterSettings.PrinterName = value
            End Set
        End Property

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            _index = 0 : _last = _doc.Pages.Count - 1
            ' A report whose pages are wider than tall (a landscape report's) goes on landscape sheets.
            If _last >= 0 Then DefaultPageSettings.Landscape = _doc.Pages(0).Width > _doc.Pages(0).Height
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                _index = Math.Max(0, PrinterSettings.FromPage - 1)
                _last = Math.Min(_last, PrinterSettings.ToPage - 1)
            End If
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If _index <= _last Then
                Dim state = e.Graphics.Save()
                ' The page drawn at the printer's resolution, scaled onto the paper in points (Mono's
                ' print graphics draws in points, whatever its PageUnit).
                Dim dpi = e.Graphics.DpiX
                e.Graphics.PageUnit = GraphicsUnit.Point
                e.Graphics.ScaleTransform(72.0! / dpi, 72.0! / dpi)
                ' The page's own origin is the paper's corner: undo the printer's hard margins.
                e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX * dpi / 100.0!, -e.PageSettings.HardMarginY * dpi / 100.0!)
                _doc.Pages(_index).Draw(e.Graphics, dpi)
                e.Graphics.Restore(state)
            End If
            _index += 1
            e.HasMorePages = _index <= _last
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Document.Section

    ''' <summary>The pages of a document; pages of other documents can be added to it.</summary>
    Public Class PagesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Page)

        Public Sub AddRange(ByVal pages As IEnumerable(Of Page))
            For Each p In pages.ToList()
                Add(p)
            Next
        End Sub
    End Class

    ''' <summary>One laid-out page: its size in inches and what is drawn on it.</summary>
    Public Class Page
        Public Property Width As Single
        Public Property Height As Single
        Friend ReadOnly Items As New List(Of PageItem)

        Friend Sub New(ByVal size As SizeF)
            Width = size.Width : Height = size.Height
        End Sub

        ''' <summary>Draws the page on g in pixels, dpi pixels to the inch.</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            For Each item In Items
                item.Draw(g, dpi)
            Next
        End Sub

        ''' <summary>The page as an image at dpi dots per inch, white paper.</summary>
        Public Function ToBitmap(ByVal dpi As Single) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, CInt(Width * dpi)), Math.Max(1, CInt(Height * dpi)))
            bmp.SetResolution(dpi, dpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                Draw(g, dpi)
            End Using
            Return bmp
        End Function
    End Class

    ''' <summary>Something drawn on a page at a place in inches.</summary>
    Friend MustInherit Class PageItem
        Public Bounds As RectangleF
        Public MustOverride Sub Draw(ByVal g As Graphics, ByVal dpi As Single)

        Protected Function Px(ByVal dpi As Single) As RectangleF
            Return New RectangleF(Bounds.X * dpi, Bounds.Y * dpi, Bounds.Width * dpi, Bounds.Height * dpi)
        End Function

        ''' <summary>The font at dpi pixels to the inch.</summary>
        Friend Shared Function PxFont(ByVal f As Font, ByVal dpi As Single) As Font
            Return New Font(f.FontFamily, Math.Max(f.SizeInPoints * dpi / 72.0!, 1.0!), f.Style, GraphicsUnit.Pixel)
        End Function

        Public Overridable Function Moved(ByVal dx As Single, ByVal dy As Single) As PageItem
            Dim c = DirectCast(MemberwiseClone(), PageItem)
            c.Bounds.Offset(dx, dy)
            Return c
        End Function

        Protected Shared Function PenFor(ByVal color As Color, ByVal weight As Single, ByVal style As BorderLineStyle, ByVal dpi As Single) As Pen
            Dim p As New Pen(color, Math.Max(weight, 1.0!) * dpi / 96.0!)
            Select Case style
                Case BorderLineStyle.Dash : p.DashStyle = DashStyle.Dash
                Case BorderLineStyle.Dot : p.DashStyle = DashStyle.Dot
                Case BorderLineStyle.DashDot : p.DashStyle = DashStyle.DashDot
                Case BorderLineStyle.DashDotDot : p.DashStyle = DashStyle.DashDotDot
                Case BorderLineStyle.ThickSolid : p.Width = 2.0! * dpi / 96.0!
            End Select
            Return p
        End Function

        Protected Shared Sub DrawBorder(ByVal g As Graphics, ByVal r As RectangleF, ByVal b As Border, ByVal dpi As Single)
            If b Is Nothing Then Return
            If b.TopStyle <> BorderLineStyle.None Then Using p = PenFor(b.TopColor, 1, b.TopStyle, dpi) : g.DrawLine(p, r.Left, r.Top, r.Right, r.Top) : End Using
            If b.BottomStyle <> BorderLineStyle.None Then Using p = PenFor(b.BottomColor, 1, b.BottomStyle, dpi) : g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom) : End Using
            If b.LeftStyle <> BorderLineStyle.None Then Using p = PenFor(b.LeftColor, 1, b.LeftStyle, dpi) : g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom) : End Using
            If b.RightStyle <> BorderLineStyle.None Then Using p = PenFor(b.RightColor, 1, b.RightStyle, dpi) : g.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom) : End Using
        End Sub
    End Class

    ''' <summary>Text in a box, with its font, colours, alignment and border.</summary>
    Friend Class TextItem
        Inherits PageItem
        Public Text As String
        Public Font As Font
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Transparent
        Public Alignment As TextAlignment
        Public VerticalAlignment As VerticalTextAlignment
        Public WordWrap As Boolean = True
        Public Border As Border
        Public Padding As PaddingEx

        Public Overrides Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
            Dim box = Px(dpi)
            If BackColor.A > 0 Then Using b As New SolidBrush(BackColor) : g.FillRectangle(b, box) : End Using
            Dim k = dpi / 72.0!
            Dim r As New RectangleF(box.X + Padding.Left * k, box.Y + Padding.Top * k, box.Width - (Padding.Left + Padding.Right) * k, box.Height - (Padding.Top + Padding.Bottom) * k)
            Using sf = Format(Alignment, VerticalAlignment, WordWrap), br As New SolidBrush(ForeColor), f = PxFont(Font, dpi)
                g.DrawString(Text, f, br, r, sf)
            End Using
            DrawBorder(g, box, Border, dpi)
        End Sub

        Friend Shared Function Format(ByVal a As TextAlignment, ByVal v As VerticalTextAlignment, ByVal wrap As Boolean) As StringFormat
            Dim sf As New StringFormat(StringFormat.GenericTypographic)
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            If Not wrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
            sf.Trimming = StringTrimming.Character
            sf.Alignment = If(a = TextAlignment.Center, StringAlignment.Center, If(a = TextAlignment.Right, StringAlignment.Far, StringAlignment.Near))
            sf.LineAlignment = If(v = VerticalTextAlignment.Middle, StringAlignment.Center, If(v = VerticalTextAlignment.Bottom, StringAlignment.Far, StringAlignment.Near))
            Return sf
        End Function
    End Class

    ''' <summary>A straight line.</summary>
    Friend Class LineItem
        Inherits PageItem
        Public Color As Color = Color.Black
        Public Weight As Single = 1
        Public X1, Y1, X2, Y2 As Single

        Public Overrides Function Moved(ByVal dx As Single, ByVal dy As Single) As PageItem
            Dim c = DirectCast(MyBase.Moved(dx, dy), LineItem)
            c.X1 += dx : c.X2 += dx : c.Y1 += dy : c.Y2 += dy
            Return c
        End Function

        Public Overrides Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
            Using p = PenFor(Color, Weight, BorderLineStyle.Solid, dpi)
                g.DrawLine(p, X1 * dpi, Y1 * dpi, X2 * dpi, Y2 * dpi)
            End Using
        End Sub
    End Class

    ''' <summary>A rectangle, filled and/or outlined.</summary>
    Friend Class ShapeItem
        Inherits PageItem
        Public LineColor As Color = Color.Black
        Public BackColor As Color = Color.Transparent
        Public Weight As Single = 1

        Public Overrides Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
            Dim r = Px(dpi)
            If BackColor.A > 0 Then Using b As New SolidBrush(BackColor) : g.FillRectangle(b, r) : End Using
            If LineColor.A > 0 Then Using p = PenFor(LineColor, Weight, BorderLineStyle.Solid, dpi) : g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height) : End Using
        End Sub
    End Class

    ''' <summary>An image fitted into its box.</summary>
    Friend Class ImageItem
        Inherits PageItem
        Public Image As Image
        Public Zoom As Boolean
        Public Border As Border

        Public Overrides Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
            If Image IsNot Nothing Then
                Dim r = Px(dpi)
                If Zoom AndAlso Image.Width > 0 AndAlso Image.Height > 0 Then
                    Dim s = Math.Min(r.Width / Image.Width, r.Height / Image.Height)
                    Dim w = Image.Width * s, h = Image.Height * s
                    r = New RectangleF(r.X + (r.Width - w) / 2, r.Y + (r.Height - h) / 2, w, h)
                End If
                g.DrawImage(Image, r)
            End If
            DrawBorder(g, Px(dpi), Border, dpi)
        End Sub
    End Class

    ''' <summary>Where a page break control stands: what follows goes on a new page.</summary>
    Friend Class BreakItem
        Inherits PageItem
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal dpi As Single)
        End Sub
    End Class

    ''' <summary>
    ''' A total page count is only known when the run ends: until then a count field's text holds
    ''' a mark, replaced by the count of the report's own pages when its run ends.
    ''' </summary>
    Friend Module PageCountText
        Public Const Mark As String = ChrW(&HE000) & "#" & ChrW(&HE001)
        Public Sub Fill(ByVal pages As IList(Of Page))
            For Each item In pages.SelectMany(Function(p) p.Items).OfType(Of TextItem)().Where(Function(t) t.Text IsNot Nothing)
                item.Text = item.Text.Replace(Mark, pages.Count.ToString())
            Next
        End Sub
    End Module

End Namespace
