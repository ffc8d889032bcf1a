' Holds one PT55 report row as settable properties with no logic of its own, pairing flat
' document, party and fee fields with lists and nested objects for extra parcels, parties and
' legals.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Reports.POCO
    Public Class PT55ReportResult
        Public Property RNNumber As String
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        ''' <summary>
        ''' Nullable, so a missing recording time stays Nothing rather than becoming a default date.
        ''' </summary>
        Public Property RecordDateTime As Date?
        Public Property Book As String
        Public Property Page As String
        Public Property SequenceNumber As String
        Public Property ParcelNumber As String
        Public Property ExemptionNumber As String
        Public Property Notes As String
        Public Property Memo As String
        Public Property InstrumentName As String
        ''' <summary>
        ''' Nullable like TransferFee, so an absent amount stays distinct from zero.
        ''' </summary>
        Public Property Consideration As Decimal?
        Public Property DocumentDate As Date?
        Public Property GranteeName As String
        Public Property GrantorName As String
        Public Property GrantorInfo As String
        Public Property GranteeInfo As String
        Public Property OtherGranteeName As String
        Public Property OtherGrantorName As String
        Public Property OtherGrantorInfo As String
        Public Property OtherGranteeInfo As String
        Public Property LegalInfo As String
        Public Property TransferFee As Decimal?
        ''' <summary>
        ''' None of these lists is initialized here, so each is Nothing until assigned; check before
        ''' iterating.
        ''' </summary>
        Public Property AdditionalParcels As List(Of AssessorNumber)
        Public Property AdditionalGrantors As List(Of PT55Party)
        Public Property AdditionalGrantees As List(Of PT55Party)
        Public Property AdditionalLegals As List(Of PT55Legal)
        ''' <summary>
        ''' Like the lists, these nested objects start as Nothing.
        ''' </summary>
        Public Property ParcelResult As PT55ParcelResult
        Public Property LegalResult As PT55LegalResult
        Public Property AdditionalMemo As String
    End Class
End Namespace
