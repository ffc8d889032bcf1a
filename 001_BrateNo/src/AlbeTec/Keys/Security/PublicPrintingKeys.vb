Namespace AlbeTec.Keys.Security
''' <summary> Key values used in PublicPrinting Security </summary>
Public Module PublicPrintingKeys
    ''' <summary>
    ''' Only the management form is gated here. The public printing department, instrument and
    ''' printer are options in OptionKeys and WorkstationOptionKeys.
    ''' </summary>
    Public Const AccessManagement As String = "access_public_printing_management" ' permission to access the public printing management form
End Module
End Namespace
