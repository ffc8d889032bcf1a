Imports System.Text.RegularExpressions

Namespace BrateNo.LegalUtil

    ''' <summary>
    ''' Reads aliquot legal text ("NE4SW4, N2SE4", "ALL") into a Pattern and writes a Pattern back
    ''' as text. Descriptions are separated by commas, semicolons, "&amp;" or "AND" and joined; in a
    ''' description the last part is the largest (LegalTraditional) or the first is (Numeric).
    ''' A description that is not such a legal ("LOT 5 BLOCK 2") covers nothing.
    ''' </summary>
    Public Class PatternProvider

        Private Shared ReadOnly _quarterNames As String() = {"NW", "NE", "SW", "SE"}
        Private Shared ReadOnly _traditionalPart As New Regex("^(NE|NW|SE|SW|N|S|E|W)(1/4|1/2|4|2)?", RegexOptions.IgnoreCase)
        Private ReadOnly _mode As ResolutionModes

        Public Sub New()
            Me.New(ResolutionModes.LegalTraditional)
        End Sub

        Public Sub New(mode As ResolutionModes)
            _mode = mode
        End Sub

        Public Function GetPattern(legal As String) As Pattern
            Dim result As New Pattern()
            If String.IsNullOrWhiteSpace(legal) Then Return result
            For Each description In Regex.Split(legal.Trim(), "\s*(?:,|;|&|\bAND\b)\s*", RegexOptions.IgnoreCase)
                If description.Length = 0 Then Continue For
                result.Add(New Pattern(_ReadDescription(description.Replace(" ", String.Empty).ToUpperInvariant())))
            Next
            Return result
        End Function

        ''' <summary>
        ''' Whole quarters first, then whole sixteenths, then single sixty-fourths, in NW NE SW SE
        ''' order; the whole section is "ALL" and an empty pattern gives an empty string.
        ''' </summary>
        Public Function GetMatchingPatternString(pattern As Pattern) As String
            If pattern.Cells = ULong.MaxValue Then Return "ALL"
            Dim parts As New List(Of String)
            For q = 1 To 4
                If _Covers(pattern, &HFFFFUL << Pattern._Offset(q, 1, 1)) Then
                    parts.Add(_Name({q}))
                    Continue For
                End If
                For s = 1 To 4
                    If _Covers(pattern, &HFUL << Pattern._Offset(q, s, 1)) Then
                        parts.Add(_Name({q, s}))
                        Continue For
                    End If
                    For f = 1 To 4
                        If _Covers(pattern, 1UL << Pattern._Offset(q, s, f)) Then parts.Add(_Name({q, s, f}))
                    Next
                Next
            Next
            Return String.Join(", ", parts)
        End Function

        Private Shared Function _Covers(pattern As Pattern, cells As ULong) As Boolean
            Return (pattern.Cells And cells) = cells
        End Function

        ''' <summary>Text for parts given largest first.</summary>
        Private Function _Name(parts As Integer()) As String
            If _mode = ResolutionModes.Numeric Then Return String.Join(String.Empty, parts)
            Return String.Join(String.Empty, parts.Reverse().Select(Function(p) _quarterNames(p - 1) & "4"))
        End Function

        ''' <summary>
        ''' Cells of one description. The section starts as one 8x8 rectangle; each part, largest
        ''' first, keeps a quarter or half of every rectangle so far. Text that is no aliquot legal,
        ''' or one finer than a sixty-fourth, covers no cells.
        ''' </summary>
        Private Function _ReadDescription(description As String) As ULong
            If description = "ALL" Then Return ULong.MaxValue
            Dim parts As New List(Of String)
            If _mode = ResolutionModes.Numeric Then
                If Not Regex.IsMatch(description, "^[1-4]{1,3}$") Then Return 0UL
                parts.AddRange(description.Select(Function(c) _quarterNames(AscW(c) - AscW("1"c))))
            Else
                Dim rest = description
                While rest.Length > 0
                    Dim m = _traditionalPart.Match(rest)
                    If Not m.Success Then Return 0UL
                    parts.Insert(0, m.Groups(1).Value)
                    rest = rest.Substring(m.Length)
                End While
            End If

            Dim rectangles As New List(Of Integer()) From {New Integer() {0, 0, 8, 8}}
            For Each part In parts
                rectangles = rectangles.Select(Function(r) _Keep(r, part)).ToList()
                If rectangles.Contains(Nothing) Then Return 0UL
            Next

            Dim cells As ULong = 0UL
            For Each r In rectangles
                For row = r(0) To r(0) + r(2) - 1
                    For column = r(1) To r(1) + r(3) - 1
                        cells = cells Or (1UL << Pattern._CellBit(row, column))
                    Next
                Next
            Next
            Return cells
        End Function

        ''' <summary>
        ''' The part of a rectangle {row, column, height, width} that a compass name keeps; Nothing
        ''' when the rectangle is a single cell that cannot be split.
        ''' </summary>
        Private Shared Function _Keep(r As Integer(), part As String) As Integer()
            Dim row = r(0), column = r(1), height = r(2), width = r(3)
            If part.Contains("N") OrElse part.Contains("S") Then
                If height < 2 Then Return Nothing
                height \= 2
                If part.Contains("S") Then row += height
            End If
            If part.Contains("E") OrElse part.Contains("W") Then
                If width < 2 Then Return Nothing
                width \= 2
                If part.Contains("E") Then column += width
            End If
            Return {row, column, height, width}
        End Function

    End Class

End Namespace
