' Sort choices for fee and reception reports; an unset value defaults to DocumentNumber.
Namespace BrateNo.Common.Reports.Enums

Public Enum FeeAndReceptionReportSortOrder
    DocumentNumber
    RecordDateTime
    BookAndPage
    OrderDate
End Enum

End Namespace
