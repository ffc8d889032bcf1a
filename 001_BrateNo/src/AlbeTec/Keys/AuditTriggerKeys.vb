Namespace AlbeTec.Keys
''' <summary>
''' For Audit Trigger options.
''' </summary>
''' <remarks></remarks>
Public Module AuditTriggerKeys
	''' <summary>
	''' A Const is inlined into callers at compile time, so changing the text requires rebuilding
	''' those callers.
	''' </summary>
	Public Const AuditTriggerOptions As String = "audit_trigger_options"
End Module
End Namespace
