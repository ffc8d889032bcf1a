' Catalog values are 1, 2, 4, then 5 and 6; value 3 is unused.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum WidgetCatalogs
	<Description("General")> General = 1
	<Description("[Public]")> [Public] = 2
    <Description("Metrics")> Metrics = 4
    <Description("Workflow")> Workflow
	<Description("eRecording")> eRecording
End Enum
End Namespace
