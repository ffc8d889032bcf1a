Namespace BrateNo.Common.Arguments
    ''' <summary>
    ''' A value typed into a fee input of one receipt entry. Code is the input's bracketed code
    ''' (e.g. "[pages]"); InternalType names what the value stands for.
    ''' </summary>
    Public Class ReceiptFeeInput
        Public Property EntryId As Integer
        Public Property FeeInputID As Integer
        Public Property FeeStructureId As Integer
        Public Property Code As String
        Public Property InternalType As String
        Public Property Value As String
        Public Property AssessorNumberId As String
        Public Property WasDeleted As Boolean
    End Class

    ''' <summary>
    ''' A fee charged on one receipt entry, booked to a revenue account.
    ''' </summary>
    Public Class ReceiptCreationFeeItem
        Public Property EntryId As Integer
        Public Property FeeItemId As Integer
        Public Property AccountId As Integer
        Public Property Total As Decimal
        Public Property IsPrivate As Boolean
        Public Property WasDeleted As Boolean
    End Class

    ''' <summary>
    ''' Where the document of one receipt entry goes back to, and how.
    ''' </summary>
    Public Class EntryReturnTo
        Public Property EntryId As Integer
        Public Property DocumentId As Integer
        Public Property CustomerId As Integer
        Public Property ReturnToId As Integer
        Public Property SelectionName As String
        Public Property ReturnToName As String
        Public Property ReturnToAddress1 As String
        Public Property ReturnToAddress2 As String
        Public Property ReturnToCity As String
        Public Property ReturnToState As String
        Public Property ReturnToZip As String
        Public Property ReturnToEmail As String
        Public Property ReturnToEmailByDefault As Boolean
        Public Property ReturnMethod As String
        Public Property Source As String
        Public Property PrintLabelsInBatch As Boolean
    End Class
End Namespace
