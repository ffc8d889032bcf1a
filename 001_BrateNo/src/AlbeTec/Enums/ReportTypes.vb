Namespace AlbeTec.Enums
''' <summary>
''' Formatting file types.
''' </summary>
''' <remarks></remarks>
Public Enum ReportTypes
	''' <summary>
	''' None is 0 and is the default. The later members count up to BusinessRegistrationForm at 7.
	''' </summary>
	None
	Receipt
	Torrens
	Title
	TitleApplication
	ConcealedPistolLicenseRenewal
	BusinessRegistrationRenewal
	BusinessRegistrationForm
End Enum
End Namespace
