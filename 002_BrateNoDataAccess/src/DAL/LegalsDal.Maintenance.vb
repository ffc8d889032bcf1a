' Maintenance queries and commands for cities, subdivisions, legals and TRS rows, each opening its
' own BrateNoDataContext from the shared _connectionString field and disposing it before
' returning. Uniqueness checks run LINQ queries that leave out the row being edited. Bulk changes
' such as truncation, reseeding, renumbering and deletes send raw SQL. Updating a legal and
' removing a TRS go through Entity Framework change tracking.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity


Namespace DAL

  Partial Public Class LegalsDal

    ''' <summary>
    ''' True when a city other than currentCityId already has this name. An id that matches no row
    ''' makes every city count as a conflict.
    ''' </summary>
    Public Function IsCityNameUsed(ByVal currentCityId As Integer, name As String) As Boolean
      Using context As New BrateNoDataContext(_connectionString)
        Return (From cityEntity As CityEntity In context.CityEntities Where cityEntity.CityName = name And cityEntity.CityId <> currentCityId Select id = cityEntity.CityId).Any()
      End Using
    End Function

    Public Function IsSubdivisionNameUsed(ByVal currentSubdivisionID As Integer, name As String, ByVal cityId? As Integer) As Boolean
      Using context As New BrateNoDataContext(_connectionString)
        Dim subdivision = From se As SubdivisionEntity In context.SubdivisionEntities Where se.Name = name And se.SubdivisionId <> currentSubdivisionID

        ' With a cityId, only subdivisions in that city count as conflicts. Without one, a match
        ' in any city, or in none, counts. Example: "Oak" existing only in city 5 gives False when
        ' checked with cityId 7.
        If cityId.HasValue Then
          subdivision = subdivision.Where(Function(subdivision1) subdivision1.CityId.HasValue AndAlso subdivision1.CityId.Value = cityId.Value)
        End If

        Return subdivision.Any()
      End Using
    End Function

    ''' <summary>
    ''' Same rules as the name check, applied to Code instead of Name.
    ''' </summary>
    Public Function IsSubdivisionCodeUsed(ByVal currentSubdivisionID As Integer, code As String, ByVal cityId? As Integer) As Boolean
      Using context As New BrateNoDataContext(_connectionString)
        Dim subdivision = From se As SubdivisionEntity In context.SubdivisionEntities Where se.Code = code And se.SubdivisionId <> currentSubdivisionID

        If cityId.HasValue Then
          subdivision = subdivision.Where(Function(subdivision1) subdivision1.CityId.HasValue AndAlso subdivision1.CityId.Value = cityId.Value)
        End If

        Return subdivision.Any()
      End Using
    End Function

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestDatabaseMaintenance)>
    Public Sub ReseedTRSTable(ByVal initialSeedValue As Integer)
      Using context As New BrateNoDataContext(_connectionString)
        ' Truncating empties the table and clears its identity, so the reseed that follows sets
        ' where numbering restarts, based on initialSeedValue.
        context.Database.ExecuteSqlCommand("TRUNCATE TABLE [TRS];")
        context.Database.ExecuteSqlCommand(String.Format("DBCC CHECKIDENT ('[TRS]', RESEED, {0});", initialSeedValue))
      End Using
    End Sub

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestDataAccess)>
    Public Sub TruncateSubdivisionsTable()
      Using context As New BrateNoDataContext(_connectionString)
        context.Database.ExecuteSqlCommand("TRUNCATE TABLE [Subdivisions];")
      End Using
    End Sub

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateMethod)>
    Public Sub UpdateLegal(ByRef currentLegal As LegalEntity)
      Using context As New BrateNoDataContext(_connectionString)
        ' Attaching and then marking the entity Modified makes SaveChanges write every column
        ' without loading the row first. The entity must therefore carry its key.
        context.LegalEntities.Attach(currentLegal)
        context.Entry(currentLegal).State = EntityState.Modified
        context.SaveChanges()
      End Using
    End Sub

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestDataAccess)>
    Public Function CorrectLegalSorts(ByVal startingId As Long, ByVal endingId As Long) As Long
      Using context As New BrateNoDataContext(_connectionString)
        ' ROW_NUMBER per DocID, ordered by the current Sort, renumbers each document's legals from
        ' 1 and keeps their order. For example, sorts 10, 20 and 5 become 2, 3 and 1. Updating the
        ' CTE writes back to Legals. An endingId of 0 or less drops the upper bound.
        Dim sql = "WITH myLegalSorts AS (SELECT LegalID, DocID, Sort, ROW_NUMBER() OVER (PARTITION BY DocID ORDER BY DocID, Sort) AS SortOrderCandidate FROM Legals WHERE DocID >= " & startingId & If(endingId > 0, " AND DocID <= " & endingId, "") & ") UPDATE myLegalSorts SET Sort = SortOrderCandidate"

        ' The result is the affected-row count reported by the command.
        CorrectLegalSorts = context.Database.ExecuteSqlCommand(sql)
      End Using
    End Function

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestDataAccess)>
    Public Sub DeleteCity(ByVal cityId As Integer)
      Using context As New BrateNoDataContext(_connectionString)
        ' An id with no matching row deletes nothing and raises no error.
        context.Database.ExecuteSqlCommand("DELETE FROM Cities WHERE CityId = " & cityId)
      End Using
    End Sub

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestDataAccess)>
    Public Sub DeleteSubdivision(ByVal subdivisionID As Integer)
      Using context As New BrateNoDataContext(_connectionString)
        context.Database.ExecuteSqlCommand("DELETE FROM Subdivisions WHERE SubdivisionID = " & subdivisionID)
      End Using
    End Sub

<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoNotTestSqlStatement)>
    Public Sub DeleteTRS(ByVal trsId As Integer)
      Using context As New BrateNoDataContext(_connectionString)
        ' SingleOrDefault gives Nothing when no row matches and throws if more than one does.
        Dim trs = (From trse As TownshipRangeSectionEntity In context.TownshipRangeSectionEntities Where trse.TownshipRangeSectionID = trsId Select trse).SingleOrDefault()

        ' A missing id is a silent no-op.
        If trs Is Nothing = False Then
          context.TownshipRangeSectionEntities.Remove(trs)
          context.SaveChanges()
        End If
      End Using
    End Sub

    Public Function GetCityId(ByVal cityName As String) As Integer?
      Using context As New BrateNoDataContext(_connectionString)
        ' The selected CityId is a non-nullable Integer, so FirstOrDefault yields 0 when no city
        ' matches.
        Dim _cityId As Integer? = (From cities As CityEntity In context.CityEntities Where cities.CityName = cityName Select cities.CityId).FirstOrDefault()

        ' Turning that 0 into Nothing lets callers tell "not found" apart from a real id.
        If _cityId = 0 Then _cityId = Nothing

        Return _cityId
      End Using
    End Function

  End Class


End Namespace
