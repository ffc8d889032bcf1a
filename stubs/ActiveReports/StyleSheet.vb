' Stand-in for DDCssLib, the style sheet of a report (named rules of CSS-like text such as "Normal"
' and "Heading1"), and the reading of the Style text the report controls carry.
Imports System.Text.RegularExpressions
Imports GrapeCity.ActiveReports.Document.Section

Namespace DDCssLib

    ''' <summary>A named style: its CSS-like text and the rule it is based on.</summary>
    Public Class StyleSheetRule
        Public Property Text As String
        Public Property Name As String
        Public Property BasedOn As String

        Public Sub New(ByVal text As String, ByVal name As String)
            Me.New(text, name, Nothing)
        End Sub

        Public Sub New(ByVal text As String, ByVal name As String, ByVal basedOn As String)
            Me.Text = text : Me.Name = name : Me.BasedOn = basedOn
        End Sub
    End Class

    ''' <summary>The rules of a report's style sheet.</summary>
    Public Class StyleSheet
        Inherits System.Collections.ObjectModel.Collection(Of StyleSheetRule)

        ''' <summary>The rule's settings, with those of the rules it is based on underneath.</summary>
        Friend Function Find(ByVal name As String) As Dictionary(Of String, String)
            Dim rule = Me.LastOrDefault(Function(r) String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
            If rule Is Nothing Then Return Nothing
            Dim baseCss = If(String.IsNullOrEmpty(rule.BasedOn) OrElse rule.BasedOn = name, Nothing, Find(rule.BasedOn))
            Return GrapeCity.ActiveReports.StyleText.Parse(rule.Text, baseCss)
        End Function
    End Class

End Namespace

Namespace GrapeCity.ActiveReports

    ''' <summary>Reads Style text into a font, colours and alignment; measures text.</summary>
    Friend Module StyleText

        Public Function Parse(ByVal text As String, ByVal baseCss As Dictionary(Of String, String)) As Dictionary(Of String, String)
            Dim css = If(baseCss Is Nothing, New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), New Dictionary(Of String, String)(baseCss, StringComparer.OrdinalIgnoreCase))
            For Each part In If(text, "").Split(";"c)
                Dim i = part.IndexOf(":"c)
                If i > 0 Then css(part.Substring(0, i).Trim()) = part.Substring(i + 1).Trim()
            Next
            Return css
        End Function

        Public Function ToFont(ByVal css As Dictionary(Of String, String)) As Font
            Dim family = "Arial"
            Dim size = 10.0!
            Dim fs = FontStyle.Regular
            Dim v As String = Nothing
            If css.TryGetValue("font-family", v) AndAlso v <> "" Then family = v.Split(","c)(0).Trim(" "c, """"c, "'"c)
            If css.TryGetValue("font-size", v) Then
                Dim m = Regex.Match(v, "[\d.]+")
                If m.Success Then size = Single.Parse(m.Value, Globalization.CultureInfo.InvariantCulture)
                If v.EndsWith("px") Then size = size * 72.0! / 96.0!
            End If
            If css.TryGetValue("font-weight", v) AndAlso (v = "bold" OrElse v = "bolder" OrElse (IsNumeric(v) AndAlso Val(v) >= 600)) Then fs = fs Or FontStyle.Bold
            If css.TryGetValue("font-style", v) AndAlso v = "italic" Then fs = fs Or FontStyle.Italic
            If css.TryGetValue("text-decoration", v) Then
                If v.Contains("underline") Then fs = fs Or FontStyle.Underline
                If v.Contains("line-through") Then fs = fs Or FontStyle.Strikeout
            End If
            Try
                Return New Font(family, Math.Max(size, 1.0!), fs, GraphicsUnit.Point)
            Catch ex As ArgumentException
                Return New Font(FontFamily.GenericSansSerif, Math.Max(size, 1.0!), fs, GraphicsUnit.Point)
            End Try
        End Function

        Public Function ColorOf(ByVal css As Dictionary(Of String, String), ByVal key As String, ByVal fallback As Color) As Color
            Dim v As String = Nothing
            If Not css.TryGetValue(key, v) OrElse v = "" Then Return fallback
            Try
                If v.StartsWith("#") Then Return ColorTranslator.FromHtml(v)
                Dim m = Regex.Match(v, "rgb\(\s*(\d+)\s*,\s*(\d+)\s*,\s*(\d+)")
                If m.Success Then Return Color.FromArgb(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value))
                Dim c = Color.FromName(v)
                Return If(c.IsKnownColor, c, fallback)
            Catch ex As Exception
                Return fallback
            End Try
        End Function

        Public Function AlignOf(ByVal css As Dictionary(Of String, String)) As TextAlignment
            Dim v As String = Nothing
            If css.TryGetValue("text-align", v) Then
                Select Case v
                    Case "right" : Return TextAlignment.Right
                    Case "center" : Return TextAlignment.Center
                    Case "justify" : Return TextAlignment.Justify
                End Select
            End If
            Return TextAlignment.Left
        End Function

        Public Function VAlignOf(ByVal css As Dictionary(Of String, String), ByVal fallback As VerticalTextAlignment) As VerticalTextAlignment
            Dim v As String = Nothing
            If css.TryGetValue("vertical-align", v) Then
                Select Case v
                    Case "middle" : Return VerticalTextAlignment.Middle
                    Case "bottom" : Return VerticalTextAlignment.Bottom
                    Case "top" : Return VerticalTextAlignment.Top
                End Select
            End If
            Return fallback
        End Function

        Private ReadOnly _measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Private Const MeasureDpi As Single = 96.0!

        ''' <summary>Height in inches of text in a box width inches wide.</summary>
        Public Function Measure(ByVal text As String, ByVal font As Font, ByVal width As Single, ByVal wrap As Boolean) As Single
            If String.IsNullOrEmpty(text) Then Return 0
            SyncLock _measure
                Using sf = TextItem.Format(TextAlignment.Left, VerticalTextAlignment.Top, wrap), f = PageItem.PxFont(font, MeasureDpi)
                    _measure.PageUnit = GraphicsUnit.Pixel
                    Return _measure.MeasureString(text, f, New SizeF(Math.Max(width * MeasureDpi, 1.0!), 100000.0!), sf).Height / MeasureDpi
                End Using
            End SyncLock
        End Function

        ''' <summary>The plain text of RTF: destination groups dropped, \par as line breaks, control words removed.</summary>
        Public Function RtfToText(ByVal rtf As String) As String
            If String.IsNullOrEmpty(rtf) OrElse Not rtf.TrimStart().StartsWith("{\rtf") Then Return If(rtf, "")
            Dim s = Regex.Replace(rtf, "\{\\\*[^{}]*(\{[^{}]*\}[^{}]*)*\}", "")
            s = Regex.Replace(s, "\{\\(fonttbl|colortbl|stylesheet|info)[^{}]*(\{[^{}]*\}[^{}]*)*\}", "")
            s = Regex.Replace(s, "\\(par|line)\b ?", vbLf)
            s = Regex.Replace(s, "\\tab\b ?", vbTab)
            s = Regex.Replace(s, "\\'([0-9a-fA-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)).ToString())
            s = Regex.Replace(s, "\\([{}\\])", Function(m) ChrW(1) & m.Groups(1).Value)
            s = Regex.Replace(s, "\\[a-zA-Z]+-?\d* ?", "")
            s = s.Replace("{", "").Replace("}", "").Replace(ChrW(1), "")
            Return s.Replace(vbCr, "").Trim(ControlChars.Lf, " "c)
        End Function
    End Module

End Namespace
