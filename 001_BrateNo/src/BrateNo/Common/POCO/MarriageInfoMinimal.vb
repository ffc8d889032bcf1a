Namespace BrateNo.Common.POCO
''' <summary>
''' The little that is shown of a marriage license without loading its parties: its number,
''' documents and dates.
''' </summary>
Public Class MarriageInfoMinimal
    Public Property LicenseId As Integer
    Public Property LicenseNumber As String
    Public Property DocumentId As Integer?
    Public Property RecordedDocumentId As Integer?
    Public Property IssueDate As Date?
    Public Property MarriageDate As Date?
End Class
End Namespace
