' Gathers everything a receipt save needs into one mutable object: the receipt entity and its
' items, original and new payments, fees and inputs, added and removed entries, return targets,
' and flags for edit, suspend and batch-printing modes. No logic runs here; callers fill the
' properties and consumers read them.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Namespace BrateNo.Common.Arguments
    Public Class SaveReceiptArgs
        Public Property CustomerId As Integer
        ''' <summary>
        ''' Created with each instance, so this and the other lists initialised with New are never
        ''' Nothing unless a caller assigns Nothing.
        ''' </summary>
        Public Property Receipt As New ReceiptEntity
        Public Property ReceiptItems As New List(Of SaveReceiptItem)
        Public Property NextTrackingNumber As Integer
        Public Property NextReceiptNumber As Integer


        Public Property IsEditMode As Boolean
        ''' <summary>
        ''' Separate from NewPayments, so the payments before and after an edit can be held at once.
        ''' </summary>
        Public Property OriginalPayments As New List(Of ReceiptPayment)

        Public Property NewPayments As New List(Of ReceiptPayment)

        Public Property RemovedItems As New List(Of EntryDetails)
        Public Property IsSuspending As Boolean
        Public Property IsSuspended As Boolean

        Public Property UserId As Integer
        Public Property MachineName As String

        Public Property Inputs As New List(Of ReceiptFeeInput)
        Public Property PreviousReceiptTimeOffset As Integer
        Public Property AddedItems As New List(Of EntryDetails)
        ''' <summary>
        ''' Unlike the other lists, this one starts as Nothing, so check it before iterating.
        ''' </summary>
        Public Property DetailReturnToItems As List(Of EntryReturnTo)
        ''' <summary>
        ''' Nothing means no return-to customer was given.
        ''' </summary>
        Public Property ReturnToCustomer As CustomerInfo = Nothing
        Public Property PrintReturnLabelsInBatch As Boolean
        Public Property ReceivedFrom As String
        Public Property ShouldUpdateDocument As Boolean
        Public Property Fees As New List(Of ReceiptCreationFeeItem)
        Public Property IsLicensedForTorrens As Boolean
        Public Property UserName As String

        Public Property SVQReceivedFromText As String
        Public Property ChangePaymentType As String
        Public Property DocumentsToDelete As New List(Of NameValuePair)

        Public Property ResourcePath As String

        Public Property IndexedPageCount As Integer
        Public Property ReclassifyInstrumentId As Integer
        Public Property ReclassifyInstrumentName As String

        Public Property DepartmentId As Integer
    End Class

End Namespace
