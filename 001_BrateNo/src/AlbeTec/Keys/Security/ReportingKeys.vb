' Holds the security key strings that gate each report. Most begin with rep_, but several follow
' other naming, such as admin_reports, tl_cancel_report and titles_vin_report, so match a key by
' its full string rather than by prefix.
Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class ReportingKeys
    Public Const AbstractOfDeathReportAccess As String = "rep_abstract_death"
    Public Const AdminReportAccess As String = "admin_reports"
    Public Const AccessReportDesigners As String = "rep_design"
    ''' <summary>
    ''' BirthCopiesReport carries the birthdeath_ prefix used by BirthAndDeathKeys, not rep_.
    ''' </summary>
    Public Const BirthCopiesReport As String = "birthdeath_view_birthcopy"
    Public Const BirthAndDeathReportAccess As String = "rep_birthdeath"
    Public Const CancelledTitlesReportAccess As String = "tl_cancel_report"
    Public Const CustomerReportAccess As String = "rep_cust"
    Public Const DocumentReportAccess As String = "rep_doc_report"
    Public Const DocumentStatisticsReportAccess As String = "report_documentstatistics"
    Public Const ERecordingFeesReportAccess As String = "rep_erecording_fees"
    Public Const IndexReportAccess As String = "rep_index"
    Public Const MarriageApplicationsReportAccess As String = "rep_marriage_apps"
    Public Const MortgageRegistrationReportAccess As String = "rep_mortgage_reg"
    Public Const PayOrderReportAccess As String = "rep_payorder"
    Public Const ReceiptReportsAccess As String = "rep_receipt"
    Public Const TimeCheckReportAccess As String = "rep_timecheck"
    Public Const TitlesVINReportAccess As String = "titles_vin_report"
    ''' <summary>
    ''' The name and value differ here, so search by the value rep_myworkflow when tracing where
    ''' this right is checked.
    ''' </summary>
    Public Const WorkflowStatisticsReportAccess As String = "rep_myworkflow"
    ''' <summary>
    ''' This constant sits out of alphabetical order, after WorkflowStatisticsReportAccess.
    ''' </summary>
    Public Const RealEstateTransferReportAccess As String = "rep_re_transfer"
End Class
End Namespace
