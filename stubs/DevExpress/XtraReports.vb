' Stands in for DevExpress.XtraReports and DevExpress.XtraPrinting (the vendor's banded report): the report
' header's labels, then the detail band's labels once a data row from their data bindings, then the
' report footer's; printed, or exported as a PDF of page images.
Imports System.Drawing.Printing
Imports DevExpress.Utils

Namespace DevExpress.XtraPrinting
    Public Enum TextAlignment
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Structure PaddingInfo
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer, dpi As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
            Me.Dpi = dpi
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property Dpi As Single
    End Structure
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Enum MultiColumnMode
        None
        UseColumnCount
        UseColumnWidth
    End Enum

    Public Class MultiColumn
        Public Property Mode As MultiColumnMode
        Public Property ColumnWidth As Single
        Public Property ColumnCount As Integer
    End Class

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UsePadding As Boolean = True
    End Class

    ''' <summary>A binding of a control property to a field of the report's data, with a format string.</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
        Public ReadOnly Property FormatString As String

        Friend Function GetText(row As Object) As String
            Dim value = XtraGrid.Views.Base.ColumnView.ReadField(row, DataMember)
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return If(String.IsNullOrEmpty(FormatString), value.ToString(), String.Format(FormatString, value))
        End Function
    End Class

    Public Class XRBindingCollection
        Inherits List(Of XRBinding)
        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String)
            Add(New XRBinding(propertyName, dataSource, dataMember, Nothing))
        End Sub
        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Add(New XRBinding(propertyName, dataSource, dataMember, formatString))
        End Sub
    End Class

    Public Class XRControl
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF
        Public Property Padding As XtraPrinting.PaddingInfo
        Public Property TextAlignment As XtraPrinting.TextAlignment
        Public Property StylePriority As New StylePriority
        Public Property Visible As Boolean = True
        Public ReadOnly Property DataBindings As New XRBindingCollection

        ''' <summary>The text the control prints for one data row.</summary>
        Friend Function GetText(row As Object) As String
            ' Only a binding of Text is used; bindings of any other property are ignored in this
            ' stub, whereas the vendor's report binds whichever property is named.
            Dim binding = DataBindings.FirstOrDefault(Function(b) b.PropertyName = "Text")
            Return If(binding Is Nothing, Text, binding.GetText(row))
        End Function
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class Band
        Inherits Component
        Public Property Name As String = ""
        Public Property HeightF As Single
        Public Property Padding As XtraPrinting.PaddingInfo
        Public Property TextAlignment As XtraPrinting.TextAlignment
        Public ReadOnly Property Controls As New List(Of XRControl)
    End Class

    Public Class DetailBand
        Inherits Band
        Public Property MultiColumn As New MultiColumn
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PrintingSystemBase
        Public Property ShowMarginsWarning As Boolean = True
    End Class

    ''' <summary>A report: prints its detail band once for each row of DataSource (sizes in hundredths of an inch).</summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Bands As New List(Of Band)
        Public Property DataSource As Object
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property Version As String = ""
        Public Property Name As String = ""
        Public ReadOnly Property PrintingSystem As New PrintingSystemBase
        Public Event BeforePrint As PrintEventHandler

        ''' <summary>Prints the report on the given (or default) printer.</summary>
        Public Sub Print(Optional printerName As String = "")
            Using document = CreatePrintDocument()
                If printerName <> "" Then document.PrinterSettings.PrinterName = printerName
                document.Print()
            End Using
        End Sub

        Public Function CreatePrintDocument() As PrintDocument
            Dim document As New PrintDocument
            Dim rows As List(Of Object) = Nothing
            Dim index = 0
            Dim headerDone = False, footerDone = False
            AddHandler document.BeginPrint, Sub(s, e)
                                                RaiseEvent BeforePrint(Me, e)
                                                rows = New List(Of Object)
                                                ' With no DataSource, no rows are read, so the
                                                ' detail band is not printed in this stub, whereas
                                                ' the vendor's report prints its detail band once
                                                ' when it has no data source.
                                                If TypeOf DataSource Is IEnumerable Then rows.AddRange(ListBindingHelper.GetList(DataSource).Cast(Of Object)())
                                                index = 0 : headerDone = False : footerDone = False
                                            End Sub
            AddHandler document.PrintPage, Sub(s, e)
                                               Dim y As Single = e.MarginBounds.Top
                                               Dim drawBand = Sub(band As Band, row As Object)
                                                                  For Each c In band.Controls.Where(Function(x) x.Visible)
                                                                      Dim r As New RectangleF(e.MarginBounds.Left + c.LocationFloat.X, y + c.LocationFloat.Y, c.SizeF.Width, c.SizeF.Height)
                                                                      ' Only the horizontal part of TextAlignment is used,
                                                                      ' and Padding, borders and StylePriority are
                                                                      ' ignored, so text sits at the top of its box; the
                                                                      ' vendor's report honours vertical alignment and
                                                                      ' padding.
                                                                      Using format As New StringFormat With {.Alignment = If(c.TextAlignment.ToString().EndsWith("Right"), StringAlignment.Far, If(c.TextAlignment.ToString().EndsWith("Center"), StringAlignment.Center, StringAlignment.Near))}
                                                                          e.Graphics.DrawString(c.GetText(row), If(c.Font, Control.DefaultFont), Brushes.Black, r, format)
                                                                      End Using
                                                                  Next
                                                                  y += Math.Max(1, band.HeightF)
                                                              End Sub
                                               ' Top and bottom margin bands are never drawn and
                                               ' the detail band's MultiColumn setting is ignored
                                               ' in this stub, unlike the vendor's report, which
                                               ' prints margin bands on each page and lays detail
                                               ' rows out in columns.
                                               Dim header = Bands.OfType(Of ReportHeaderBand)().FirstOrDefault()
                                               If header IsNot Nothing AndAlso Not headerDone Then drawBand(header, Nothing)
                                               headerDone = True
                                               Dim detail = Bands.OfType(Of DetailBand)().FirstOrDefault()
                                               While detail IsNot Nothing AndAlso index < rows.Count AndAlso y + detail.HeightF <= e.MarginBounds.Bottom
                                                   drawBand(detail, rows(index))
                                                   index += 1
                                               End While
                                               Dim footer = Bands.OfType(Of ReportFooterBand)().FirstOrDefault()
                                               Dim detailsDone = detail Is Nothing OrElse index >= rows.Count
                                               If detailsDone AndAlso footer IsNot Nothing AndAlso Not footerDone AndAlso y + footer.HeightF <= e.MarginBounds.Bottom Then
                                                   drawBand(footer, Nothing)
                                                   footerDone = True
                                               End If
                                               e.HasMorePages = Not detailsDone OrElse (footer IsNot Nothing AndAlso Not footerDone)
                                           End Sub
            Return document
        End Function

        ''' <summary>Writes the report as a PDF with one page image a page.</summary>
        Public Sub ExportToPdf(stream As IO.Stream)
            ' Each page becomes a JPEG image, so the PDF's text cannot be selected or searched,
            ' unlike the vendor's export, which writes text as text.
            Dim pages As New List(Of Byte())
            Dim sizes As New List(Of SizeF)
            Using document = CreatePrintDocument()
                Dim controller As New PreviewPrintController
                document.PrintController = controller
                document.Print()
                For Each page In controller.GetPreviewPageInfo()
                    Using bmp As New Bitmap(page.Image), ms As New IO.MemoryStream
                        bmp.Save(ms, Imaging.ImageFormat.Jpeg)
                        pages.Add(ms.ToArray())
                    End Using
                    ' PhysicalSize is in hundredths of an inch; a PDF page in points.
                    sizes.Add(New SizeF(page.PhysicalSize.Width * 0.72F, page.PhysicalSize.Height * 0.72F))
                    page.Image.Dispose()
                Next
            End Using
            Dim ascii = Function(t As String) Text.Encoding.ASCII.GetBytes(t)
            Dim objects As New List(Of Byte())
            objects.Add(ascii("<< /Type /Catalog /Pages 2 0 R >>"))
            objects.Add(ascii("<< /Type /Pages /Kids [" & String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (3 + i * 3) & " 0 R")) & "] /Count " & pages.Count & " >>"))
            For i = 0 To pages.Count - 1
                Dim id = 3 + i * 3
                Dim jpeg = pages(i)
                Dim w = sizes(i).Width, h = sizes(i).Height
                Using img = Image.FromStream(New IO.MemoryStream(jpeg))
                    objects.Add(ascii(String.Format(Globalization.CultureInfo.InvariantCulture, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /XObject << /Im{2} {2} 0 R >> >> /Contents {3} 0 R >>", w, h, id + 2, id + 1)))
                    Dim content = ascii(String.Format(Globalization.CultureInfo.InvariantCulture, "q {0:0.##} 0 0 {1:0.##} 0 0 cm /Im{2} Do Q", w, h, id + 2))
                    objects.Add(ascii("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf).Concat(content).Concat(ascii(vbLf & "endstream")).ToArray())
                    objects.Add(ascii("<< /Type /XObject /Subtype /Image /Width " & img.Width & " /Height " & img.Height & " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpeg.Length & " >>" & vbLf & "stream" & vbLf).Concat(jpeg).Concat(ascii(vbLf & "endstream")).ToArray())
                End Using
            Next
            Dim start = stream.Position
            Dim offsets As New List(Of Long)
            Dim write = Sub(b As Byte()) stream.Write(b, 0, b.Length)
            write(ascii("%PDF-1.4" & vbLf))
            For i = 0 To objects.Count - 1
                offsets.Add(stream.Position - start)
                write(ascii((i + 1) & " 0 obj" & vbLf))
                write(objects(i))
                write(ascii(vbLf & "endobj" & vbLf))
            Next
            Dim xref = stream.Position - start
            write(ascii("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf))
            For Each offset In offsets
                write(ascii(offset.ToString("0000000000") & " 00000 n " & vbLf))
            Next
            write(ascii("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
