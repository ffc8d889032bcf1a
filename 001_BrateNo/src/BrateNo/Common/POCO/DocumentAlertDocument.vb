Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' A document on the public site that a document alert reports: its number, department,
    ''' instrument and record date, with its parties and assessor (parcel) numbers.
    ''' </summary>
    Public Class DocumentAlertDocument
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property Department As String
        Public Property Instrument As String
        Public Property RecordDate As Date
        Public Property Parties As List(Of DocumentAlertParty)
        Public Property AssessorNumbers As List(Of AssessorNumber)
    End Class

    ''' <summary>
    ''' A party of a document alert's document.
    ''' </summary>
    Public Class DocumentAlertParty
        Public Property PartyId As Integer
        Public Property DocumentId As Integer
        Public Property PartyType As Integer
        Public Property PartyName As String
    End Class
End Namespace
