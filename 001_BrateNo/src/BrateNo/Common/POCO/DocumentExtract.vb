' Plain data holder for one recorded document's summary fields, with no behavior, so callers set
' and read its properties directly.
Namespace BrateNo.Common.POCO
    Public Class DocumentExtract
        Public Property DocumentNumber As String
        Public Property PrimaryInstrument As String
        ''' <summary>
        ''' Nullable, so a document with no record date holds Nothing rather than a default date.
        ''' </summary>
        Public Property RecordDate As Date?
        Public Property Volume As String
        Public Property Book As String
        Public Property Page As String
        Public Property FirstGrantor As String
        Public Property FirstGrantee As String
        Public Property NumberOfImages As Integer
        Public Property DocumentId As Integer
        Public Property DepartmentName As String
    End Class
End Namespace
