' Holds one revenue account's amount, tied to a document by DocumentId.
Namespace BrateNo.Common.POCO

  Public Class RevenueAccountBreakdown

    Public Property AccountNumber As String
    Public Property Amount As Decimal
    Public Property DocumentId As Integer
    Public Property Name As String

  End Class

End Namespace
