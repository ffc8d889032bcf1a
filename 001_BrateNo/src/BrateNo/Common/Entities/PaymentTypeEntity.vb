' Plain record of a payment type, with its name, reference, account number and a set of optional
' flags.
Namespace BrateNo.Common.Entities
Public Class PaymentTypeEntity
    Public Property PaymentTypeID As Integer
    Public Property Name As String
    Public Property Reference As String
    ''' <summary>
    ''' Each flag is Boolean?, so Nothing stays distinct from False and readers must handle the
    ''' unset case.
    ''' </summary>
    Public Property OnAccount As Boolean?
    Public Property ReferenceRequired As Boolean?
    Public Property ChargeDefault As Boolean?
    Public Property NonChargeDefault As Boolean?
    Public Property IsRefund As Boolean?
    Public Property DefaultRefund As Boolean?
    Public Property NegativeRevenue As Boolean?
    Public Property AccountNumber As String
End Class
End Namespace
