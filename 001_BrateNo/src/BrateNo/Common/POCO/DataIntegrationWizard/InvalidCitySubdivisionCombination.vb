' A city, subdivision, lot, block, section, township and range combination that equals another
' only when all seven fields match, ignoring case, so duplicates collapse in hash-based
' collections.
Namespace BrateNo.Common.POCO.DataIntegrationWizard

    Public Class InvalidCitySubdivisionCombination
        Implements IEquatable(Of InvalidCitySubdivisionCombination)

        ''' <summary>
        ''' Fields default to String.Empty. Equals reads the other instance's fields directly, so
        ''' the other instance and its fields must not be Nothing.
        ''' </summary>
        Public Property City As String = String.Empty
        Public Property Subdivision As String = String.Empty
        Public Property Lot As String = String.Empty
        Public Property Block As String = String.Empty
        Public Property Section As String = String.Empty
        Public Property Township As String = String.Empty
        Public Property Range As String = String.Empty

        Public Overloads Function Equals(other As InvalidCitySubdivisionCombination) As Boolean Implements IEquatable(Of InvalidCitySubdivisionCombination).Equals
            Return other.City.Equals(City, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Subdivision.Equals(Subdivision, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Lot.Equals(Lot, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Block.Equals(Block, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Section.Equals(Section, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Township.Equals(Township, StringComparison.OrdinalIgnoreCase) AndAlso
                other.Range.Equals(Range, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' Accumulates in a Long and masks to 31 bits after each step, so hash*31 never
            ' overflows and CInt always gets a non-negative Int32. For example, 17*31 plus a field
            ' hash is trimmed back below 2^31 before the next field. The OrdinalIgnoreCase
            ' comparer makes "Main" and "MAIN" hash alike, matching Equals, and a Nothing field
            ' hashes as empty.
            Dim hash As Long = 17
            For Each value As String In {City, Subdivision, Lot, Block, Section, Township, Range}
                hash = ((hash * 31) + StringComparer.OrdinalIgnoreCase.GetHashCode(If(value, String.Empty))) And &H7FFFFFFFL
            Next
            Return CInt(hash)
        End Function

    End Class

End Namespace
