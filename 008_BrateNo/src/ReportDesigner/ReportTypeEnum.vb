Namespace BrateNo.ReportDesigner
''' <summary>
''' Receipt is 1 and later members follow in order, so Torrens is 2 and BusinessRegistrationForm is
''' 7. Undefined (0) is the type of a definition not yet given one.
''' </summary>
Public Enum ReportTypeEnum
	Undefined = 0
	Receipt = 1
	Torrens
	Title
	TitleApplication
	ConcealedPistolLicenseRenewal
	BusinessRegistrationRenewal
	BusinessRegistrationForm
End Enum
End Namespace
