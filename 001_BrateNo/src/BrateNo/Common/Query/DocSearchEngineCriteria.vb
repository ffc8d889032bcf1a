Imports BrateNo.Common.DocSearch

Namespace BrateNo.Common.Query
''' <summary>
''' What the document search looks for, made of the search form's filters. A filter left Nothing
''' (or 0, or an empty list) does not narrow the search; every filter given must match.
''' </summary>
Public Class DocSearchEngineCriteria
    Public Property DepartmentFilters As New List(Of Integer)
    Public Property InstrumentId As Integer
    Public Property InstrumentGroupId As Integer
    Public Property BookTypeId As Integer
    Public Property DocumentNumbers As DocNumberFilter
    Public Property RecordDates As DateRangeFilter
    Public Property BookPage As BookPageFilter
    Public Property Parties As New List(Of DocSearchPartyCriteria)
    Public Property CityLegal As CityLegalFilter
    Public Property TRS As TRSFilter
    Public Property Related As RelatedFilter
    Public Property ExtendedField As ExtendedFieldFilter
End Class
End Namespace
