' Holds a date span, optional numeric filters and a document source filter typed by the imported
' enum.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Criteria
Public Class DocumentsRecordedCriteria
    Public Property BeginDate As Date
    Public Property DepartmentFilter As Integer?
    Public Property BookTypeFilter As Integer?
    ''' <summary>
    ''' Not nullable, so it holds Date's default value until assigned.
    ''' </summary>
    Public Property Enddate As Date
    Public Property InstrumentFilter As Integer?
    Public Property InstrumentGroupFilter As Integer?
    Public Property SourceFilter As DocumentsRecordedDocumentSourceFilters
End Class
End Namespace
