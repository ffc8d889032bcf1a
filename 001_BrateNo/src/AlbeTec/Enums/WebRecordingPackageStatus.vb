' Package statuses numbered 1 to 5 in order, each captioned through Description; 0 is unused.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum WebRecordingPackageStatus
	<Description("In Progress")> InProgress = 1
	<Description("Approved")> Approved
	<Description("Rejected")> Rejected
	<Description("Waiting for Approval")> WaitingApproval
	<Description("Auto-Rejected")> AutoRejected
End Enum
End Namespace
