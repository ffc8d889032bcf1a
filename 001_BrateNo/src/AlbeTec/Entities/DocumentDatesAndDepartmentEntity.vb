' Carries a document's recording and return dates, department and electronic flag.
Namespace BrateNo.Common.Entities
Public Class DocumentDatesAndDepartmentEntity
    Public Property RecordDateTime As Date
    ''' <summary>
    ''' Nullable, so Nothing means no return date.
    ''' </summary>
    Public Property ReturnedDate As Date?
    Public Property Department As String
    Public Property IsElectronic As Boolean
End Class
End Namespace
