' Stand-in for Atalasoft dotImage's drawing surface (Atalasoft.Imaging.Drawing): draws on an AtalaImage through
' System.Drawing; text at an angle turns counter-clockwise about its box's centre.

Namespace Atalasoft.Imaging.Drawing

    Public Enum TextAlignment
        Near
        Center
        Far
    End Enum

    Public Class TextFormat
        Public Sub New(alignment As TextAlignment, angle As Single)
            Me.Alignment = alignment
            Me.Angle = angle
        End Sub
        Public Property Alignment As TextAlignment
        Public Property Angle As Single
    End Class

    Public Class SolidFill
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Property Color As Color
    End Class

    Public Class Canvas
        Private ReadOnly _image As AtalaImage

        Public Sub New(image As AtalaImage)
            _image = image
        End Sub

        ''' <summary>The size of the box that holds the text turned by the format's angle.</summary>
        Public Shared Function CalculateTextSize(text As String, font As Font, format As TextFormat) As Size
            Dim plain As SizeF
            Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
                plain = g.MeasureString(text, font)
            End Using
            Dim rad = format.Angle * Math.PI / 180
            Dim w = Math.Abs(plain.Width * Math.Cos(rad)) + Math.Abs(plain.Height * Math.Sin(rad))
            Dim h = Math.Abs(plain.Width * Math.Sin(rad)) + Math.Abs(plain.Height * Math.Cos(rad))
            Return New Size(CInt(Math.Ceiling(w)), CInt(Math.Ceiling(h)))
        End Function

        Public Sub DrawText(text As String, position As Point, font As Font, fill As SolidFill, format As TextFormat)
            Dim box = CalculateTextSize(text, font, format)
            ImageProcessing.ImageCommand.DrawOn(_image, Sub(g)
                                                            Using brush As New SolidBrush(fill.Color), sf As New StringFormat()
                                                                sf.Alignment = If(format.Alignment = TextAlignment.Center, StringAlignment.Center, If(format.Alignment = TextAlignment.Far, StringAlignment.Far, StringAlignment.Near))
                                                                Dim plain = g.MeasureString(text, font)
                                                                g.TranslateTransform(position.X + box.Width / 2.0F, position.Y + box.Height / 2.0F)
                                                                g.RotateTransform(-format.Angle)
                                                                g.DrawString(text, font, brush, New RectangleF(-plain.Width / 2, -plain.Height / 2, plain.Width, plain.Height), sf)
                                                            End Using
                                                        End Sub)
        End Sub
    End Class

End Namespace
