Namespace BrateNo
''' <summary>
''' Identifies the receipt type.
''' </summary>
''' <remarks></remarks>
Public Enum ReceiptType

    ''' <summary>
    ''' Zero is the default of an unset ReceiptType, so it reads as None.
    ''' </summary>
    None = 0
    Receipt = 1
    POA = 2
    ROA = 3

End Enum
End Namespace
