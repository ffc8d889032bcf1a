Namespace BrateNo.Common.Criteria

    ''' <summary>
    '''    This is a class to be used as a DTO between data integration clients and a web API, etc.
    ''' </summary>
    Public Class DataIntegrationWizardDocumentCriteria

        Property DocumentNumber As String
        ''' <summary>
        ''' DepartmentId is nullable, so a department that was never set is distinct from an ID of
        ''' zero.
        ''' </summary>
        Property DepartmentId As Integer?
        Property VolCert As String
        Property Book As String
        Property Page As String
        ''' <summary>
        ''' Both exclusion flags default to False, so a new instance excludes nothing.
        ''' </summary>
        Property ExcludeIfAttachedToReceiptItem As Boolean
        Property ExcludeIfPartOfPrintQueue As Boolean

    End Class

End Namespace
