' Defines two enumerations; Multiple and None take the default value 0, so each is its type's
' default.
Namespace AlbeTec
  Public Enum PublicPrintingReceiptingModes
    Multiple
    [Single]
  End Enum

  Public Enum ePackageStatus
    None
    ''' <summary>
    ''' Set explicitly to 4, so no member holds the values 1 to 3.
    ''' </summary>
    Rejected = 4
  End Enum
End Namespace
