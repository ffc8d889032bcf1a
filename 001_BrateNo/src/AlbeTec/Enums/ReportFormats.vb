Namespace AlbeTec.Enums
''' <summary>
''' Report formats.
''' </summary>
''' <remarks></remarks>
Public Enum ReportFormats
	''' <summary>
	''' PreloadedActiveReports is 0 and is the default. DPR is 2.
	''' </summary>
	PreloadedActiveReports
	CustomActiveReports
	DPR
End Enum
End Namespace
