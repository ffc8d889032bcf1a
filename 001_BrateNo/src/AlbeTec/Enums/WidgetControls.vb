' Widget kinds numbered 0 to 11 in declaration order, each with a Description caption; NewWidget
' is 0 and therefore the default.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum WidgetControls
	<Description("New")> NewWidget
	<Description("Community News Feed")> CommunityNewsFeed
	<Description("General Information")> GeneralInformation
	<Description("Contact Information")> ContactInformation
	''' <summary>
	''' The caption "Citizen Activities" differs from the member name CitizenActivityLinks.
	''' </summary>
	<Description("Citizen Activities")> CitizenActivityLinks
	<Description("Weather")> Weather
	<Description("Documents Recorded")> DocumentsRecorded
    <Description("Recording Volume By Source")> RecordingVolumeBySource
	<Description("Pending Workflow Tasks")> PendingWorkflowTasks
	<Description("Server Clock")> ServerClock
	<Description("Find It")> FindIt
    <Description("Pending eRecording Tasks")> PendingErecordingTasks
End Enum
End Namespace
