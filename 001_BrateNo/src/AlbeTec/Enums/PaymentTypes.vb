' Payment types numbered 0 to 2; only OnAccount has a Description caption.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum PaymentTypes
	Charge
	<Description("On Account")> OnAccount
	Cash
End Enum
End Namespace
