' Numbers the receipt sections 0, 1 and 2: receipt, detail, then payments.
Namespace BrateNo
Public Enum ReceiptSectionEnum
	ReceiptSection = 0
	DetailSection = 1
	PaymentsSection = 2
End Enum
End Namespace
