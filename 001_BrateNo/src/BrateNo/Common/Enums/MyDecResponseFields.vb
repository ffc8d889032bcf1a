Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' Every member takes its value from its position, from RecordTypeCode = 0 to
    ''' TotalTransferTaxDue_2 = 206. Inserting, removing or reordering a member shifts the value of
    ''' every member after it. Labels repeat within this enum, so a Description cannot be turned
    ''' back into a single member; look members up by name or value.
    ''' </summary>
    Public Enum MyDecResponseFields

        ''' <summary>
        ''' The first member has no explicit value, so it is 0, and each later member is one more
        ''' than the one before it. A member's Integer value is therefore its zero-based place in
        ''' this list. Casting an integer outside 0 to 206 to this type gives a value that names no
        ''' member: Enum.IsDefined returns False for it, and ToString returns only the digits. The
        ''' label text lives only in the DescriptionAttribute on each field, so reading it takes
        ''' reflection over the member's field.
        ''' </summary>
        <Description("Record Type Code")>
        RecordTypeCode
        <Description("County Code")>
        CountyCode
        <Description("Record Date")>
        RecordDate
        <Description("County Document Number")>
        CountyDocumentNumber
        <Description("Declaration ID")>
        DeclarationId
        <Description("County Stamp Number")>
        CountyStampNumber
        <Description("City Stamp Number")>
        CityStampNumber
        ''' <summary>
        ''' StreetAddress is 7, and the property address runs from 7 to 11: street, postal city,
        ''' township code, ZIP code at 10 and AddressUpdated at 11.
        ''' </summary>
        <Description("Street Address")>
        StreetAddress
        <Description("Postal City")>
        PostalCity
        <Description("Township Code")>
        TownshipCode
        <Description("ZIP Code")>
        ZipCode
        <Description("Address updated")>
        AddressUpdated
        ''' <summary>
        ''' TotalNumberOfParcels is 12. The four primary PIN members follow at 13 to 16, ending with
        ''' the split parcel indicator at 16.
        ''' </summary>
        <Description("Total number of parcels")>
        TotalNumberOfParcels
        <Description("Primary Property Index Number (PIN)")>
        PrimaryPropertyIndexNumberPin
        <Description("Primary PIN lot size / acreage")>
        PrimaryPinLotSizeAcreage
        <Description("Primary PIN lot size type")>
        PrimaryPinLotSizeType
        <Description("Primary PIN split parcel indicator")>
        PrimaryPinSplitParcelIndicator
        ''' <summary>
        ''' DateOfInstrumentTransfer is 17. The deed members are at 18 and 19, and the two sale
        ''' indicators are at 20 and 21.
        ''' </summary>
        <Description("Date of Instrument / Transfer")>
        DateOfInstrumentTransfer
        <Description("Deed Type")>
        DeedType
        <Description("Other Deed Type")>
        OtherDeedType
        <Description("Principal Residence indicator")>
        PrincipalResidenceIndicator
        <Description("Advertised Sale indicator")>
        AdvertisedSaleIndicator
        ''' <summary>
        ''' CurrentUse is 22. The members from 22 to 29 alternate current and intended, so every
        ''' current member has an even value and its intended partner is one higher. For example,
        ''' NumberOfUnitsCurrent is 24 and NumberOfUnitsIntended is 25, and OtherUseCurrent is 28
        ''' and OtherUseIntended is 29.
        ''' </summary>
        <Description("Current Use")>
        CurrentUse
        <Description("Intended Use")>
        IntendedUse
        <Description("Number of Units (Current)")>
        NumberOfUnitsCurrent
        <Description("Number of Units (Intended)")>
        NumberOfUnitsIntended
        <Description("Commercial Building Type (Current)")>
        CommercialBuildingTypeCurrent
        <Description("Commercial Building Type (Intended)")>
        CommercialBuildingTypeIntended
        <Description("Other Use (Current)")>
        OtherUseCurrent
        <Description("Other Use (Intended)")>
        OtherUseIntended
        ''' <summary>
        ''' SignificantChangesDemolitionDamage is 30. The significant-changes labels share the
        ''' prefix "Significant changes: " and run from 30 to 35, and DateOfSignificantChanges
        ''' follows at 36.
        ''' </summary>
        <Description("Significant changes: Demolition/Damage")>
        SignificantChangesDemolitionDamage
        <Description("Significant changes: Additions")>
        SignificantChangesAdditions
        <Description("Significant changes: Major remodeling")>
        SignificantChangesMajorRemodeling
        <Description("Significant changes: New construction")>
        SignificantChangesNewConstruction
        ''' <summary>
        ''' SignificantChangesOther is 34 and its label is "Significant changes: Other". The plain
        ''' "Other" label belongs to a different member at 55, so a search by label has to compare
        ''' the whole string. Matching on a suffix or a contained word would hit both.
        ''' </summary>
        <Description("Significant changes: Other")>
        SignificantChangesOther
        <Description("Significant changes: Other specified")>
        SignificantChangesOtherSpecified
        <Description("Date of Significant changes")>
        DateOfSignificantChanges
        ''' <summary>
        ''' FulfillmentOfInstallmentContract is 37, and YearContractWasInitiated follows at 38.
        ''' </summary>
        <Description("Fulfillment of installment contract")>
        FulfillmentOfInstallmentContract
        <Description("Year contract was initiated")>
        YearContractWasInitiated
        ''' <summary>
        ''' SaleBetweenRelativesOrCorpAffiliates is 39. It starts an unbroken run of members that
        ''' ends with OtherSpecified at 56.
        ''' </summary>
        <Description("Sale between relatives or corp. affiliates")>
        SaleBetweenRelativesOrCorpAffiliates
        <Description("Transfer of < 100% interest")>
        TransferOf100Interest
        <Description("Court-ordered sale")>
        CourtOrderedSale
        <Description("Sale in lieu of forclosure")>
        SaleInLieuOfForclosure
        <Description("Condemnation")>
        Condemnation
        <Description("Short sale")>
        ShortSale
        <Description("Bank real estate owned (REO)")>
        BankRealEstateOwnedReo
        <Description("Auction sale")>
        AuctionSale
        <Description("Seller/buyer is a relocation company")>
        SellerBuyerIsARelocationCompany
        <Description("Seller/buyer is financial inst. or gov't")>
        SellerBuyerIsFinancialInstOrGovT
        <Description("Buyer is real estate investment trust")>
        BuyerIsRealEstateInvestmentTrust
        <Description("Buyer is a pension fund")>
        BuyerIsAPensionFund
        <Description("Buyer is an adjacent property owner")>
        BuyerIsAnAdjacentPropertyOwner
        <Description("Buyer is exercising an option to purchase")>
        BuyerIsExercisingAnOptionToPurchase
        <Description("Trade of property (simultaneous)")>
        TradeOfPropertySimultaneous
        <Description("Sale-leaseback")>
        SaleLeaseback
        ''' <summary>
        ''' Other is 55 and OtherSpecified is 56. The lone word "Other" is the whole label here,
        ''' unlike the prefixed label at 34.
        ''' </summary>
        <Description("Other")>
        Other
        <Description("Other specified")>
        OtherSpecified
        ''' <summary>
        ''' HomesteadExemptions is 57. GeneralAlternative, SeniorCitizens and
        ''' SeniorCitizensAssessmentFreeze follow at 58, 59 and 60, just before
        ''' FullActualConsideration at 61.
        ''' </summary>
        <Description("Homestead exemptions")>
        HomesteadExemptions
        <Description("General/Alternative")>
        GeneralAlternative
        <Description("Senior Citizens")>
        SeniorCitizens
        <Description("Senior Citizens Assessment Freeze")>
        SeniorCitizensAssessmentFreeze
        ''' <summary>
        ''' FullActualConsideration is 61, and its repeat FullActualConsideration_2 further down is
        ''' 193.
        ''' </summary>
        <Description("Full actual consideration")>
        FullActualConsideration
        ''' <summary>
        ''' This label ends in a single ellipsis character, not three periods, and text comparisons
        ''' against it must use that character.
        ''' </summary>
        <Description("Amount of personal property…")>
        AmountOfPersonalProperty
        ''' <summary>
        ''' ValueOfMobileHomeIncluded is 63. Its label ends in a question mark that the member name
        ''' leaves out, so a name cannot be used to build the label text.
        ''' </summary>
        <Description("Value of mobile home included?")>
        ValueOfMobileHomeIncluded
        <Description("Net consideration for real property")>
        NetConsiderationForRealProperty
        ''' <summary>
        ''' AmountForOtherRealProperty (65) and OutstandingMortgageAmount (66) also end their labels
        ''' in the single ellipsis character, as the label at 62 does.
        ''' </summary>
        <Description("Amount for other real property…")>
        AmountForOtherRealProperty
        <Description("Outstanding mortgage amount…")>
        OutstandingMortgageAmount
        ''' <summary>
        ''' ExemptTransferCode is 67, IllinoisTaxStamps 70, CountyTaxStamps 71 and
        ''' TotalTransferTaxDue 72. Their _2 repeats are 200, 202, 203 and 206.
        ''' </summary>
        <Description("Exempt Transfer Code")>
        ExemptTransferCode
        <Description("Net consideration subject to transfer tax")>
        NetConsiderationSubjectToTransferTax
        ''' <summary>
        ''' DivideTaxableFieldBy500 is 69. Its label holds a dollar sign that the name does not
        ''' carry.
        ''' </summary>
        <Description("Divide taxable field by $500")>
        DivideTaxableFieldBy500
        <Description("Illinois Tax Stamps")>
        IllinoisTaxStamps
        <Description("County Tax Stamps")>
        CountyTaxStamps
        <Description("Total transfer tax due")>
        TotalTransferTaxDue
        ''' <summary>
        ''' LegalDescription is 73. It sits alone between the tax members that end at 72 and the
        ''' seller block that starts at 74.
        ''' </summary>
        <Description("Legal description")>
        LegalDescription
        ''' <summary>
        ''' PrimarySellerName is 74 and PrimaryBuyerName is 94. The seller block and the buyer block
        ''' each hold twenty members.
        ''' </summary>
        <Description("Primary Seller Name")>
        PrimarySellerName
        <Description("Primary Seller Trust / Organization Name")>
        PrimarySellerTrustOrganizationName
        <Description("Seller trust number")>
        SellerTrustNumber
        <Description("Seller street address")>
        SellerStreetAddress
        <Description("Seller city")>
        SellerCity
        <Description("Seller state")>
        SellerState
        <Description("Seller ZIP code")>
        SellerZipCode
        <Description("Seller phone")>
        SellerPhone
        <Description("Seller extension")>
        SellerExtension
        <Description("Seller signature indicator")>
        SellerSignatureIndicator
        ''' <summary>
        ''' SellerAgentIndicator is 84, ten past PrimarySellerName. The seller agent members fill 84
        ''' to 93.
        ''' </summary>
        <Description("Seller Agent Indicator")>
        SellerAgentIndicator
        <Description("Seller Agent name")>
        SellerAgentName
        <Description("Seller Agent title")>
        SellerAgentTitle
        <Description("Seller Agent business/firm name")>
        SellerAgentBusinessFirmName
        <Description("Seller Agent street address")>
        SellerAgentStreetAddress
        <Description("Seller Agent city")>
        SellerAgentCity
        <Description("Seller Agent state")>
        SellerAgentState
        <Description("Seller Agent ZIP")>
        SellerAgentZip
        <Description("Seller Agent phone")>
        SellerAgentPhone
        <Description("Seller Agenty extension")>
        SellerAgentyExtension
        ''' <summary>
        ''' Each buyer member is its seller counterpart plus 20. For example, SellerCity 78 + 20 =
        ''' BuyerCity 98, and SellerAgentIndicator 84 + 20 = BuyerAgentIndicator 104. The labels do
        ''' not map as simply: "Seller Agent Indicator" and "Buyer Agent indicator" differ in letter
        ''' case, so a label made by swapping Seller for Buyer will not match under an ordinal
        ''' comparison.
        ''' </summary>
        <Description("Primary Buyer Name")>
        PrimaryBuyerName
        <Description("Primary Buyer Trust / Organization Name")>
        PrimaryBuyerTrustOrganizationName
        <Description("Buyer trust number")>
        BuyerTrustNumber
        <Description("Buyer street address")>
        BuyerStreetAddress
        <Description("Buyer city")>
        BuyerCity
        <Description("Buyer state")>
        BuyerState
        <Description("Buyer ZIP code")>
        BuyerZipCode
        <Description("Buyer phone")>
        BuyerPhone
        <Description("Buyer extension")>
        BuyerExtension
        <Description("Buyer signature indicator")>
        BuyerSignatureIndicator
        ''' <summary>
        ''' BuyerAgentIndicator is 104. The buyer agent members fill 104 to 113, the same ten-member
        ''' shape as the seller agent run.
        ''' </summary>
        <Description("Buyer Agent indicator")>
        BuyerAgentIndicator
        <Description("Buyer Agent name")>
        BuyerAgentName
        <Description("Buyer Agent title")>
        BuyerAgentTitle
        <Description("Buyer Agent business/firm name")>
        BuyerAgentBusinessFirmName
        <Description("Buyer Agent street address")>
        BuyerAgentStreetAddress
        <Description("Buyer Agent city")>
        BuyerAgentCity
        <Description("Buyer Agent state")>
        BuyerAgentState
        <Description("Buyer Agent ZIP")>
        BuyerAgentZip
        <Description("Buyer Agent phone")>
        BuyerAgentPhone
        <Description("Buyer Agenty extension")>
        BuyerAgentyExtension
        ''' <summary>
        ''' TaxBillName is 114. The tax bill members run from 114 to 118 and end with
        ''' TaxBillZipCode.
        ''' </summary>
        <Description("Tax Bill name")>
        TaxBillName
        <Description("Tax Bill street address")>
        TaxBillStreetAddress
        <Description("Tax Bill city")>
        TaxBillCity
        <Description("Tax Bill state")>
        TaxBillState
        <Description("Tax Bill ZIP code")>
        TaxBillZipCode
        ''' <summary>
        ''' PreparerName is 119, and the preparer members run to PreparerEMailAddress at 129.
        ''' </summary>
        <Description("Preparer name")>
        PreparerName
        ''' <summary>
        ''' FileNumber (120) and EscrowNumber (121) lie inside the preparer run even though their
        ''' names have no Preparer prefix. Grouping members by name prefix would therefore split
        ''' that run.
        ''' </summary>
        <Description("File number")>
        FileNumber
        <Description("Escrow number")>
        EscrowNumber
        <Description("Preparer street address")>
        PreparerStreetAddress
        <Description("Preparer city")>
        PreparerCity
        <Description("Preparer state")>
        PreparerState
        <Description("Preparer ZIP code")>
        PreparerZipCode
        <Description("Preparer phone")>
        PreparerPhone
        <Description("Preparer extension")>
        PreparerExtension
        <Description("Preparer signature indicator")>
        PreparerSignatureIndicator
        <Description("Preparer e-mail address")>
        PreparerEMailAddress
        ''' <summary>
        ''' The exemption indicators A to M hold 130 to 142, and Ptax203AAttachedIndicator follows
        ''' at 143.
        ''' </summary>
        <Description("Exemption A Indicator")>
        ExemptionAIndicator
        <Description("Exemption B Indicator")>
        ExemptionBIndicator
        <Description("Exemption C Indicator")>
        ExemptionCIndicator
        <Description("Exemption D Indicator")>
        ExemptionDIndicator
        <Description("Exemption E Indicator")>
        ExemptionEIndicator
        <Description("Exemption F Indicator")>
        ExemptionFIndicator
        <Description("Exemption G Indicator")>
        ExemptionGIndicator
        <Description("Exemption H Indicator")>
        ExemptionHIndicator
        <Description("Exemption I Indicator")>
        ExemptionIIndicator
        <Description("Exemption J Indicator")>
        ExemptionJIndicator
        <Description("Exemption K Indicator")>
        ExemptionKIndicator
        <Description("Exemption L Indicator")>
        ExemptionLIndicator
        <Description("Exemption M Indicator")>
        ExemptionMIndicator
        ''' <summary>
        ''' Ptax203AAttachedIndicator is 143, and its counterpart Ptax203BAttachedIndicator is 164.
        ''' </summary>
        <Description("PTAX-203-A Attached indicator")>
        Ptax203AAttachedIndicator
        ''' <summary>
        ''' NumberOfMonthsForSale is 144. The occupancy members run to
        ''' BuyerContinueToOccupyIndicator at 149, just before the first LeaseStartDate at 150.
        ''' </summary>
        <Description("Number of months for sale")>
        NumberOfMonthsForSale
        <Description("Improvement occupied on sale date indicator")>
        ImprovementOccupiedOnSaleDateIndicator
        <Description("Number of months unoccupied")>
        NumberOfMonthsUnoccupied
        <Description("Percent of sq. ft. occupied or leased")>
        PercentOfSqFtOccupiedOrLeased
        <Description("Buyer occupied on sale date indicator")>
        BuyerOccupiedOnSaleDateIndicator
        <Description("Buyer continue to occupy indicator")>
        BuyerContinueToOccupyIndicator
        ''' <summary>
        ''' LeaseStartDate is 150, while LeaseStartDate_2, which has the same label, is 169.
        ''' </summary>
        <Description("Lease start date")>
        LeaseStartDate
        ''' <summary>
        ''' LeaseEndDate is 151. LeaseEndDate_2 at 170 has the same label, so this pair repeats a
        ''' label in the same way as the lease start dates.
        ''' </summary>
        <Description("Lease end date")>
        LeaseEndDate
        ''' <summary>
        ''' RenewalOptionsDescription is 152. The six members after it begin with an underscore
        ''' because a Visual Basic identifier cannot start with a digit, and they hold 153 to 158.
        ''' </summary>
        <Description("Renewal options description")>
        RenewalOptionsDescription
        <Description("1st Property Street Address - other buyer-owned property")>
        _1stPropertyStreetAddressOtherBuyerOwnedProperty
        <Description("1st Property City/Village")>
        _1stPropertyCityVillage
        <Description("1st Property PIN")>
        _1stPropertyPin
        <Description("2nd Property Street Address - other buyer-owned property")>
        _2ndPropertyStreetAddressOtherBuyerOwnedProperty
        <Description("2nd Property City/Village")>
        _2ndPropertyCityVillage
        <Description("2nd Property PIN")>
        _2ndPropertyPin
        ''' <summary>
        ''' PersonalPropertyIndicator is 159, one past the last of the six underscore members.
        ''' </summary>
        <Description("Personal Property indicator")>
        PersonalPropertyIndicator
        ''' <summary>
        ''' SellerFinancingAffectedPriceIndicator is 160. FinancingDescription follows at 161.
        ''' </summary>
        <Description("Seller financing affected price indicator")>
        SellerFinancingAffectedPriceIndicator
        <Description("Financing description")>
        FinancingDescription
        ''' <summary>
        ''' ConsiderationFairReflectionOfMarketVal is 162. Its label ends in a question mark, and
        ''' UnfairReflectionOfValueDescription follows at 163.
        ''' </summary>
        <Description("Consideration fair reflection of market val?")>
        ConsiderationFairReflectionOfMarketVal
        <Description("Unfair reflection of value description")>
        UnfairReflectionOfValueDescription
        <Description("PTAX-203-B Attached indicator")>
        Ptax203BAttachedIndicator
        ''' <summary>
        ''' InterestTransferredType is 165 and its other-specified member is 166.
        ''' </summary>
        <Description("Interest Transferred Type")>
        InterestTransferredType
        <Description("Interest Transferred - other specified")>
        InterestTransferredOtherSpecified
        ''' <summary>
        ''' GroundLeaseTerm30YearsIndicator is 167. Its label contains a greater-than sign that the
        ''' name leaves out, and LesseeInterestInImprovementsIndicator follows at 168.
        ''' </summary>
        <Description("Ground lease term > 30 years indicator")>
        GroundLeaseTerm30YearsIndicator
        <Description("Lessee interest in improvements indicator")>
        LesseeInterestInImprovementsIndicator
        ''' <summary>
        ''' Enum member names must be unique, so a second member with the same label carries a _2
        ''' suffix while its Description stays identical.
        ''' </summary>
        <Description("Lease start date")>
        LeaseStartDate_2
        <Description("Lease end date")>
        LeaseEndDate_2
        ''' <summary>
        ''' LeaseExtensionOrRenewalOptions is 171 and closes the second lease run. In the transfer
        ''' run after TransferType, the label "2nd Transfer Prior Payment indicator" appears twice,
        ''' on _2ndTransferPriorPaymentIndicator at 175 and _2ndTransferPriorPaymentIndicator_2 at
        ''' 178.
        ''' </summary>
        <Description("Lease extension or renewal options")>
        LeaseExtensionOrRenewalOptions
        ''' <summary>
        ''' TransferType is 172, and the twelve underscore-prefixed transfer members after it hold
        ''' 173 to 184.
        ''' </summary>
        <Description("Transfer Type")>
        TransferType
        <Description("1st Transfer Date")>
        _1stTransferDate
        <Description("1st Transfer Percentage")>
        _1stTransferPercentage
        <Description("2nd Transfer Prior Payment indicator")>
        _2ndTransferPriorPaymentIndicator
        <Description("2nd Transfer Date")>
        _2ndTransferDate
        <Description("2nd Transfer Percentage")>
        _2ndTransferPercentage
        <Description("2nd Transfer Prior Payment indicator")>
        _2ndTransferPriorPaymentIndicator_2
        <Description("3rd Transfer Date")>
        _3rdTransferDate
        <Description("3rd Transfer Percentage")>
        _3rdTransferPercentage
        <Description("3rd Transfer Prior Payment indicator")>
        _3rdTransferPriorPaymentIndicator
        <Description("4th Transfer Date")>
        _4thTransferDate
        <Description("4th Transfer Percentage")>
        _4thTransferPercentage
        <Description("4th Transfer Prior Payment indicator")>
        _4thTransferPriorPaymentIndicator
        ''' <summary>
        ''' AggregatePercentTransferred is 185 and begins the final run, which ends with
        ''' TotalTransferTaxDue_2 at 206.
        ''' </summary>
        <Description("Aggregate percent transferred")>
        AggregatePercentTransferred
        ''' <summary>
        ''' AmountOfPriorTransferTaxesPaid is 186, one past AggregatePercentTransferred.
        ''' </summary>
        <Description("Amount of prior transfer taxes paid")>
        AmountOfPriorTransferTaxesPaid
        ''' <summary>
        ''' CorporateFranchiseIndicator is 187. The corporate members run to CorporateTaxPaidDate at
        ''' 192, just before the repeated consideration label at 193.
        ''' </summary>
        <Description("Corporate Franchise indicator")>
        CorporateFranchiseIndicator
        <Description("Corporate Franchise tax paid")>
        CorporateFranchiseTaxPaid
        <Description("Corporate Name")>
        CorporateName
        <Description("Corporate File Number")>
        CorporateFileNumber
        <Description("BCA Form Number")>
        BcaFormNumber
        <Description("Corporate Tax Paid Date")>
        CorporateTaxPaidDate
        <Description("Full actual consideration")>
        FullActualConsideration_2
        <Description("Contingent payment indicator")>
        ContingentPaymentIndicator
        ''' <summary>
        ''' PersonalPropertyAmount is 195. Its label, "Personal property amount", is not the same
        ''' text as "Amount of personal property…" at 62, so these two members do not share a label.
        ''' </summary>
        <Description("Personal property amount")>
        PersonalPropertyAmount
        <Description("Mobile home subtracted indicator")>
        MobileHomeSubtractedIndicator
        ''' <summary>
        ''' NetConsideration is 197. It is a separate member with a separate label from
        ''' NetConsiderationForRealProperty at 64.
        ''' </summary>
        <Description("Net consideration")>
        NetConsideration
        <Description("Other real property amount")>
        OtherRealPropertyAmount
        <Description("Mortgage assumption")>
        MortgageAssumption
        <Description("Exempt Transfer Code")>
        ExemptTransferCode_2
        ''' <summary>
        ''' ConsiderationSubjectToTransferTax is 201. Its label lacks the leading "Net" of the label
        ''' at 68, so the two do not match as text.
        ''' </summary>
        <Description("Consideration subject to transfer tax")>
        ConsiderationSubjectToTransferTax
        <Description("Illinois Tax Stamps")>
        IllinoisTaxStamps_2
        <Description("County Tax Stamps")>
        CountyTaxStamps_2
        ''' <summary>
        ''' Line9bTransferTaxAmount (204) and Line10bFranchiseTaxAmount (205) sit between
        ''' CountyTaxStamps_2 at 203 and TotalTransferTaxDue_2 at 206. In the earlier block, by
        ''' contrast, TotalTransferTaxDue follows CountyTaxStamps directly, 71 then 72.
        ''' </summary>
        <Description("Line 9b Transfer Tax Amount")>
        Line9bTransferTaxAmount
        <Description("Line 10b Franchise Tax Amount")>
        Line10bFranchiseTaxAmount
        ''' <summary>
        ''' TotalTransferTaxDue_2 is 206, the highest value of the 207 members. A new member added
        ''' after it is the only kind of addition that leaves every existing value unchanged.
        ''' </summary>
        <Description("Total transfer tax due")>
        TotalTransferTaxDue_2

    End Enum

End Namespace
