' Prints a plain string across as many pages as it needs, as a PrintDocument subclass. The text
' constructors derive the printable area from the default paper size less its margins, and
' OnBeginPrint supplies a font if none was given. OnPrintPage draws what fits, moves
' NextLetterIndex past it and requests another page until the string is used up, then resets the
' index so the object can print again.
Imports System.Drawing.Printing

Namespace BrateNo
Public Class PrintText
    Inherits PrintDocument
    ' The text to be printed.
    Public Property PrintedText As String = String.Empty
    ' The font to use.
    Public Property PrintedFont As Font
    ' Extents to which we can print.
    Public Property PrintHeight As Integer
    Public Property PrintWidth As Integer
    Public Property LeftMargin As Integer
    Public Property RightMargin As Integer
    Public Property TopMargin As Integer
    Public Property BottomMargin As Integer

    ' The index of the next character to print.
    Private NextLetterIndex As Integer

    ''' <summary>
    ''' Leaves the area and margins at zero, so they must be set before printing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal text As String)
        MyBase.new
        ' VB names ignore case, so Text here is the text parameter.
        Me.PrintedText = Text

        Dim sz As PaperSize
        Dim st As PageSettings = Me.DefaultPageSettings

        sz = st.PaperSize
        ' PageSettings sizes are hundredths of an inch: an 850 by 1100 sheet with 100 margins
        ' gives PrintWidth 650 and PrintHeight 900.
        Me.PrintHeight = sz.Height - st.Margins.Top - st.Margins.Bottom
        Me.PrintWidth = sz.Width - st.Margins.Left - st.Margins.Right
        Me.LeftMargin = st.Margins.Left
        Me.RightMargin = st.Margins.Right
        Me.TopMargin = st.Margins.Top
        Me.BottomMargin = st.Margins.Bottom
    End Sub

    Public Sub New(ByVal text As String, ByVal printerFont As Font)
        MyBase.New
        Me.PrintedText = Text
        Me.PrintedFont = printerFont

        Dim sz As PaperSize
        Dim st As PageSettings = Me.DefaultPageSettings

        sz = st.PaperSize
        Me.PrintHeight = sz.Height - st.Margins.Top - st.Margins.Bottom
        Me.PrintWidth = sz.Width - st.Margins.Left - st.Margins.Right
        Me.LeftMargin = st.Margins.Left
        Me.RightMargin = st.Margins.Right
        Me.TopMargin = st.Margins.Top
        Me.BottomMargin = st.Margins.Bottom
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)

        If Me.PrintedFont Is Nothing Then
            Me.PrintedFont = New Font("Times New Roman", 10)
        End If
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        ' The constructor measured a portrait sheet, so in landscape the extents are swapped; the
        ' height check keeps later pages from swapping back.
        If (Me.DefaultPageSettings.Landscape) AndAlso Me.PrintHeight > Me.PrintWidth Then
            Dim tmp As Integer = Me.PrintHeight
            Me.PrintHeight = Me.PrintWidth
            Me.PrintWidth = tmp
        End If

        Dim linesPerPage As Integer = Me.PrintHeight / Me.PrintedFont.Height

        ' Make the RectangleF structure to hold the printing area.
        Dim rect_area As RectangleF = New RectangleF( _
            Me.LeftMargin,
            Me.TopMargin,
            Me.PrintWidth, 
            Me.PrintHeight)

        Dim chars_fitted As Integer
        Dim lines_filled As Integer
        ' LineLimit keeps only whole lines, so a line cut off at the bottom moves to the next
        ' page, and MeasureString with the same format and size reports how many characters
        ' DrawString fits.
        Dim string_format As New StringFormat(StringFormatFlags.LineLimit)
        e.Graphics.MeasureString( _
            Me.PrintedText.Substring(Me.NextLetterIndex),
            Me.PrintedFont,
            New SizeF(Me.PrintWidth, Me.PrintHeight),
            string_format,
            chars_fitted,
            lines_filled)
        e.Graphics.DrawString( _
            Me.PrintedText.Substring(Me.NextLetterIndex), _
            Me.PrintedFont, _
            Brushes.Black, _
            rect_area, _
            string_format)

        ' E.g. 5000 characters with 3200 fitting leaves the index at 3200 and asks for a second
        ' page starting there.
        Me.NextLetterIndex += chars_fitted

        ' See if there's more to print.
        If Me.NextLetterIndex < Me.PrintedText.Length Then
            ' There's more to print.
            e.HasMorePages = True
        Else
            ' No more text to print.
            e.HasMorePages = False

            ' Start another print job at the beginning.
            NextLetterIndex = 0
        End If
    End Sub


End Class
End Namespace
