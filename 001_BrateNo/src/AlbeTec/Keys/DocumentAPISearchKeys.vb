' Uppercase keys for document searches; several differ from their constant names, such as
' InstrumentCode mapping to "INSTRUMENT".
Namespace AlbeTec.Keys
Public Module DocumentAPISearchKeys
    Public Const DocumentId As String = "DOCID"
    Public Const DocumentNumber As String = "DOCNUMBER"
    Public Const FileNumber As String = "FILENUMBER"
    Public Const InstrumentCode As String = "INSTRUMENT"
    Public Const RecordingDate As String = "RECORDINGDATE"
    Public Const AssessorNumber As String = "ASSESSOR"
End Module
End Namespace
