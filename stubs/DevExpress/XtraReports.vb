' Stands in for DevExpress.XtraReports and DevExpress.XtraPrinting (the vendor's banded report): the detail
' band's labels are printed once a data row, from their data bindings.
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
        Public ReadOnly Property DataBindings As New XRBindingCollection

        ''' <summary>The text the control prints for one data row.</summary>
        Friend Function GetText(row As Object) As String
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
            AddHandler document.BeginPrint, Sub(s, e)
                                                RaiseEvent BeforePrint(Me, e)
                                                rows = New List(Of Object)
                                                If TypeOf DataSource Is IEnumerable Then rows.AddRange(ListBindingHelper.GetList(DataSource).Cast(Of Object)())
                                                index = 0
                                            End Sub
            AddHandler document.PrintPage, Sub(s, e)
                                               Dim detail = Bands.OfType(Of DetailBand)().FirstOrDefault()
                                               Dim y As Single = e.MarginBounds.Top
                                               While detail IsNot Nothing AndAlso index < rows.Count AndAlso y + detail.HeightF <= e.MarginBounds.Bottom
                                                   For Each c In detail.Controls
                                                       Dim r As New RectangleF(e.MarginBounds.Left + c.LocationFloat.X, y + c.LocationFloat.Y, c.SizeF.Width, c.SizeF.Height)
                                                       Using format As New StringFormat With {.Alignment = If(c.TextAlignment.ToString().EndsWith("Right"), StringAlignment.Far, If(c.TextAlignment.ToString().EndsWith("Center"), StringAlignment.Center, StringAlignment.Near))}
                                                           e.Graphics.DrawString(c.GetText(rows(index)), If(c.Font, Control.DefaultFont), Brushes.Black, r, format)
                                                       End Using
                                                   Next
                                                   y += Math.Max(1, detail.HeightF)
                                                   index += 1
                                               End While
                                               e.HasMorePages = detail IsNot Nothing AndAlso index < rows.Count
                                           End Sub
            Return document
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
