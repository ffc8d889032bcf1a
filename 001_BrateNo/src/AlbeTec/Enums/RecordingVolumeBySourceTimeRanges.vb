' Time range choices; None is 0 and shows the caption "Select Range".
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum RecordingVolumeBySourceTimeRanges
	<Description("Select Range")> None
	<Description("Multi Year")> MultiYear
	<Description("Year")> Year
	<Description("Month")> Month
End Enum
End Namespace
