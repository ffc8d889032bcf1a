' Reads lookup data from the database: a sorted list of distinct survey names, and
' township-range-section rows filtered by criteria. Each method opens its own data context from
' the class's connection string. It materializes results with ToList before the context is
' disposed.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports MoreLinq.Extensions

Namespace DAL
Partial Public Class LegalsDal



    Public Function GetSurveyNamesForDropDown() As List(Of String)

        Using DbContext As New BrateNoDataContext(_connectionString)

            ' Null and empty survey names are dropped. Duplicates are removed before sorting, so
            ' each name appears once.
            Return DbContext.LegalEntities _
                .Where(Function(l) Not l.SurveyName Is Nothing And l.SurveyName <> "") _
                .Select(Function(l) l.SurveyName).Distinct() _
                .OrderBy(Function(s) s).ToList()

        End Using

    End Function


    Public Function GetTRSGridItems(criteria As TRSCriteria) As List(Of TRSGridItem)

        Using DbContext As New BrateNoDataContext(_connectionString)
            Dim filteredCareProviders = DbContext.TownshipRangeSectionEntities.Select(Function(trs) trs)

            ' Blank or whitespace filters are skipped, so empty criteria return every row. Set
            ' filters must match exactly and are combined with AND.
            If Not String.IsNullOrWhiteSpace(criteria.TownshipFilter) Then
                filteredCareProviders = filteredCareProviders.Where(Function(item) item.Township = criteria.TownshipFilter)
            End If

            If Not String.IsNullOrWhiteSpace(criteria.RangeFilter) Then
                filteredCareProviders = filteredCareProviders.Where(Function(item) item.Range = criteria.RangeFilter)
            End If



            ' Each row gets the number of government lot rows that share its
            ' TownshipRangeSectionID. The template ID is converted to an integer and then to a
            ' string.
            Return filteredCareProviders.Select(Function(item) New TRSGridItem() With
                        {
                            .Township = item.Township,
                            .Range = item.Range,
                            .RangeDirection = item.RangeDirection,
                            .RangeFraction = item.RangeFraction,
                            .Section = item.Section,
                            .SectionTemplateId = CStr(CType(item.SectionTemplateID, Int32)),
                            .TRSId = item.TownshipRangeSectionID,
                            .TownshipDirection = item.TownshipDirection,
                            .TownshipFraction = item.TownshipFraction,
                            .GovernmentLotCount = (From gle In DbContext.GovernmentLotEntities Where gle.TownshipRangeSectionID = item.TownshipRangeSectionID).Count()
                        }).ToList()

        End Using
    End Function


End Class
End Namespace
