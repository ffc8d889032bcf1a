' Holds a township, section and range triple with value equality, so duplicates can be matched in
' sets, dictionaries and Distinct. Equality and hashing both use OrdinalIgnoreCase; for example,
' "T5N" and "t5n" compare equal and hash equally.
Namespace BrateNo.Common.POCO
Public Class LegalToTRSConversion
    Implements IEquatable(Of LegalToTRSConversion)

    Public Property LegalTownship As String
    Public Property LegalSection As String
    Public Property LegalRange As String

    ''' <summary>
    ''' Two Nothing values in the same field count as equal, and any Nothing argument gives False.
    ''' </summary>
    Public Overloads Function Equals(other As LegalToTRSConversion) As Boolean Implements IEquatable(Of LegalToTRSConversion).Equals
        Dim retVal As Boolean

        If other IsNot Nothing AndAlso String.Equals(Me.LegalTownship, other.LegalTownship, StringComparison.OrdinalIgnoreCase) AndAlso
        String.Equals(Me.LegalSection, other.LegalSection, StringComparison.OrdinalIgnoreCase) AndAlso
        String.Equals(Me.LegalRange, other.LegalRange, StringComparison.OrdinalIgnoreCase) Then
            retVal = True
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' XOR of the per-field hashes; fields that are Nothing add 0, so equal objects always get the
    ''' same hash.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Dim result As Integer = If(Me.LegalTownship Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(Me.LegalTownship))
        result = result Xor If(Me.LegalSection Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(Me.LegalSection))
        result = result Xor If(Me.LegalRange Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(Me.LegalRange))
        Return result
    End Function

End Class
End Namespace
