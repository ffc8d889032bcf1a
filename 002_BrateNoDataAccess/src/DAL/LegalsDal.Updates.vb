' Updates and existence checks for city, subdivision and township-range-section rows. Each method
' opens its own BrateNoDataContext from _connectionString and disposes it before returning, so no
' tracked entities carry over between calls. Field edits load the row by key, copy values from an
' edit item and save, and quietly do nothing when the row is missing. Subdivision key changes use
' parameterized raw UPDATE statements instead of tracked entities.
Imports System.Data.Entity
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Extensions
Imports MoreLinq


Namespace DAL

    Partial Public Class LegalsDal

#Region "Public Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TbdCodeCoverage)>
        Public Sub UpdateCity(cityEditITem As CityEditItem)

            Using context = New BrateNoDataContext(_connectionString)

                ' SingleOrDefault returns Nothing when no city matches and throws
                ' InvalidOperationException if more than one row shares the CityId.
                Dim cityEntity = (From cityEntity1 In context.CityEntities
                                  Where cityEntity1.CityId = cityEditITem.CityId
                                  Select cityEntity1).SingleOrDefault

                ' A missing city is not an error: nothing is saved and the caller gets no signal.
                If cityEntity IsNot Nothing Then

                    ' Only CityName is assigned, so change tracking makes SaveChanges update just
                    ' that column.
                    cityEntity.CityName = cityEditITem.Name

                    context.SaveChanges()

                End If

            End Using

        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TbdCodeCoverage)>
        Public Sub UpdateSubdivisionCityAndSubdivisionIds(originalSubdivisionId As Integer,
                                                          newSubdivisionId As Integer, newCityId As Integer)

            Using context = New BrateNoDataContext(_connectionString)

                ' ExecuteSqlCommand turns {0}, {1} and {2} into parameters in argument order, so
                ' the call (originalSubdivisionId 12, newSubdivisionId 40, newCityId 3) runs SET
                ' SubdivisionId = 40, CityId = 3 WHERE SubdivisionId = 12.
                Dim sqlCmd = "UPDATE Subdivisions SET SubdivisionId = {0}, " & "CityId = {1} "
                Dim whereClause = "WHERE SubdivisionId = {2}"

                ' The affected-row count is discarded, so an unknown originalSubdivisionId updates
                ' nothing without raising an error.
                context.Database.ExecuteSqlCommand(sqlCmd & whereClause, newSubdivisionId, newCityId, originalSubdivisionId)

            End Using

        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TbdCodeCoverage)>
        Public Sub UpdateSubdivision(subdivisionEditItem As SubdivisionEditItem)

            Using context = New BrateNoDataContext(_connectionString)


                Dim subdivisionEntity = (From se In context.SubdivisionEntities
                                         Where se.SubdivisionId = subdivisionEditItem.SubdivisionID
                                         Select se).SingleOrDefault

                If subdivisionEntity IsNot Nothing Then

                    ' SubdivisionId is never copied, so the key stays fixed here;
                    ' UpdateSubdivisionId or UpdateSubdivisionCityAndSubdivisionIds handle key
                    ' changes.
                    subdivisionEntity.Notes = subdivisionEditItem.Notes
                    subdivisionEntity.Code = subdivisionEditItem.Code
                    subdivisionEntity.Condo = subdivisionEditItem.Condo
                    subdivisionEntity.JurisdictionId = subdivisionEditItem.JurisdictionId
                    subdivisionEntity.Name = subdivisionEditItem.Name
                    ' Edit item names map to shorter column names: Range to Rge, Section to Sec,
                    ' Township to Twp.
                    subdivisionEntity.Rge = subdivisionEditItem.Range
                    subdivisionEntity.Sec = subdivisionEditItem.Section
                    subdivisionEntity.Twp = subdivisionEditItem.Township
                    subdivisionEntity.CityId = subdivisionEditItem.CityId


                    context.SaveChanges()

                End If

            End Using

        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TbdCodeCoverage)>
        Public Sub UpdateTRSEntity(townshipRangeSectionEntity As TownshipRangeSectionEntity)

            Using context = New BrateNoDataContext(_connectionString)

                ' The entity is attached without being queried, and setting the state to Modified
                ' makes SaveChanges write every mapped column from the passed object, so unset
                ' properties overwrite stored values.
                context.TownshipRangeSectionEntities.Attach(townshipRangeSectionEntity)
                context.Entry(townshipRangeSectionEntity).State = EntityState.Modified

                ' If no row has the entity's key, the update affects zero rows and EF raises
                ' DbUpdateConcurrencyException.
                context.SaveChanges()

            End Using

        End Sub


        ''' <summary>
        ''' Checks to see if a city exists based on CityId
        ''' </summary>
        ''' <param name="cityIdToCheck">City Id to check</param>
        ''' <returns>True if the city exists</returns>
        Public Function DoesCityIdExist(cityIdToCheck As Integer) As Boolean

            Using context = New BrateNoDataContext(_connectionString)

                Dim cityEntity = (From ce In context.CityEntities
                                  Where ce.CityId = cityIdToCheck
                                  Select ce).SingleOrDefault

                ' True only when exactly one row matched; duplicates would have thrown in
                ' SingleOrDefault.
                Return cityEntity IsNot Nothing

            End Using

        End Function


        Public Function DoesTRSIdExist(trsId As Integer) As Boolean

            Using context = New BrateNoDataContext(_connectionString)

                ' The match is on TownshipRangeSectionID, and it follows the same single-row rule
                ' as DoesCityIdExist.
                Dim trsEntity = (From entity In context.TownshipRangeSectionEntities
                                 Where entity.TownshipRangeSectionID = trsId
                                 Select entity).SingleOrDefault

                Return trsEntity IsNot Nothing

            End Using

        End Function


        Public Function DoesSubdivisionIdExist(subdivisionIdToCheck As Integer) As Boolean

            Using context = New BrateNoDataContext(_connectionString)

                Dim legalEntity = (From se In context.SubdivisionEntities
                                   Where se.SubdivisionId = subdivisionIdToCheck
                                   Select se).SingleOrDefault

                Return legalEntity IsNot Nothing


            End Using

        End Function


        Public Function GetAllSubdivisioIds() As List(Of Integer)

            Using context = New BrateNoDataContext(_connectionString)

                ' Ids come back in ascending order; an empty table yields an empty list rather
                ' than Nothing.
                Dim retLst = (From se In context.SubdivisionEntities
                              Order By se.SubdivisionId
                              Select se.SubdivisionId).ToList

                Return retLst

            End Using

        End Function


        Public Function IsCitySubdivisionValid(subdivisionId As Integer, cityId As Integer) As Boolean

            Using context = New BrateNoDataContext(_connectionString)

                ' Both conditions must hold, so the result is False when the subdivision is
                ' missing or belongs to a different city.
                Dim subdivisionEntity = (From se In context.SubdivisionEntities
                                         Where se.SubdivisionId = subdivisionId AndAlso
                                               se.CityId = cityId
                                         Select se).SingleOrDefault


                Return subdivisionEntity IsNot Nothing

            End Using


        End Function


        ''' <summary>
        '''     Update Subdivision.SubdivisionId based on the existing Subdivision Id
        ''' </summary>
        ''' <param name="existingId">Subdivision Id</param>
        ''' <param name="newID">New subdivision Id</param>
        ''' <remarks></remarks>
        Public Sub UpdateSubdivisionId(existingId As Integer, newID As Integer)

            Using context = New BrateNoDataContext(_connectionString)

                ' Placeholder {0} takes newID and {1} takes existingId, matching the argument
                ' order below; unlike the combined update, CityId is left unchanged.
                Dim sqlCmd = "UPDATE Subdivisions SET SubdivisionId = {0} "
                Dim whereClause = "WHERE SubdivisionId = {1}"

                context.Database.ExecuteSqlCommand(sqlCmd & whereClause, newID, existingId)

            End Using

        End Sub

#End Region

    End Class


End Namespace
