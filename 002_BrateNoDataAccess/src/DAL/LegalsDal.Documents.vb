Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class LegalsDal

    ''' <summary>
    ''' The legals of the criteria's documents from its lowest sort order on, in document and sort
    ''' order, with their city and subdivision names.
    ''' </summary>
    Public Function GetLegalsByDocumentId(criteria As LegalsCriteria) As List(Of Legal)
        ' A null DocumentIdFilter becomes an empty list. The Contains filter then matches no row,
        ' so the result is an empty list and no null is dereferenced. A legal with no DocumentId
        ' can never equal a listed id.
        Dim documentIds = If(criteria.DocumentIdFilter, New List(Of Integer))
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim query = ctx.LegalEntities.Where(Function(legal) documentIds.Contains(legal.DocumentId.Value))
            ' The bound is inclusive. A MinSortOrder of 3 keeps sort orders 3, 4 and up, and
            ' leaves out 1 and 2.
            If criteria.MinSortOrder.HasValue Then
                ' The value is copied to a local, so the query compares against a plain integer
                ' rather than reading the criteria object.
                Dim minSortOrder = criteria.MinSortOrder.Value
                query = query.Where(Function(legal) legal.SortOrder >= minSortOrder)
            End If
            ' The query is deferred, so _ToLegals must run inside this Using block while ctx is
            ' still open.
            Return _ToLegals(ctx, query)
        End Using
    End Function

    ''' <summary>
    ''' The document's legals in sort order, with their city and subdivision names.
    ''' </summary>
    Public Function GetDocumentLegals(documentId As Long) As List(Of Legal)
        Using ctx = New BrateNoDataContext(_connectionString)
            ' A legal with a null DocumentId never equals documentId, so only rows tied to this
            ' document are returned.
            Return _ToLegals(ctx, ctx.LegalEntities.Where(Function(legal) legal.DocumentId = documentId))
        End Using
    End Function

    ''' <summary>
    ''' Both public readers share this step. It runs the filtered query once in SQL, then maps each
    ''' row to a Legal in memory.
    ''' </summary>
    Private Function _ToLegals(ctx As BrateNoDataContext, query As IQueryable(Of LegalEntity)) As List(Of Legal)
        ' Each DefaultIfEmpty turns its join into a left outer join. A legal with no matching city
        ' or subdivision is still returned, and its CityName or SubdivisionName is Nothing. Rows
        ' come back grouped by document and then in sort order.
        Dim rows = (From legal In query
                    Group Join city In ctx.CityEntities On legal.CityId Equals city.CityId Into cities = Group
                    From city In cities.DefaultIfEmpty()
                    Group Join subdivision In ctx.SubdivisionEntities On legal.SubdivisionId Equals subdivision.SubdivisionId Into subdivisions = Group
                    From subdivision In subdivisions.DefaultIfEmpty()
                    Order By legal.DocumentId, legal.SortOrder
                    Select legal, CityName = city.CityName, SubdivisionName = subdivision.Name).ToList()
        ' This mapping runs on the list already read, so ToString and GetValueOrDefault need no
        ' SQL form. A missing DocumentId or Page becomes 0. AbstractNumber and LegalCompare become
        ' text, so 42 becomes "42" and a null becomes an empty string.
        Return rows.Select(Function(row) New Legal With {
                               .DocumentId = row.legal.DocumentId.GetValueOrDefault(),
                               .Block = row.legal.Block,
                               .Lot = row.legal.Lot,
                               .AbstractNumber = If(row.legal.AbstractNumber.HasValue, row.legal.AbstractNumber.ToString(), String.Empty),
                               .SurveyName = row.legal.SurveyName,
                               .Township = row.legal.Township,
                               .Range = row.legal.Range,
                               .Section = row.legal.Section,
                               .Legal = row.legal.Legal,
                               .LegalCompare = If(row.legal.LegalCompare.HasValue, row.legal.LegalCompare.ToString(), String.Empty),
                               .Notes = row.legal.Notes,
                               .Custom1 = row.legal.Custom1,
                               .Custom2 = row.legal.Custom2,
                               .Custom3 = row.legal.Custom3,
                               .Page = row.legal.Page.GetValueOrDefault(),
                               .CityId = row.legal.CityId,
                               .CityName = row.CityName,
                               .SubdivisionId = row.legal.SubdivisionId,
                               .SubdivisionName = row.SubdivisionName}).ToList()
    End Function

    ''' <summary>
    ''' The subdivisions of the city (all of them when no city is given) with their
    ''' jurisdiction and how many units and aliases each has.
    ''' </summary>
    Public Function GetSubdivisionGridItems(cityId As Integer?) As List(Of SubdivisionEditItem)
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim query = ctx.SubdivisionEntities.AsQueryable()
            ' With no cityId every subdivision is read. With a cityId, subdivisions that have no
            ' CityId are left out.
            If cityId.HasValue Then
                Dim id = cityId.Value
                query = query.Where(Function(subdivision) subdivision.CityId = id)
            End If
            ' The jurisdiction join is a left join, so a subdivision without a jurisdiction keeps
            ' a Nothing JurisdictionCode. Each count is worked out per subdivision, so one with 3
            ' units and no aliases gets UnitsCount 3 and AliasCount 0. No order is applied.
            Dim rows = (From subdivision In query
                        Group Join jurisdiction In ctx.JurisdictionEntities On subdivision.JurisdictionId Equals jurisdiction.JurisdictionId Into jurisdictions = Group
                        From jurisdiction In jurisdictions.DefaultIfEmpty()
                        Select subdivision, JurisdictionCode = jurisdiction.JurisdictionCode,
                               UnitsCount = ctx.SubdivisionUnitEntities.Count(Function(unit) unit.SubdivisionID = subdivision.SubdivisionId),
                               AliasCount = ctx.SubdivisionAliasEntities.Count(Function(subdivisionAlias) subdivisionAlias.SubdivisionId = subdivision.SubdivisionId)).ToList()
            ' Sec, Twp and Rge fill Section, Township and Range. A missing Condo becomes its
            ' type's default.
            Return rows.Select(Function(row) New SubdivisionEditItem With {
                                   .SubdivisionID = row.subdivision.SubdivisionId,
                                   .CityId = row.subdivision.CityId,
                                   .Name = row.subdivision.Name,
                                   .Code = row.subdivision.Code,
                                   .Section = row.subdivision.Sec,
                                   .Township = row.subdivision.Twp,
                                   .Range = row.subdivision.Rge,
                                   .Condo = row.subdivision.Condo.GetValueOrDefault(),
                                   .Notes = row.subdivision.Notes,
                                   .JurisdictionId = row.subdivision.JurisdictionId,
                                   .JurisdictionCode = row.JurisdictionCode,
                                   .UnitsCount = row.UnitsCount,
                                   .AliasCount = row.AliasCount}).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no subdivision has this id. The entity comes from a context that is
    ''' disposed on return, so later edits to it are not saved by that context.
    ''' </summary>
    Public Function GetSubdivision(subdivisionId As Integer) As SubdivisionEntity
        Using ctx = New BrateNoDataContext(_connectionString)
            Return ctx.SubdivisionEntities.FirstOrDefault(Function(subdivision) subdivision.SubdivisionId = subdivisionId)
        End Using
    End Function

    ''' <summary>
    ''' The id of the subdivision of this name, Nothing when none has it. With ignoreApostraphes,
    ''' apostrophes on either side are not compared.
    ''' </summary>
    Public Function GetSubdivisionId(subdivisionName As String, Optional ignoreApostraphes As Boolean = False) As Integer?
        Using ctx = New BrateNoDataContext(_connectionString)
            If ignoreApostraphes Then
                ' A Nothing subdivisionName throws here on this path only.
                Dim plainName = subdivisionName.Replace("'", "")
                ' Apostrophes are removed from both the stored name and the given name, so
                ' "O'Brien Acres" and "OBrien Acres" match. The cast to Integer? makes
                ' FirstOrDefault give Nothing rather than 0 when no name matches. With several
                ' matches, whichever row comes back first is used, since no order is given.
                Return ctx.SubdivisionEntities.Where(Function(subdivision) subdivision.Name.Replace("'", "") = plainName).
                    Select(Function(subdivision) CType(subdivision.SubdivisionId, Integer?)).FirstOrDefault()
            End If
            ' Here the name must match exactly, apostrophes included.
            Return ctx.SubdivisionEntities.Where(Function(subdivision) subdivision.Name = subdivisionName).
                Select(Function(subdivision) CType(subdivision.SubdivisionId, Integer?)).FirstOrDefault()
        End Using
    End Function

End Class
End Namespace
