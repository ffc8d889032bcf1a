' Read-only lookup queries for the titles data: brands, the default brand id, body-type dropdown
' items, any lookup set chosen by entity type, and liens filtered by criteria. Each method opens
' and disposes its own BrateNoDataContext from the shared connection string, so no context or
' cached state carries between calls and they can be called in any order. Results are materialized
' with ToList before the context is disposed.
Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class TitlesDal

        ''' <summary>
        ''' Retrieves all the brands 
        ''' </summary>
        Public Function GetBrands() As List(Of TitleBrandEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' ToList runs the query while the context is still open, so the returned list does
                ' not depend on the disposed context.
                Dim titleBrands = dbContext.TitleBrandEntities.ToList
                Return titleBrands.ToList()
            End Using
        End Function

        Public Function GetDefaultBrandCodeId() As Integer?
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' Matching is a case-insensitive substring test on the name. SingleOrDefault gives
                ' Nothing when no brand matches and throws if two or more brands match.
                Dim defaultBrandCode = (From titleBrand In dbContext.TitleBrandEntities
                                        Where titleBrand.Name.ToLower().Contains("clear title")
                                        Select titleBrand).SingleOrDefault()
                If defaultBrandCode IsNot Nothing Then
                    Return defaultBrandCode.Id
                End If
            End Using
            ' Reached when no brand matched, returning an empty Integer?.
            Return Nothing
        End Function

        ''' <summary>
        ''' Will Include all Body Types for all Titles, even if marked Inactive in BodyType Lookup
        ''' </summary>
        Public Function GetBodyTypesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
            Dim result As List(Of StringValueComboBoxItem)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' When True, the list also takes body codes used on titles, even if they are
                ' inactive or absent from the lookup table.
                If criteria.IncludeRecordsInTitlesTable = True Then
                    Dim activeBodyTypes = (From bodyType In dbContext.TitleBodyTypeEntities
                                           Where bodyType.Active.HasValue AndAlso bodyType.Active.Value
                                           Select bodyType.Code)

                    ' Only non-empty body codes are taken from titles.
                    Dim inactiveBodyTypes = (From title In dbContext.TitleEntities
                                             Where title.Body IsNot Nothing And title.Body <> String.Empty
                                             Select title.Body)

                    ' Union drops duplicate codes, and ToList brings the combined codes into
                    ' memory.
                    Dim allBodyTypes As List(Of String) = activeBodyTypes.Union(inactiveBodyTypes).ToList()

                    ' A left join runs in memory against the lookup table. A code "ABC" with a
                    ' lookup name "Name" shows as "ABC - Name". A code "XYZ" with no lookup row
                    ' shows as "XYZ - XYZ".
                    Dim tempQuery = (From bodyCode In allBodyTypes
                                     Group Join bodyType In dbContext.TitleBodyTypeEntities On bodyCode Equals bodyType.Code
                                         Into foundBodyTypes = Group
                                     From bodyTypes In foundBodyTypes.DefaultIfEmpty()
                                     Select New StringValueComboBoxItem() With {
                                     .DisplayText = If(bodyTypes IsNot Nothing, (bodyTypes.Code + " - " + bodyTypes.Name), (bodyCode + " - " + bodyCode)),
                                     .Value = bodyCode
                                 }).ToList()

                    ' The display text starts with the code, so sorting by it effectively sorts by
                    ' code.
                    result = tempQuery.OrderBy(Function(item) item.DisplayText).ToList()
                Else
                    ' Without that flag, only lookup rows whose Active value is set and True are
                    ' offered.
                    Dim query = (From bodyType In dbContext.TitleBodyTypeEntities
                                 Where bodyType.Active.HasValue AndAlso bodyType.Active.Value
                                 Select New StringValueComboBoxItem() With {
                                     .Value = bodyType.Code,
                                     .DisplayText = bodyType.Code + " - " + bodyType.Name
                                 })

                    result = query.OrderBy(Function(item) item.DisplayText).ToList
                End If
            End Using
            Return result
        End Function


        ''' <summary>
        ''' Gets all the Titles Lookup
        ''' </summary>
        Public Function GetLookups(lookupType As Type) As List(Of ITitleLookup)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' lookupType must be an entity type mapped in the context. Set(Type) returns an
                ' untyped DbSet, whose rows are then handled as ITitleLookup.
                Dim lookupTitle As DbSet = dbContext.Set(lookupType)
                Dim lookupQuery As IQueryable(Of ITitleLookup) = lookupTitle.AsQueryable()
                Return lookupQuery.ToList()
            End Using
        End Function

        Public Function GetLiens(criteria As LienCriteria) As List(Of Lien)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' A null Released is mapped to False, so the Released filter below treats unset
                ' liens as not released.
                Dim query = From titleLienEntity In dbContext.TitleLienEntities
                            Select New Lien() With {
                                .DocumentId = titleLienEntity.DocumentId,
                                .LienId = titleLienEntity.LienId,
                                .Released = If(titleLienEntity.Released Is Nothing, False, titleLienEntity.Released),
                                .TerminationDocumentId = titleLienEntity.TerminationDocumentId}
                ' Each filter is added only when its criterion has a value. All filters compose
                ' into one query that runs at ToList.
                If criteria.TerminationDocumentId.HasValue Then
                    query = From titleLien In query
                            Where titleLien.TerminationDocumentId = criteria.TerminationDocumentId
                End If
                If criteria.Released.HasValue Then
                    query = From titleLien In query
                            Where CType(titleLien.Released, Boolean?) = criteria.Released
                End If
                Return query.ToList()
            End Using
        End Function


    End Class
End Namespace
