' Stand-in for Atalasoft's barcode reading (Atalasoft.Barcoding), with the members the batch scan
' calls: a BarReader over an image reads the Code 39 barcodes it finds along its rows (left to right).

Namespace Atalasoft.Barcoding

    <Flags>
    Public Enum Directions
        None = 0
        East = 1
        South = 2
        West = 4
        North = 8
    End Enum

    Public Enum Symbologies
        Code39 = &H20
    End Enum

    Public Class ReadOpts
        Public Property Symbology As Symbologies = Symbologies.Code39
        Public Property Direction As Directions = Directions.East
    End Class

    Public Class Barcode
        Public Property DataString As String
        Public Property Symbology As Symbologies = Symbologies.Code39
    End Class

    Public Class BarReader

        ' Code 39: each character is nine elements (bar, space, ... bar), three of them wide.
        Private Shared ReadOnly Patterns As New Dictionary(Of String, Char) From {
            {"000110100", "0"c}, {"100100001", "1"c}, {"001100001", "2"c}, {"101100000", "3"c}, {"000110001", "4"c},
            {"100110000", "5"c}, {"001110000", "6"c}, {"000100101", "7"c}, {"100100100", "8"c}, {"001100100", "9"c},
            {"100001001", "A"c}, {"001001001", "B"c}, {"101001000", "C"c}, {"000011001", "D"c}, {"100011000", "E"c},
            {"001011000", "F"c}, {"000001101", "G"c}, {"100001100", "H"c}, {"001001100", "I"c}, {"000011100", "J"c},
            {"100000011", "K"c}, {"001000011", "L"c}, {"101000010", "M"c}, {"000010011", "N"c}, {"100010010", "O"c},
            {"001010010", "P"c}, {"000000111", "Q"c}, {"100000110", "R"c}, {"001000110", "S"c}, {"000010110", "T"c},
            {"110000001", "U"c}, {"011000001", "V"c}, {"111000000", "W"c}, {"010010001", "X"c}, {"110010000", "Y"c},
            {"011010000", "Z"c}, {"010000101", "-"c}, {"110000100", "."c}, {"011000100", " "c}, {"010010100", "*"c},
            {"010101000", "$"c}, {"010100010", "/"c}, {"010001010", "+"c}, {"000101010", "%"c}}

        Private ReadOnly _image As Bitmap

        Public Sub New(image As Imaging.AtalaImage)
            _image = image.ToBitmap()
        End Sub

        ''' <summary>The barcodes found, each once; Nothing when there are none.</summary>
        Public Function ReadBars(options As ReadOpts) As Barcode()
            Dim found As New List(Of String)
            ' The options argument is ignored: only Code 39 is read, and only left to right along
            ' every second pixel row, whereas Atalasoft's reader uses the symbologies and
            ' directions set in ReadOpts, so a turned barcode is not found here.
            For y As Integer = 0 To _image.Height - 1 Step 2
                ' Each row gives at most one barcode, the leftmost that decodes, so two codes side
                ' by side on one row yield only the first.
                Dim text As String = ReadRow(y)
                If text IsNot Nothing AndAlso Not found.Contains(text) Then found.Add(text)
            Next
            If found.Count = 0 Then Return Nothing
            Return found.Select(Function(t) New Barcode With {.DataString = t}).ToArray()
        End Function

        ''' <summary>The text between the start and stop characters (*) of a barcode on row y.</summary>
        Private Function ReadRow(y As Integer) As String
            ' Runs of dark and light pixels, starting with the first dark one.
            Dim runs As New List(Of Integer)
            Dim dark As Boolean = False
            Dim length As Integer = 0
            For x As Integer = 0 To _image.Width - 1
                Dim isDark As Boolean = _image.GetPixel(x, y).GetBrightness() < 0.5F
                If runs.Count = 0 AndAlso length = 0 AndAlso Not isDark Then Continue For
                If isDark = dark OrElse length = 0 Then
                    dark = isDark
                    length += 1
                Else
                    runs.Add(length)
                    dark = isDark
                    length = 1
                End If
            Next
            If dark AndAlso length > 0 Then runs.Add(length)

            For start As Integer = 0 To runs.Count - 9 Step 2
                Dim text As New Text.StringBuilder
                Dim i As Integer = start
                Dim started As Boolean = False
                Do While i + 9 <= runs.Count
                    Dim c As Char? = Decode(runs.GetRange(i, 9))
                    If Not c.HasValue Then Exit Do
                    If c.Value = "*"c Then
                        If started Then Return If(text.Length > 0, text.ToString(), Nothing)
                        started = True
                    ElseIf started Then
                        text.Append(c.Value)
                    Else
                        Exit Do
                    End If
                    i += 10
                Loop
            Next
            Return Nothing
        End Function

        Private Shared Function Decode(widths As List(Of Integer)) As Char?
            Dim threshold As Double = (widths.Max() + widths.Min()) / 2.0
            If widths.Max() = widths.Min() Then Return Nothing
            Dim pattern As String = String.Concat(widths.Select(Function(w) If(w > threshold, "1", "0")))
            Dim c As Char
            If Patterns.TryGetValue(pattern, c) Then Return c
            Return Nothing
        End Function
    End Class

End Namespace
