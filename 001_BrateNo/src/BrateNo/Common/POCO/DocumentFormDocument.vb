Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO
''' <summary>
''' A document as the document form loads it: the document row and its instruments.
''' </summary>
Public Class DocumentFormDocument
    Public Property Document As DocumentEntity
    Public Property Instruments As List(Of DocumentInstrument)
End Class

''' <summary>
''' One instrument of a document, with the book, volume/certificate and page it is filed under.
''' </summary>
Public Class DocumentInstrument
    Public Property DocumentId As Integer
    Public Property InstrumentId As Integer
    Public Property InstrumentCode As String
    Public Property InstrumentName As String
    Public Property IsPrimary As Boolean
    Public Property Book As String
    Public Property VolCert As String
    Public Property Page As String
End Class

''' <summary>
''' The little that indexing needs of a document: its number, department, record date and
''' primary instrument.
''' </summary>
Public Class DocumentIndexInfoMinimal
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property DepartmentId As Integer?
    Public Property DateRecorded As Date?
    Public Property PrimaryInstrumentId As Integer?
End Class

''' <summary>
''' The amount a document was charged under one fee label code (e.g. "doc").
''' </summary>
Public Class LabelFee
    Public Property LabelCode As String
    Public Property Amount As Decimal
End Class
End Namespace
