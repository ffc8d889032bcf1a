' Carries start page settings: the assessor label and three custom legal labels with their show
' flags, permissions to view non-validated or restricted documents, and a record limit.
Namespace BrateNo.Common.POCO.InitializationInfo
Public Class StartPageInitializationInfo
    Public Property AssessorLabel() As String
    Public Property CanViewNonValidatedDocuments() As Boolean
    Public Property CanViewRestrictedDocuments() As Boolean
    Public Property CustomLegalLabel1() As String
    Public Property CustomLegalLabel2() As String
    Public Property CustomLegalLabel3() As String
    Public Property MaxRecords() As Integer
    Public Property ShowCustomLegalLabel1() As Boolean
    Public Property ShowCustomLegalLabel2() As Boolean
    Public Property ShowCustomLegalLabel3() As Boolean
End Class
End Namespace
