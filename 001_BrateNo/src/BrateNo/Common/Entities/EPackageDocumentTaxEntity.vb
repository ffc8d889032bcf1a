' Holds tax amounts for one document in a package; all values are nullable, so a missing amount
' stays distinct from zero.
Namespace BrateNo.Common.Entities
Public Class EPackageDocumentTaxEntity
    Public Property Id As Integer
    Public Property EPackageId As Integer?
    Public Property DocSequence As Integer?
    Public Property DocumentID As Integer?
    Public Property Consideration As Decimal?
    Public Property MortgageConsideration As Decimal?
    Public Property DeedTax As Decimal?
    Public Property MortgageTax As Decimal?
    Public Property PublicTrustTax As Decimal?
End Class
End Namespace
