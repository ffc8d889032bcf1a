' Answers lookup questions about legal descriptions. It finds a subdivision id by name and city,
' builds township and range dropdown lists from township-range-section rows, and checks whether a
' subdivision, city or township-range-section combination is still referenced by any legal row.
' Each method opens its own data context from the shared connection string and disposes it before
' returning, so calls share no state and need no order. Results are materialized inside the Using
' block because the context is gone after return.
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Utilities
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class LegalsDal

        Public Function GetSubdivisionIdByNameAndCity(subdivisionName As String, cityId As Integer?) As Integer?
            Using _dbContext = New BrateNoDataContext(_connectionString)
                ' FirstOrDefault yields 0 when no subdivision matches both name and city.
                Dim subdivisionId As Integer? = _dbContext.SubdivisionEntities.Where(Function(subdivisions) subdivisions.Name = subdivisionName AndAlso
                                                                              subdivisions.CityId.Value = cityId) _
                                                                              .Select(Function(subdivisions) subdivisions.SubdivisionId).FirstOrDefault()

                ' Maps the 0 from an empty lookup to Nothing, so callers never receive 0 as a
                ' subdivision id.
                If subdivisionId = 0 Then
                    subdivisionId = Nothing
                End If

                Return subdivisionId
            End Using
        End Function

        Public Function GetTownshipsForDropdown(rangeFilter As String) As List(Of StandardComboBoxItem)
            Using _dbContext = New BrateNoDataContext(_connectionString)
                ' The query is deferred, so the optional range filter below is added before
                ' anything runs and filtering happens in the database.
                Dim results = _dbContext.TownshipRangeSectionEntities.Select(Function(te) New With {
                    .DisplayText = te.Township,
                    .Value = CType(te.Township, Integer),
                    te.Range
                }
            )

                ' Filter down by range if necessary
                If Not String.IsNullOrWhiteSpace(rangeFilter) Then
                    results = results.Where(Function(item) item.Range = rangeFilter)
                End If

                ' DistinctBy runs in memory once the query executes and keeps the first row per
                ' numeric value. Township texts "01" and "1" both convert to 1, so only one entry
                ' is left for them. ToList must run here, before the context is disposed.
                Return results.Select(Of StandardComboBoxItem)(Function(item) New StandardComboBoxItem With {
                    .DisplayText = item.DisplayText,
                    .Value = item.Value
                }
            ) _
             .DistinctBy(Function(item) item.Value).ToList()
            End Using
        End Function

        Public Function GetRangesForDropdown(townshipFilter As String) As List(Of StandardComboBoxItem)
            Using _dbContext = New BrateNoDataContext(_connectionString)
                Dim results = _dbContext.TownshipRangeSectionEntities.Select(Function(te) New With {
                    .DisplayText = te.Range,
                    .Value = CType(te.Range, Integer),
                    te.Township
                }
            )

                ' Filter down by township if necessary
                If Not String.IsNullOrWhiteSpace(townshipFilter) Then
                    ' Mirrors the township dropdown, with the roles of township and range swapped.
                    results = results.Where(Function(item) item.Township = townshipFilter)
                End If

                Return results.Select(Of StandardComboBoxItem)(Function(item) New StandardComboBoxItem With {
                    .DisplayText = item.DisplayText,
                    .Value = item.Value
                }
            ) _
             .DistinctBy(Function(item) item.Value).ToList()
            End Using
        End Function

        Public Function IsSubdivisionUsedOnDocuments(subdivisionID As Integer) As Boolean
            Using _dbContext = New BrateNoDataContext(_connectionString)
                ' Any stops at the first legal row pointing at this subdivision; true means the
                ' subdivision is still referenced.
                Return _dbContext.LegalEntities.Where(Function(le) le.SubdivisionId.HasValue And le.SubdivisionId.Value = subdivisionID).Select(Function(le) le.DocumentId).Any()
            End Using
        End Function

        Public Function IsCityUsedOnDocuments(cityId As Integer) As Boolean
            Using _dbContext = New BrateNoDataContext(_connectionString)
                Return _dbContext.LegalEntities.Where(Function(le) le.CityId.HasValue And le.CityId.Value = cityId).Select(Function(le) le.DocumentId).Any()
            End Using
        End Function

        Public Function IsTRSRecordUsedOnAnyLegals(formattedTownship As String, formattedRange As String, formattedSection As String) As Boolean
            Using _dbContext = New BrateNoDataContext(_connectionString)
                ' Strings are compared exactly, so callers must pass township, range and section
                ' formatted as they are stored.
                Return _dbContext.LegalEntities.Where(Function(le) le.Township = formattedTownship And le.Range = formattedRange And le.Section = formattedSection).Any()
            End Using
        End Function
    End Class
End Namespace
