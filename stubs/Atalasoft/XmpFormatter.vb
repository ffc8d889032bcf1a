' Stand-in for Atalasoft dotAnnotate's XMP formatter (Atalasoft.Annotate.Formatters): writes the layers as an XMP
' packet (xmp:CreatorTool with a version, then Items/<Kind>Data elements holding Location "x,y", Size "w,h" and
' Rotation, the layout the program's own redaction reader expects) and reads it back.
Imports System.Globalization
Imports System.Xml
Imports System.Xml.Linq
Imports Atalasoft.Annotate.UI

Namespace Atalasoft.Annotate.Formatters

    Public Class XmpFormatter
        Private Const CreatorTool As String = "BrateNo annotations 10.0"
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Shared ReadOnly X As XNamespace = "adobe:ns:meta/"
        Private Shared ReadOnly Rdf As XNamespace = "http://www.w3.org/1999/02/22-rdf-syntax-ns#"
        Private Shared ReadOnly Xmp As XNamespace = "http://ns.adobe.com/xap/1.0/"

        Private ReadOnly _formatting As Formatting

        Public Sub New()
            Me.New(Formatting.None, 0, True, True)
        End Sub

        Public Sub New(formatting As Formatting, indentation As Integer, includeImages As Boolean, includeHeader As Boolean)
            ' Only the formatting choice is kept: this stub ignores the indentation, includeImages
            ' and includeHeader arguments, unlike the library's formatter, whose constructor uses
            ' them to set the indent width, whether embedded images are written, and whether the
            ' header is written. Here, embedded images and the xpacket header are always written.
            _formatting = formatting
        End Sub

        Public Function Serialize(layers As IEnumerable(Of LayerAnnotation)) As Byte()
            Dim root As New XElement(X + "xmpmeta", New XAttribute(XNamespace.Xmlns + "x", X.NamespaceName),
                New XElement(Rdf + "RDF", New XAttribute(XNamespace.Xmlns + "rdf", Rdf.NamespaceName),
                    New XElement(Rdf + "Description", New XAttribute(Rdf + "about", ""), New XAttribute(XNamespace.Xmlns + "xmp", Xmp.NamespaceName),
                        New XElement(Xmp + "CreatorTool", CreatorTool))),
                New XElement("Annotations", layers.Select(AddressOf LayerElement)))
            Dim text = root.ToString(If(_formatting = Formatting.Indented, SaveOptions.None, SaveOptions.DisableFormatting))
            Return System.Text.Encoding.UTF8.GetBytes("<?xpacket begin="""" id=""W5M0MpCehiHzreSzNTczkc9d""?>" & text & "<?xpacket end=""w""?>")
        End Function

        Private Shared Function LayerElement(layer As LayerAnnotation) As XElement
            Return New XElement("LayerData", Common(layer), New XElement("Items", layer.Items.Select(AddressOf ItemElement)))
        End Function

        Private Shared Function ItemElement(item As AnnotationUI) As XElement
            Dim kind = If(TypeOf item Is HotSpotAnnotation, "HotSpot", If(TypeOf item Is RectangleAnnotation, "Rectangle", If(TypeOf item Is TextAnnotation, "Text", If(TypeOf item Is EmbeddedImageAnnotation, "EmbeddedImage", "Annotation"))))
            Dim e As New XElement(kind & "Data", New XAttribute("Type", item.GetType().AssemblyQualifiedName), Common(item))
            If TypeOf item Is RectangleAnnotation Then
                Dim r = DirectCast(item, RectangleAnnotation)
                e.Add(BrushElement("Fill", r.Fill), PenElement("Outline", r.Outline))
            ElseIf TypeOf item Is HotSpotAnnotation Then
                Dim h = DirectCast(item, HotSpotAnnotation)
                e.Add(BrushElement("Fill", h.Fill), PenElement("Outline", h.Outline))
            ElseIf TypeOf item Is TextAnnotation Then
                Dim t = DirectCast(item, TextAnnotation)
                e.Add(New XElement("Text", t.Text), New XElement("Font", t.Font.Name & ";" & t.Font.Size.ToString(Inv) & ";" & CInt(t.Font.Style)),
                      BrushElement("FontBrush", t.FontBrush), BrushElement("Fill", t.Fill), PenElement("Outline", t.Outline))
            ElseIf TypeOf item Is EmbeddedImageAnnotation Then
                Dim m = DirectCast(item, EmbeddedImageAnnotation)
                If m.Image IsNot Nothing AndAlso m.Image.Image IsNot Nothing Then
                    Using ms As New MemoryStream()
                        m.Image.Image.Save(ms, Global.System.Drawing.Imaging.ImageFormat.Png)
                        e.Add(New XElement("Image", Convert.ToBase64String(ms.ToArray())))
                    End Using
                End If
                e.Add(PenElement("Outline", m.Outline))
            End If
            Return e
        End Function

        Private Shared Function Common(item As AnnotationUI) As Object()
            Return {New XElement("Location", item.Location.X.ToString(Inv) & "," & item.Location.Y.ToString(Inv)),
                    New XElement("Size", item.Size.Width.ToString(Inv) & "," & item.Size.Height.ToString(Inv)),
                    New XElement("Rotation", item.Rotation.ToString(Inv)),
                    New XElement("Visible", item.Visible),
                    New XElement("CreationTime", item.CreationTime.ToString("o", Inv))}
        End Function

        Private Shared Function BrushElement(name As String, b As AnnotationBrush) As XElement
            Return If(b Is Nothing, Nothing, New XElement(name, b.Color.ToArgb().ToString("X8")))
        End Function

        Private Shared Function PenElement(name As String, p As AnnotationPen) As XElement
            Return If(p Is Nothing, Nothing, New XElement(name, p.Color.ToArgb().ToString("X8") & ";" & p.Width.ToString(Inv)))
        End Function

        ''' <summary>The layers in annotation data; Wang data gives one empty layer.</summary>
        Friend Shared Function Read(data As Byte(), format As AnnotationDataFormat) As List(Of LayerAnnotation)
            Dim result As New List(Of LayerAnnotation)
            If data Is Nothing OrElse data.Length = 0 Then Return result
            ' This stub returns Wang annotation data as one empty layer and reads none of its
            ' items. The library's annotation reader, by contrast, parses Wang annotations into
            ' items.
            If format = AnnotationDataFormat.Wang Then result.Add(New LayerAnnotation) : Return result
            Dim text = System.Text.Encoding.UTF8.GetString(data).TrimEnd(ChrW(0))
            Dim doc = XDocument.Parse(text)
            For Each le In doc.Descendants("LayerData")
                Dim layer As New LayerAnnotation
                ReadCommon(le, layer)
                Dim items = le.Element("Items")
                If items IsNot Nothing Then
                    For Each ie In items.Elements()
                        Dim item = ReadItem(ie)
                        If item IsNot Nothing Then layer.Items.Add(item)
                    Next
                End If
                result.Add(layer)
            Next
            Return result
        End Function

        Private Shared Function ReadItem(e As XElement) As AnnotationUI
            Dim t As Type = Nothing
            Dim typeName = CStr(e.Attribute("Type"))
            If typeName IsNot Nothing Then t = Type.GetType(typeName, False)
            If t Is Nothing Then
                Select Case e.Name.LocalName
                    Case "RectangleData" : t = GetType(RectangleAnnotation)
                    Case "HotSpotData" : t = GetType(HotSpotAnnotation)
                    Case "TextData" : t = GetType(TextAnnotation)
                    Case "EmbeddedImageData" : t = GetType(EmbeddedImageAnnotation)
                    Case Else : Return Nothing
                End Select
            End If
            Dim item = DirectCast(Activator.CreateInstance(t), AnnotationUI)
            ReadCommon(e, item)
            If TypeOf item Is RectangleAnnotation Then
                Dim r = DirectCast(item, RectangleAnnotation)
                r.Fill = ReadBrush(e.Element("Fill")) : r.Outline = ReadPen(e.Element("Outline"))
            ElseIf TypeOf item Is HotSpotAnnotation Then
                Dim h = DirectCast(item, HotSpotAnnotation)
                h.Fill = ReadBrush(e.Element("Fill")) : h.Outline = ReadPen(e.Element("Outline"))
            ElseIf TypeOf item Is TextAnnotation Then
                Dim a = DirectCast(item, TextAnnotation)
                a.Text = CStr(e.Element("Text"))
                Dim f = CStr(e.Element("Font"))
                If f IsNot Nothing Then
                    Dim p = f.Split(";"c)
                    a.Font = New Font(p(0), Single.Parse(p(1), Inv), CType(CInt(p(2)), FontStyle))
                End If
                a.FontBrush = ReadBrush(e.Element("FontBrush")) : a.Fill = ReadBrush(e.Element("Fill")) : a.Outline = ReadPen(e.Element("Outline"))
            ElseIf TypeOf item Is EmbeddedImageAnnotation Then
                Dim m = DirectCast(item, EmbeddedImageAnnotation)
                Dim img = CStr(e.Element("Image"))
                If img IsNot Nothing Then
                    Using ms As New MemoryStream(Convert.FromBase64String(img)), b As New Bitmap(ms)
                        m.Image = New AnnotationImage(New Bitmap(b))
                    End Using
                End If
                m.Outline = ReadPen(e.Element("Outline"))
            End If
            Return item
        End Function

        Private Shared Sub ReadCommon(e As XElement, item As AnnotationUI)
            Dim l = CStr(e.Element("Location")), s = CStr(e.Element("Size"))
            If l IsNot Nothing Then item.Location = New PointF(Single.Parse(l.Split(","c)(0), Inv), Single.Parse(l.Split(","c)(1), Inv))
            If s IsNot Nothing Then item.Size = New SizeF(Single.Parse(s.Split(","c)(0), Inv), Single.Parse(s.Split(","c)(1), Inv))
            If e.Element("Rotation") IsNot Nothing Then item.Rotation = Single.Parse(CStr(e.Element("Rotation")), Inv)
            If e.Element("Visible") IsNot Nothing Then item.Visible = CBool(e.Element("Visible"))
            If e.Element("CreationTime") IsNot Nothing Then item.CreationTime = Date.Parse(CStr(e.Element("CreationTime")), Inv, DateTimeStyles.RoundtripKind)
        End Sub

        Private Shared Function ReadBrush(e As XElement) As AnnotationBrush
            Return If(e Is Nothing, Nothing, New AnnotationBrush(Color.FromArgb(Integer.Parse(e.Value, NumberStyles.HexNumber))))
        End Function

        Private Shared Function ReadPen(e As XElement) As AnnotationPen
            If e Is Nothing Then Return Nothing
            Dim p = e.Value.Split(";"c)
            Return New AnnotationPen(Color.FromArgb(Integer.Parse(p(0), NumberStyles.HexNumber)), Single.Parse(p(1), Inv))
        End Function
    End Class

End Namespace
