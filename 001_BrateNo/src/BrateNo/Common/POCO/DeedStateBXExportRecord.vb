' Holds one deed record for export as text in every field except the Boolean IsExempt, so dates,
' prices and acreages keep whatever formatting the caller assigns. Each property carries a
' System.ComponentModel DisplayName whose text is a column header, readable through reflection or
' TypeDescriptor, and that text often differs from the property name. Nothing here checks or
' derives a value.
Imports System.ComponentModel

Namespace BrateNo.Common.POCO
    Public Class DeedStateBXExportRecord

        <DisplayName("FILE TYPE")>
        Public Property FileType As String

        <DisplayName("YEAR")>
        Public Property Year As String

        <DisplayName("COUNTY NAME")>
        Public Property CountyName As String

        <DisplayName("COUNTY NUMBER")>
        Public Property CountyNumber As String

        <DisplayName("CITY NAME")>
        Public Property CityName As String

        <DisplayName("CITY NUMBER")>
        Public Property CityNumber As String

        <DisplayName("LOT")>
        Public Property Lot As String

        <DisplayName("BLOCK")>
        Public Property Block As String

        <DisplayName("ADDITION NUMBER")>
        Public Property AdditionNumber As String

        <DisplayName("TOWNSHIP NUMBER")>
        Public Property TownshipNumber As String

        <DisplayName("RANGE NUMBER")>
        Public Property RangeNumber As String

        <DisplayName("SECTION NUMBER")>
        Public Property SectionNumber As String

        ''' <summary>
        ''' The header text ends with a space, like ACRES below, so any code that matches headers
        ''' character for character must keep that space.
        ''' </summary>
        <DisplayName("DATE OF RECORDING ")>
        Public Property DateOfRecording As String

        <DisplayName("DOCUMENT NUMBER OR SUPP")>
        Public Property DocumentNumber As String

        <DisplayName("DATE OF DOCUMENT")>
        Public Property DateOfDocument As String

        <DisplayName("TYPE OF DEED")>
        Public Property TypeOfDeed As String

        <DisplayName("MORE LAND TRANSFERRED")>
        Public Property MoreLandTransferred As String

        ''' <summary>
        ''' Sales, concession and net prices are separate strings, and nothing here computes the net
        ''' price from the other two or checks that they agree.
        ''' </summary>
        <DisplayName("SALES PRICE IN DOLLARS")>
        Public Property SalesPrice As String

        ''' <summary>
        ''' An exact header match depends on this text as spelled, not on the property name.
        ''' </summary>
        <DisplayName("PERSONAL PROPERTY OR SELLER'S CONSESSION IN DOLLARS")>
        Public Property SellersConcession As String

        <DisplayName("NET SALE PRICE IN DOLLARS")>
        Public Property NetSalePrice As String

        <DisplayName("ASSESSORS TRUE AND FULL VALUE")>
        Public Property AssessorsTrueValue As String

        ''' <summary>
        ''' The whole sentence, dash included, is the header text, so an exact header lookup must
        ''' use all of it.
        ''' </summary>
        <DisplayName("SALES RATIO - PLEASE REMOVE ALL FORMULAS PRIOR TO UPLOAD")>
        Public Property SalesRatio As String

        <DisplayName("TYPE OF PROPERTY")>
        Public Property TypeOfProperty As String

        <DisplayName("AREA TYPE")>
        Public Property AreaType As String

        <DisplayName("ACRES ")>   'note trailing space on column header
        Public Property Acres As String

        <DisplayName("TRANSACTION VERIFIED IN RATIO STUDY")>
        Public Property TransactionVerifiedInRatioStudy As String

        <DisplayName("TRANSACTION EXPLANATION")>
        Public Property TransactionExplanation As String

        <DisplayName("TRANSACTION EXPLANATION OTHER DESCRIPTION")>
        Public Property TransactionExplanationOtherDescription As String

        <DisplayName("VERIFICATION METHOD")>
        Public Property VerificationMethod As String

        <DisplayName("AGENCY VERIFYING")>
        Public Property AgencyVerifying As String

        ''' <summary>
        ''' The pound sign is part of the header text.
        ''' </summary>
        <DisplayName("PARCEL ID#")>
        Public Property ParcelID As String

        <DisplayName("WIDTH")>
        Public Property Width As String

        <DisplayName("LENGTH (EXCLUDING HITCH)")>
        Public Property Length As String

        <DisplayName("SQ FT OF LIVING AREA")>
        Public Property LivingAreaSquareFeet As String

        <DisplayName("MODEL YEAR")>
        Public Property ModelYear As String

        <DisplayName("SQ FT OF ENTRY SHED")>
        Public Property EntryShedSquareFeet As String

        ''' <summary>
        ''' This is the only field that is not a string, so it defaults to False and cannot be empty
        ''' the way the text columns can.
        ''' </summary>
        <DisplayName("IS EXEMPT")>
        Public Property IsExempt As Boolean


    End Class


End Namespace
