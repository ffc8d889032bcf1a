Namespace BrateNo.Common.POCO
''' <summary>
''' The total a receipt entry charges to one revenue account.
''' </summary>
Public Class ChargeFeeByAccount
    Public Property EntryId As Integer
    Public Property AccountId As Integer
    Public Property Total As Decimal
End Class
End Namespace
