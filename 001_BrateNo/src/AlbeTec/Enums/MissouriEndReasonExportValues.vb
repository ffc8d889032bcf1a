Imports System.ComponentModel

Namespace AlbeTec.Enums
''' <summary>
''' Missouri Marriage License exported end reason values.
''' </summary>
''' <remarks></remarks>
Public Enum MissouriEndReasonExportValues
	''' <summary>
	''' The export code is held in the Description text. The last member's numeric value, 101, does
	''' not equal its Description, so read the Description instead.
	''' </summary>
	<Description("1")> NotPreviouslyMarried = 1
	<Description("2")> Death = 2
	<Description("3")> DivorceDissolutionOrAnnulment = 3
	<Description("&")> UnknownNotStatedOrUnclassifiable = 101
End Enum
End Namespace
