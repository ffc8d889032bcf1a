' Carries one legal-description row for an auto-index report. The full constructor replaces null
' input with defaults, so callers can read the fields without null checks. The empty constructor
' leaves every string Nothing and every id at 0.
Namespace BrateNo.Common.Reports.POCO
    Public Class AutoIndexLegal
        Public Property LegalId As Integer

        Public Property Block As String

        Public Property Lot As String

        Public Property Township As String

        Public Property Range As String

        Public Property Section As String

        Public Property Legal As String

        Public Property Notes As String

        Public Property SubdivisionId As Integer

        Public Property CityId As Integer

        Public Property LegalCompare As Long?

        Public Sub New(newLegalId As Integer,
                       newBlock As String,
                       newLot As String,
                       newTownship As String,
                       newRange As String,
                       newSection As String,
                       newLegal As String,
                       newNotes As String,
                       newSubdivisionId As Integer?,
                       newCityId As Integer?,
                       newLegalCompare As Long?)

            LegalId = newLegalId
            ' Only Nothing becomes an empty string; whitespace or other text is kept as passed.
            Block = If(newBlock, "")
            Lot = If(newLot, "")
            Township = If(newTownship, "")
            Range = If(newRange, "")
            Section = If(newSection, "")
            Legal = If(newLegal, "")
            Notes = If(newNotes, "")
            ' A missing subdivision or city id is stored as 0, so it cannot be told apart from a
            ' real id of 0.
            SubdivisionId = If(newSubdivisionId.HasValue, newSubdivisionId.Value, 0)
            CityId = If(newCityId.HasValue, newCityId.Value, 0)
            ' Unlike the ids, the compare value stays nullable and is passed through unchanged.
            LegalCompare = newLegalCompare
        End Sub

        Public Sub New()
        End Sub

    End Class
End Namespace
