' Answers three lookups over legal-description records, each opening its own BrateNoDataContext
' from _connectionString and disposing it before returning. The first two join legals to documents
' so a returned id exists in both tables, filtered by city or by subdivision. The third gathers
' distinct township, range and section combinations. Results are materialized with ToList inside
' the Using block, so callers get plain lists that do not depend on the context.
Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class LegalsDal

    Public Function GetDocumentIdsUsingCity(cityId As Integer) As List(Of Integer)
        Using dpContext As New BrateNoDataContext(_connectionString)
            ' Several legals can point at one document, so Distinct removes repeats before
            ' sorting: legals on documents 7, 3 and 7 for this city give [3, 7]. A city with no
            ' legals gives an empty list.
            Return (From le In dpContext.LegalEntities
                Join de In dpContext.DocumentEntities On le.DocumentId Equals de.DocumentId
                Where le.CityId.HasValue And le.CityId = cityId
                Select de.DocumentId).Distinct().OrderBy(Function(item) item).ToList()
        End Using
    End Function

    Public Function GetDocumentIdsUsingSubdivision(subdivisionID As Integer) _
            As List(Of Integer)
        Using dpContext As New BrateNoDataContext(_connectionString)
            ' Same shape as the city lookup but keyed on SubdivisionId, so legals with no
            ' subdivision never match.
            Return (From le In dpContext.LegalEntities
                Join de In dpContext.DocumentEntities On le.DocumentId Equals de.DocumentId
                Where le.SubdivisionId.HasValue And le.SubdivisionId = subdivisionID
                Select de.DocumentId).Distinct().OrderBy(Function(item) item).ToList()
        End Using
    End Function

    Public Function GetValidUniqueTRSRecords() As List(Of LegalToTRSConversion)
        Dim uniqueTRSRecords As New List(Of LegalToTRSConversion)
        Using dpContext As New BrateNoDataContext(_connectionString)
            ' The blank checks use trimmed values, but the zero checks compare raw values, so only
            ' exactly "0" is dropped.
            uniqueTRSRecords = (From legalEntity In dpContext.LegalEntities _
                                Where (Not legalEntity.Township Is Nothing AndAlso legalEntity.Township.Trim _
                                      <> String.Empty) AndAlso (Not legalEntity.Section Is Nothing _
                                      AndAlso legalEntity.Section.Trim <> String.Empty) _
                                      AndAlso (Not legalEntity.Range Is Nothing AndAlso legalEntity.Range.Trim _
                                      <> String.Empty) AndAlso legalEntity.Township <> "0" _
                                      AndAlso legalEntity.Section <> "0" AndAlso legalEntity.Range <> "0" _
                                Select New LegalToTRSConversion() With _
                                                      {
                                                          .LegalRange = legalEntity.Range,
                                                          .LegalSection = legalEntity.Section,
                                                          .LegalTownship = legalEntity.Township
                                                      }).Distinct().ToList
        End Using
        Return uniqueTRSRecords
    End Function

End Class
End Namespace
