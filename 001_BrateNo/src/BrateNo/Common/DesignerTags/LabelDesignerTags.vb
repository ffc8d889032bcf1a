' Defines bracketed placeholder tokens for label designs. The first module holds collateral,
' declaration stamp and tax tokens; the second holds return-to name and address tokens.
Namespace BrateNo.Common.DesignerTags
    Public Module LabelDesignerTags
        Public Const CollateralYear As String = "[coll_year]"
        Public Const CollateralMake As String = "[coll_make]"
        ''' <summary>
        ''' The token text has VIN in upper case inside the brackets, so it must be written exactly
        ''' as shown.
        ''' </summary>
        Public Const CollateralVIN As String = "[coll_VIN]"
        Public Const CollateralNotes As String = "[coll_notes]"

        Public Const MyDecCountyCode As String = "[mydec_countycode]"
        Public Const MyDecDeclarationId As String = "[mydec_declaration_id]"
        Public Const MyDecCountyStampNumber As String = "[mydec_county_stamp_no]"
        Public Const MyDecCityStampNumber As String = "[mydec_city_stamp_no]"

        ''' <summary>
        ''' These token strings begin with paperdec_, not mydec_, even though the constant names
        ''' start with MyDec.
        ''' </summary>
        Public Const MyDecPaperDecStampNumber As String = "[paperdec_stamp_no]"
        Public Const MyDecPaperDecStateTax As String = "[paperdec_state_tax]"
        Public Const MyDecPaperDecCountyTax As String = "[paperdec_county_tax]"
    End Module

    ''' <summary>
    ''' These tokens use run-together mixed-case words with no underscores, for example [ReturnZip].
    ''' </summary>
    Public Module ReceiptItemReturnToLabel
        Public Const Name As String = "[ReturnTo]"
        Public Const Address1 As String = "[ReturnAdd1]"
        Public Const Address2 As String = "[ReturnAdd2]"
        Public Const City As String = "[ReturnCity]"
        Public Const State As String = "[ReturnState]"
        Public Const ZipCode As String = "[ReturnZip]"
    End Module
End Namespace
