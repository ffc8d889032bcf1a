' Defines a plain data carrier for one title record that moves through the program as XML. The
' Imports supplies the XmlArrayItem attribute used on the lien list. Every scalar field is a
' String, so dates, flags, amounts and identifiers travel as text and are neither parsed nor
' checked here. Any conversion belongs to the code that fills or reads the object. Scalar fields
' start as String.Empty, the outcome field starts as "False", and the lien list starts unset, so a
' freshly built instance describes an empty result that has not succeeded.
Imports System.Xml.Serialization

Namespace BrateNo.Common.POCO

    ''' <summary>
    ''' The XmlType attribute makes XmlSerializer name this type TitleEntity rather than
    ''' TaxwiseTitle. Renaming the class therefore leaves the XML unchanged, but changing TypeName
    ''' alters it for every reader expecting that name. Serializable also marks the type for runtime
    ''' serialization.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TitleEntity")> _
    Public Class TaxwiseTitle
        ''' <summary>
        '''Title Details
        '''</summary>
        Public Property TitleId As String = String.Empty
        ''' <summary>
        ''' Starting each field as String.Empty means an unset field is written as an empty element
        ''' instead of being left out. Callers can also compare or concatenate values without a null
        ''' check, unless code later assigns Nothing.
        ''' </summary>
        Public Property Number As String = String.Empty
        Public Property TypeCode As String = String.Empty
        ''' <summary>
        ''' IssueDate and the other date-named fields are plain text with no format imposed here, so
        ''' producers and consumers of this object must agree on one.
        ''' </summary>
        Public Property IssueDate As String = String.Empty
        Public Property Color1 As String = String.Empty
        Public Property Color2 As String = String.Empty
        Public Property Make1 As String = String.Empty
        Public Property Make2 As String = String.Empty
        Public Property Year As String = String.Empty
        Public Property Body As String = String.Empty
        Public Property Model As String = String.Empty
        Public Property VIN As String = String.Empty
        ''' <summary>
        ''' IsNew and other flag-like fields such as Released, Cancelled, Paid and RefundFlag hold
        ''' text, not Boolean. The accepted values are whatever the filling code writes.
        ''' </summary>
        Public Property IsNew As String = String.Empty
        Public Property FactoryPrice As String = String.Empty
        Public Property PurchaseDate As String = String.Empty
        Public Property State As String = String.Empty
        Public Property Country As String = String.Empty

        '''<summary>
        'Current owner details
        '''</summary>
        Public Property OwnerName As String = String.Empty
        Public Property OwnerName2 As String = String.Empty
        Public Property OwnerAddress1 As String = String.Empty
        Public Property OwnerAddress2 As String = String.Empty
        Public Property OwnerCity As String = String.Empty
        Public Property OwnerState As String = String.Empty
        Public Property OwnerZip As String = String.Empty

        '''<summary>
        'Seller (where applicable)
        '''</summary>
        Public Property SellerName As String = String.Empty
        Public Property SellerAddress1 As String = String.Empty
        Public Property SellerAddress2 As String = String.Empty
        Public Property SellerCity As String = String.Empty
        Public Property SellerState As String = String.Empty
        Public Property SellerZip As String = String.Empty


        Public Property PriorTitleNumber As String = String.Empty
        Public Property OdometerRead As String = String.Empty
        Public Property OdometerFlag As String = String.Empty
        Public Property DamageDisclose As String = String.Empty
        Public Property SalesTaxNumber As String = String.Empty
        ''' <summary>
        ''' Fee and FactoryPrice are text, so arithmetic needs the caller to parse them first. An
        ''' empty value must be handled before that conversion.
        ''' </summary>
        Public Property Fee As String = String.Empty
        Public Property Branded As String = String.Empty
        Public Property VINInspect As String = String.Empty
        Public Property JTWROS As String = String.Empty

        '''<summary>
        'Paid, GUI Processed, etc...
        '''</summary>
        Public Property JTWROSConjunction As String = String.Empty
        Public Property Notes1 As String = String.Empty
        Public Property Notes2 As String = String.Empty
        Public Property Notes3 As String = String.Empty
        Public Property Released As String = String.Empty
        Public Property ReleasedDateTime As String = String.Empty
        Public Property Weight As String = String.Empty
        Public Property Cancelled As String = String.Empty
        Public Property CancelledDateTime As String = String.Empty
        Public Property CancelledDescription As String = String.Empty
        Public Property EnteredDateTime As String = String.Empty
        Public Property Paid As String = String.Empty
        Public Property PaidDateTime As String = String.Empty
        Public Property PaidBy As String = String.Empty
        Public Property RefundFlag As String = String.Empty
        Public Property ReceiptId As String = String.Empty
        Public Property DuplicateNumber As String = String.Empty
        Public Property InLieuOfNumber As String = String.Empty
        Public Property Trust1 As String = String.Empty
        Public Property Trust2 As String = String.Empty
        Public Property Trust3 As String = String.Empty
        Public Property Trust4 As String = String.Empty

        '''<summary>
        'Added this option to look up title by brand code
        '''</summary>
        Public Property BrandAlpha As String = String.Empty

        Public Property BrandCode As String = String.Empty

        '''<summary>
        ''Title Comments 
        '''</summary>
        Public Property Comments1 As String = String.Empty
        Public Property Comments2 As String = String.Empty
        Public Property Comments3 As String = String.Empty

        Public Property GUIComments As String = String.Empty
        Public Property DocumentId As String = String.Empty

        '''<summary>
        'Boat Title person returning the title
        '''</summary>
        Public Property ReturnToName As String = String.Empty
        Public Property ReturnToAddress1 As String = String.Empty
        Public Property ReturnToAddress2 As String = String.Empty
        Public Property ReturnToAddress3 As String = String.Empty
        Public Property ReturnToCity As String = String.Empty
        Public Property ReturnToState As String = String.Empty
        Public Property ReturnToZip As String = String.Empty
        Public Property ReturnToPhone As String = String.Empty
        Public Property ReturnedByMail As String = String.Empty
        Public Property ReturnedInPerson As String = String.Empty
        Public Property VesselType As String = String.Empty
        Public Property HullType As String = String.Empty
        Public Property PropType As String = String.Empty
        Public Property EngineType As String = String.Empty
        Public Property PhoneNumber As String = String.Empty
        Public Property NoCharge As String = String.Empty
        Public Property ReturnDate As String = String.Empty
        Public Property IssuedBy As String = String.Empty
        Public Property SellerCustomerId As String = String.Empty
        Public Property ReturnToCustomerId As String = String.Empty
        Public Property SellerName2 As String = String.Empty
        Public Property InspectionType As String = String.Empty
        Public Property Surrendered As String = String.Empty
        Public Property SurrenderDateTime As String = String.Empty

        '''<summary>
        'Reason for the surrendered title
        '''</summary>
        Public Property SurrenderReason As String = String.Empty
        Public Property LastModDateTime As String = String.Empty


        Public Property VINValidationResponse As String = String.Empty

        Public Property BrandCodeId As String = String.Empty

        '''<summary>
        ''holds model text typed in by user
        '''</summary>

        Public Property UserDefinedModelName As String = String.Empty

        ''' <summary>
        ''' Liens has no initializer, so it is Nothing until assigned; check it before iterating or
        ''' adding. The attribute names each list entry's element "Liens". IsNullable False means
        ''' null entries are not written as nil elements.
        ''' </summary>
        <XmlArrayItem("Liens", IsNullable:=False)>
        Public Property Liens As System.Collections.Generic.List(Of TaxwiseTitleLien)

        ''' <summary>
        ''' Username, EventDateTime, ErrorCode and ErrorMessage carry request or response context
        ''' and error details rather than title data. They travel alongside Success.
        ''' </summary>
        Public Property Username As String = String.Empty
        Public Property EventDateTime As String = String.Empty
        Public Property ErrorCode As String = String.Empty
        Public Property ErrorMessage As String = String.Empty
        ''' <summary>
        ''' Success is a string, not a Boolean, and starts as "False", so an object returned before
        ''' any code marks it successful reads as a failure. Comparisons must match the exact text
        ''' written, since "True" and "true" differ as strings.
        ''' </summary>
        Public Property Success As String = "False"
    End Class

End Namespace
