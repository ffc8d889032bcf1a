' Stand-in for the ActiveReports section-report controls (GrapeCity.ActiveReports.SectionReportModel:
' Label, TextBox, Line, Shape, Picture, SubReport, CheckBox, RichTextBox, PageBreak): the properties
' the report designer files set, data binding through DataField, running summaries, and the page
' items each control lays out. Places and sizes are in inches.
Imports System.ComponentModel
Imports System.Globalization
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.SectionReportModel

    ''' <summary>Base of every control placed in a section.</summary>
    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single = 1.0!
        Public Property Height As Single = 0.2!
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property DataField As String = ""
        Public Property Border As New Border

        Public Property Location As PointF
            Get
                Return New PointF(Left, Top)
            End Get
            Set(ByVal value As PointF)
                Left = value.X : Top = value.Y
            End Set
        End Property

        Public Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
            Set(ByVal value As SizeF)
                Width = value.Width : Height = value.Height
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Takes the current record's value of DataField (the field exists).</summary>
        Friend Overridable Sub Bind(ByVal value As Object)
        End Sub

        ''' <summary>Adds what the control draws, relative to its section, and returns the height it takes.</summary>
        Friend MustOverride Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
    End Class

    ''' <summary>Fixed or bound text in a box.</summary>
    Public Class Label
        Inherits ARControl

        Private _style As String = ""
        Private _font As Font

        Public Overridable Property Text As String = ""
        ''' <summary>
        ''' Stored only. Layout never reads it, so the drawn text carries no link, whereas in
        ''' ActiveReports a control's HyperLink makes it clickable in the viewer.
        ''' </summary>
        Public Property HyperLink As String
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property Alignment As TextAlignment = CType(-1, TextAlignment)
        Public Property VerticalAlignment As VerticalTextAlignment = VerticalTextAlignment.Top
        Public Property WordWrap As Boolean = True
        Public Property MultiLine As Boolean = True
        ''' <summary>Whether the box grows to its text (text boxes do; labels keep their size).</summary>
        Public Property CanGrow As Boolean
        Public Property CanShrink As Boolean
        Public Property Padding As PaddingEx
        Public Property ClassName As String = "Normal"

        ''' <summary>CSS-like text: font-family, font-size, font-weight, font-style, text-decoration, text-align, vertical-align, color, background-color, white-space.</summary>
        Public Property Style As String
            Get
                Return _style
            End Get
            Set(ByVal value As String)
                _style = If(value, "")
                _font = Nothing
            End Set
        End Property

        Public Property Font As Font
            Get
                If _font Is Nothing Then _font = StyleText.ToFont(StyleText.Parse(_style, Nothing))
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal value As Object)
            Text = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
        End Sub

        ''' <summary>The text as drawn.</summary>
        Friend Overridable Function DisplayText() As String
            Return Text
        End Function

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            Dim css = StyleText.Parse(_style, report.StyleSheet.Find(ClassName))
            Dim font = If(_font, StyleText.ToFont(css))
            Dim item As New TextItem With {.Text = DisplayText(), .Font = font, .Border = Border, .Padding = Padding}
            item.ForeColor = If(ForeColor.IsEmpty, StyleText.ColorOf(css, "color", Color.Black), ForeColor)
            item.BackColor = If(BackColor.IsEmpty, StyleText.ColorOf(css, "background-color", Color.Transparent), BackColor)
            item.Alignment = If(CInt(Alignment) >= 0, Alignment, StyleText.AlignOf(css))
            item.VerticalAlignment = StyleText.VAlignOf(css, VerticalAlignment)
            item.WordWrap = WordWrap AndAlso Not (css.ContainsKey("white-space") AndAlso css("white-space") = "nowrap")
            Dim h = Height
            If CanGrow OrElse CanShrink Then
                Dim needed = StyleText.Measure(item.Text, font, Width - (Padding.Left + Padding.Right) / 72.0!, item.WordWrap) + (Padding.Top + Padding.Bottom) / 72.0!
                If CanGrow AndAlso needed > h Then h = needed
                If CanShrink AndAlso needed < h Then h = If(String.IsNullOrEmpty(item.Text), 0, needed)
            End If
            item.Bounds = New RectangleF(Left, Top, Width, h)
            items.Add(item)
            Return h
        End Function
    End Class

    ''' <summary>
    ''' A text box: a label whose text comes from DataField or Value through OutputFormat, or from a
    ''' summary (total, count, page number) that the report keeps while it runs.
    ''' </summary>
    Public Class TextBox
        Inherits Label

        Private _value As Object

        Public Property OutputFormat As String
        Public Property SummaryType As SummaryType = SummaryType.None
        Public Property SummaryRunning As SummaryRunning = SummaryRunning.None
        Public Property SummaryFunc As SummaryFunc = SummaryFunc.Sum
        Public Property SummaryGroup As String = ""
        Public Property DistinctField As String
        Public Property CurrencyCulture As CultureInfo
        ''' <summary>
        ''' Stored only. Layout measures and draws the text with the font's own line spacing,
        ''' whereas ActiveReports adds this spacing between lines.
        ''' </summary>
        Public Property LineSpacing As Single

        Public Sub New()
            CanGrow = True
        End Sub

        ''' <summary>The value shown; setting it formats Text through OutputFormat.</summary>
        Public Property Value As Object
            Get
                If _value Is Nothing Then Return Text
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                MyBase.Text = FormatValue(v)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal v As String)
                MyBase.Text = v
                _value = Nothing
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal v As Object)
            Value = v
        End Sub

        Friend Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If Not String.IsNullOrEmpty(OutputFormat) AndAlso TypeOf v Is IFormattable Then
                Try
                    Return DirectCast(v, IFormattable).ToString(OutputFormat, If(CurrencyCulture, CultureInfo.CurrentCulture))
                Catch ex As FormatException
                End Try
            End If
            If Not String.IsNullOrEmpty(OutputFormat) AndAlso TypeOf v Is String Then
                If IsNumeric(v) Then Return FormatValue(CDec(v))
                If IsDate(v) Then Return FormatValue(CDate(v))
            End If
            Return v.ToString()
        End Function

        ' Summary state, kept by the report while it runs.
        Private _sum As Decimal
        Private _count As Integer
        Private _min As Object
        Private _max As Object
        Private _texts As Integer
        Private ReadOnly _distinct As New HashSet(Of String)

        Friend ReadOnly Property IsSummary As Boolean
            Get
                Return SummaryType <> SummaryType.None AndAlso SummaryType <> SummaryType.PageCount
            End Get
        End Property

        Friend Sub ResetSummary()
            _sum = 0 : _count = 0 : _texts = 0 : _min = Nothing : _max = Nothing : _distinct.Clear()
        End Sub

        Friend Sub Accumulate(ByVal v As Object, ByVal distinctKey As Object)
            If SummaryFunc = SummaryFunc.DSum OrElse SummaryFunc = SummaryFunc.DCount Then
                If Not _distinct.Add(If(distinctKey, "").ToString()) Then Return
            End If
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return
            _count += 1
            If IsNumeric(v) Then
                Dim d = CDec(v)
                _sum += d
                If _min Is Nothing OrElse d < CDec(_min) Then _min = d
                If _max Is Nothing OrElse d > CDec(_max) Then _max = d
            ElseIf v.ToString().Trim() <> "" Then
                _texts += 1
            End If
        End Sub

        Friend Function SummaryValue() As Object
            Select Case SummaryFunc
                Case SummaryFunc.Count, SummaryFunc.DCount : Return _count
                Case SummaryFunc.Avg : Return If(_count = 0, 0D, _sum / _count)
                Case SummaryFunc.Min : Return If(_min, 0D)
                Case SummaryFunc.Max : Return If(_max, 0D)
                Case Else : Return If(_min Is Nothing AndAlso _texts > 0, CObj(_texts), _sum)   ' a sum of texts (a title number) counts them
            End Select
        End Function
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2).</summary>
    Public Class Line
        Inherits ARControl

        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineWeight As Single = 1
        Public Property LineColor As Color = Color.Black

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            items.Add(New LineItem With {.X1 = X1, .Y1 = Y1, .X2 = X2, .Y2 = Y2, .Color = LineColor, .Weight = LineWeight,
                                         .Bounds = RectangleF.FromLTRB(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Max(X1, X2), Math.Max(Y1, Y2))})
            Return Math.Max(Y1, Y2) - Top
        End Function
    End Class

    ''' <summary>A box, rounded box or ellipse.</summary>
    Public Class Shape
        Inherits ARControl

        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property BackColor As Color = Color.Transparent
        ''' <summary>Kept as set; the boxes the reports draw are plain rectangles.</summary>
        Public Property RoundingRadius As Controls.CornersRadius

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            items.Add(New ShapeItem With {.Bounds = New RectangleF(Left, Top, Width, Height), .LineColor = LineColor, .BackColor = BackColor, .Weight = LineWeight})
            Return Height
        End Function
    End Class

    ''' <summary>An image, given as Image or as the designer's ImageData stream.</summary>
    Public Class Picture
        Inherits ARControl

        Private _image As Image

        Public Property HyperLink As String
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single
        Public Property SizeMode As SizeModes = SizeModes.Clip
        Public Property PictureAlignment As Integer

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
            End Set
        End Property

        Public Property ImageData As IO.Stream
            Get
                If _image Is Nothing Then Return Nothing
                Dim ms As New IO.MemoryStream
                _image.Save(ms, Imaging.ImageFormat.Png)
                ms.Position = 0
                Return ms
            End Get
            Set(ByVal value As IO.Stream)
                _image = If(value Is Nothing, Nothing, Image.FromStream(value))
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal value As Object)
            If TypeOf value Is Image Then
                _image = DirectCast(value, Image)
            ElseIf TypeOf value Is Byte() Then
                _image = Image.FromStream(New IO.MemoryStream(DirectCast(value, Byte())))
            End If
        End Sub

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            ' Zoom is on for Clip as well as for Zoom. A Clip picture is therefore scaled to fit
            ' its box and centred in it, unlike ActiveReports, which draws a Clip image at its own
            ' size and cuts off whatever overflows the box.
            items.Add(New ImageItem With {.Bounds = New RectangleF(Left, Top, Width, Height), .Image = _image, .Zoom = SizeMode <> SizeModes.Stretch, .Border = Border})
            Return Height
        End Function
    End Class

    ''' <summary>A check box with its caption.</summary>
    Public Class CheckBox
        Inherits ARControl

        Public Property Checked As Boolean
        Public Property Text As String = ""
        Public Property Style As String = ""
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black

        Friend Overrides Sub Bind(ByVal value As Object)
            Checked = Not (value Is Nothing OrElse TypeOf value Is DBNull) AndAlso CBool(value)
        End Sub

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            Dim box = Math.Min(Height, 0.14!)
            Dim y = Top + (Height - box) / 2
            items.Add(New ShapeItem With {.Bounds = New RectangleF(Left, y, box, box)})
            If Checked Then
                items.Add(New LineItem With {.X1 = Left + box * 0.2!, .Y1 = y + box * 0.5!, .X2 = Left + box * 0.45!, .Y2 = y + box * 0.8!, .Weight = 1.5!})
                items.Add(New LineItem With {.X1 = Left + box * 0.45!, .Y1 = y + box * 0.8!, .X2 = Left + box * 0.85!, .Y2 = y + box * 0.2!, .Weight = 1.5!})
            End If
            items.Add(New TextItem With {.Bounds = New RectangleF(Left + box + 0.05!, Top, Math.Max(0, Width - box - 0.05!), Height), .Text = Text,
                                         .Font = If(Font, StyleText.ToFont(StyleText.Parse(Style, report.StyleSheet.Find("Normal")))), .ForeColor = ForeColor,
                                         .VerticalAlignment = VerticalTextAlignment.Middle})
            Return Height
        End Function
    End Class

    ''' <summary>Formatted text given as RTF; drawn as its plain text. [!Field] marks take field values when AutoReplaceFields is on.</summary>
    Public Class RichTextBox
        Inherits ARControl

        Public Property RTF As String = ""
        Public Property AutoReplaceFields As Boolean
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Font As Font = New Font("Arial", 10)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent

        ''' <summary>The plain text of RTF.</summary>
        Public Property Text As String
            Get
                Return StyleText.RtfToText(RTF)
            End Get
            Set(ByVal value As String)
                RTF = "{\rtf1 " & If(value, "").Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbCrLf, "\par ").Replace(vbLf, "\par ") & "}"
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal value As Object)
            Dim s = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
            If s.TrimStart().StartsWith("{\rtf") Then RTF = s Else Text = s
        End Sub

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            Dim t = Text
            If AutoReplaceFields Then
                For Each f In report.Fields
                    t = t.Replace("[!" & f.Name & "]", If(f.Value Is Nothing, "", f.Value.ToString()))
                Next
            End If
            Dim h = Height
            Dim needed = StyleText.Measure(t, Font, Width, True)
            If (CanGrow AndAlso needed > h) OrElse (CanShrink AndAlso needed < h) Then h = needed
            items.Add(New TextItem With {.Bounds = New RectangleF(Left, Top, Width, h), .Text = t, .Font = Font, .ForeColor = ForeColor, .BackColor = BackColor, .Border = Border})
            Return h
        End Function
    End Class

    ''' <summary>Starts a new page at its place in the section when Enabled.</summary>
    Public Class PageBreak
        Inherits ARControl

        Public Property Enabled As Boolean = True

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            If Enabled Then items.Add(New BreakItem With {.Bounds = New RectangleF(Left, Top, 0, 0)})
            Return 0
        End Function
    End Class

    ''' <summary>Another report run inside this control's box, over its own DataSource, each time the section prints.</summary>
    Public Class SubReport
        Inherits ARControl

        Public Property Report As SectionReport
        Public Property ReportName As String = ""
        Public Property CloseBorder As Boolean
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean = True

        ''' <summary>The sub report's run for the current section, made when the section is measured.</summary>
        Friend Content As List(Of PageItem)
        Friend ContentHeight As Single

        Friend Sub RunReport(ByVal parent As SectionReport)
            Content = New List(Of PageItem) : ContentHeight = 0
            If Report Is Nothing Then Return
            Report.ParentReport = parent
            Dim band = Report.RunAsSubReport(Width)
            Content = band.Items
            ContentHeight = band.Height
        End Sub

        Friend Overrides Function Layout(ByVal report As SectionReport, ByVal items As List(Of PageItem)) As Single
            If Content Is Nothing Then RunReport(report)
            For Each i In Content
                items.Add(i.Moved(Left, Top))
            Next
            Dim h = Height
            If (CanGrow AndAlso ContentHeight > h) OrElse (CanShrink AndAlso ContentHeight < h) Then h = ContentHeight
            Return h
        End Function
    End Class

End Namespace
