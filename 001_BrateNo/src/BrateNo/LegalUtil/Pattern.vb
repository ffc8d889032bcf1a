Namespace BrateNo.LegalUtil

    ''' <summary>
    ''' How a PatternProvider reads and writes a section's aliquot parts. LegalTraditional uses the
    ''' compass names ("NE4SW4" is the NE quarter of the SW quarter, "N2" the north half);
    ''' Numeric uses the quarter numbers 1 2 / 3 4 (NW NE / SW SE), largest part first ("34" is
    ''' the SE sixteenth of the SW quarter).
    ''' </summary>
    Public Enum ResolutionModes
        LegalTraditional
        Numeric
    End Enum

    ''' <summary>
    ''' The parts of one section, down to sixty-fourths: a set of the 64 cells of its 8x8 grid.
    ''' Quarters, sixteenths and sixty-fourths are numbered 1 2 / 3 4 (NW NE / SW SE). ToInt64
    ''' gives the set as a number, so two legals compare equal when they cover the same parts.
    ''' </summary>
    Public Class Pattern

        Private _cells As ULong

        Public Sub New()
        End Sub

        Friend Sub New(cells As ULong)
            _cells = cells
        End Sub

        Friend ReadOnly Property Cells As ULong
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _cells = 0UL
            End Get
        End Property

        Public Sub SetQuarter(quarter As Integer)
            _cells = _cells Or (&HFFFFUL << _Offset(quarter, 1, 1))
        End Sub

        Public Sub SetSixteenth(quarter As Integer, sixteenth As Integer)
            _cells = _cells Or (&HFUL << _Offset(quarter, sixteenth, 1))
        End Sub

        Public Sub SetSixtyFourth(quarter As Integer, sixteenth As Integer, sixtyFourth As Integer)
            _cells = _cells Or (1UL << _Offset(quarter, sixteenth, sixtyFourth))
        End Sub

        Public Sub Add(other As Pattern)
            _cells = _cells Or other._cells
        End Sub

        Public Sub Subtract(other As Pattern)
            _cells = _cells And Not other._cells
        End Sub

        Public Function Contains(other As Pattern) As Boolean
            Return Not other.IsEmpty AndAlso (_cells And other._cells) = other._cells
        End Function

        Public Function ToInt64() As Long
            Return BitConverter.ToInt64(BitConverter.GetBytes(_cells), 0)
        End Function

        ''' <summary>Bit of a cell: 16 per quarter, 4 per sixteenth, 1 per sixty-fourth.</summary>
        Friend Shared Function _Offset(quarter As Integer, sixteenth As Integer, sixtyFourth As Integer) As Integer
            For Each part In {quarter, sixteenth, sixtyFourth}
                If part < 1 OrElse part > 4 Then Throw New ArgumentOutOfRangeException(NameOf(quarter), "Parts are numbered 1 to 4.")
            Next
            Return (quarter - 1) * 16 + (sixteenth - 1) * 4 + (sixtyFourth - 1)
        End Function

        ''' <summary>Bit of the cell at a row and column (0 to 7, north-west first) of the 8x8 grid.</summary>
        Friend Shared Function _CellBit(row As Integer, column As Integer) As Integer
            Return _Offset(_Part(row \ 4, column \ 4), _Part((row \ 2) Mod 2, (column \ 2) Mod 2), _Part(row Mod 2, column Mod 2))
        End Function

        Private Shared Function _Part(southHalf As Integer, eastHalf As Integer) As Integer
            Return southHalf * 2 + eastHalf + 1
        End Function

    End Class

End Namespace
