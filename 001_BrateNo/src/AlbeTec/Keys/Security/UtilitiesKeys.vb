Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class UtilitiesKeys
    ''' <summary>
    ''' The prefixes vary (util_, doc_, audit_, access_, checkin_). Keep each string exactly as
    ''' written, since rights are checked against it.
    ''' </summary>
    Public Const AccessUserAlerts As String = "access_user_alerts"
    Public Const AccessAuditResults As String = "audit_access_results"
    Public Const BatchScan As String = "util_batch"
    Public Const CheckinAdmin As String = "checkin_admin"
    Public Const ReturnAndValidateDocuments As String = "util_return"
    Public Const RunCompleteDocumentExtract As String = "util_run_complete_document_extract"
    ''' <summary>
    ''' This value uses the doc_ prefix even though it is grouped with utilities.
    ''' </summary>
    Public Const ChangeLastExportDate As String = "doc_change_last_export_date"
    Public Const PurgeSVQs As String = "util_purge_svq"
End Class
End Namespace
