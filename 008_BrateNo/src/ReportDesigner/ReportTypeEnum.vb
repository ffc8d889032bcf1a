Namespace BrateNo.ReportDesigner
''' <summary>
''' Receipt is 1 and later members follow in order, so Torrens is 2 and BusinessRegistrationForm is
''' 7.
''' </summary>
Public Enum ReportTypeEnum
	Receipt = 1
	Torrens
	Title
	TitleApplication
	ConcealedPistolLicenseRenewal
	BusinessRegistrationRenewal
	BusinessRegistrationForm
End Enum
End Namespace
