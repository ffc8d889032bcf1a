' Holds one title record as a flat set of auto-implemented properties with no logic of its own, so
' callers fill and read every value directly. Any validation, defaulting or consistency between
' related fields has to happen in code outside this class. Most non-text fields are nullable, so
' Nothing marks a value that was never supplied rather than a real zero, false or date.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Entities
Public Class TitleEntity

    ''' <summary>
    ''' Starts as Nothing, and the class does not keep this reference in step with BrandCode,
    ''' BrandAlpha or BrandCodeId.
    ''' </summary>
    Public Property TitleBrandEntity As TitleBrandEntity
    ''' <summary>
    ''' Not nullable, so a new instance reads 0 here until an id is assigned.
    ''' </summary>
    Public Property TitleId As Integer
    Public Property Number As String
    Public Property TypeCode As String
    Public Property IssueDate As Date?
    Public Property Color1 As String
    Public Property Color2 As String
    Public Property Make1 As String
    Public Property Make2 As String
    ''' <summary>
    ''' Nullable, so a missing year stays Nothing instead of becoming 0.
    ''' </summary>
    Public Property Year As Integer?
    Public Property Body As String
    Public Property Model As String
    Public Property VIN As String
    Public Property IsNew As Boolean?
    Public Property FactoryPrice As Decimal?
    Public Property PurchaseDate As Date?
    Public Property State As String
    Public Property Country As String
    Public Property OwnerName As String
    Public Property OwnerName2 As String
    Public Property OwnerAddress1 As String
    Public Property OwnerAddress2 As String
    Public Property OwnerCity As String
    Public Property OwnerState As String
    Public Property OwnerZip As String
    Public Property SellerName As String
    Public Property SellerAddress1 As String
    Public Property SellerAddress2 As String
    Public Property SellerCity As String
    Public Property SellerState As String
    Public Property SellerZip As String
    Public Property PriorTitleNumber As String
    ''' <summary>
    ''' The reading and OdometerFlag are separate properties, and neither is checked against the
    ''' other here.
    ''' </summary>
    Public Property OdometerRead As Integer?
    Public Property OdometerFlag As String
    Public Property DamageDisclose As Boolean?
    Public Property SalesTaxNumber As String
    Public Property Fee As Decimal?
    Public Property Branded As String
    Public Property VINInspect As Boolean?
    Public Property JTWROS As Boolean?
    Public Property JTWROSConjunction As String
    Public Property Notes1 As String
    Public Property Notes2 As String
    Public Property Notes3 As String
    ''' <summary>
    ''' Each flag and its timestamp are set independently, so setting Released does not fill
    ''' ReleasedDateTime. The same holds for Cancelled, Paid and Surrendered.
    ''' </summary>
    Public Property Released As Boolean?
    Public Property ReleasedDateTime As Date?
    Public Property Weight As Integer?
    Public Property Cancelled As Boolean?
    Public Property CancelledDateTime As Date?
    Public Property CancelledDescription As String
    Public Property EnteredDateTime As Date?
    Public Property Paid As Boolean?
    Public Property PaidDateTime As Date?
    ''' <summary>
    ''' Stored as a bare Integer id with no linked entity, unlike TitleBrandEntity.
    ''' </summary>
    Public Property PaidBy As Integer?
    Public Property RefundFlag As String
    Public Property ReceiptId As Integer?
    Public Property DuplicateNumber As String
    Public Property InLieuOfNumber As String
    Public Property Trust1 As String
    Public Property Trust2 As String
    Public Property Trust3 As String
    Public Property Trust4 As String
    Public Property BrandAlpha As String
    Public Property BrandCode As Integer?
    Public Property Comments1 As String
    Public Property Comments2 As String
    Public Property Comments3 As String
    Public Property GUIComments As String
    Public Property DocumentId As Integer?
    Public Property ReturnToName As String
    Public Property ReturnToAddress1 As String
    Public Property ReturnToAddress2 As String
    Public Property ReturnToAddress3 As String
    Public Property ReturnToCity As String
    Public Property ReturnToState As String
    Public Property ReturnToZip As String
    Public Property ReturnToPhone As String
    Public Property ReturnedByMail As Boolean?
    Public Property ReturnedInPerson As Boolean?
    Public Property VesselType As String
    Public Property HullType As String
    Public Property PropType As String
    Public Property EngineType As String
    Public Property PhoneNumber As String
    Public Property NoCharge As Boolean?
    Public Property ReturnDate As Date?
    Public Property IssuedBy As Integer?
    Public Property SellerCustomerId As Integer?
    Public Property ReturnToCustomerId As Integer?
    Public Property SellerName2 As String
    Public Property InspectionType As String
    Public Property Surrendered As Boolean?
    Public Property SurrenderDateTime As Date?
    Public Property SurrenderReason As String
    Public Property LastModDateTime As Date?
    ''' <summary>
    ''' Unlike the other non-text fields, this enum is not nullable. A title that was never
    ''' validated therefore still holds the enum's zero value.
    ''' </summary>
    Public Property VINValidationResponse As VINTelligenceReturnCodes
    ''' <summary>
    ''' Kept separately from BrandCode, and nothing here requires the two to agree.
    ''' </summary>
    Public Property BrandCodeId As Integer?
    Public Property UserDefinedModelName As String

End Class
End Namespace
