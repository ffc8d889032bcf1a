' Lists receipt sources and receipt states; None is last at 7, so a zero value means Receipts.
Namespace BrateNo.Automation.Receipts

Public Enum ReceiptSources
    Receipts
    ConcealedPistolLicenses
    BusinessRegistrations
    Titles
    PublicPrinting
    MarriageLicenses
	eRecording
    None
End Enum

Public Enum ReceiptStateEnum
    Unknown
    [New]
    Existing
    Suspended
End Enum
End Namespace
