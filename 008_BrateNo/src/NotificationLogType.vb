' Tags notification log entries with values 0 to 4, from Callback through Custom.
Namespace BrateNo
Public Enum NotificationLogType
	Callback = 0
	Registered = 1
	Errored = 2
	Closed = 3
	Custom = 4
End Enum
End Namespace
