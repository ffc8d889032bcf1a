' Holds the fields of a title lookup: text for title, owner, VIN, sales tax number and vehicle
' codes, plus an optional issue date and year.
Namespace BrateNo.Common.Criteria
    Public Class TaxWiseTitleCriteria
        Public Property TitleNumber As String
        Public Property OwnerName As String
        ''' <summary>
        ''' Nullable, so an unset issue date stays apart from every real date.
        ''' </summary>
        Public Property IssueDate As Date?
        Public Property VIN As String
        Public Property SalesTaxNumber As String
        Public Property TypeCode As String
        Public Property MakeCode As String
        Public Property ModelCode As String
        Public Property BodyTypeCode As String
        Public Property Year As Integer?
    End Class
End Namespace
