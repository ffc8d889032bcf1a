' Holds one text key, audit_trigger_options, for looking up the audit trigger options by name.
Namespace BrateNo.Common.Keys
Public Module AuditTriggerKeys
    Public Const AuditTriggerOptions = "audit_trigger_options"
End Module
End Namespace
