' Plain data holder for one department's settings, mostly how document numbers are built and which
' search and export options apply.
Namespace BrateNo.Common.Entities
Public Class DepartmentEntity

    Public Property DepartmentId As Integer
    Public Property DepartmentName As String
    ''' <summary>
    ''' Nullable, so an unset value stays Nothing instead of False; read it through HasValue or
    ''' GetValueOrDefault.
    ''' </summary>
    Public Property UseAutoNumber As Boolean?
    Public Property DocumentNumberPrefix As String
    Public Property DocumentNumberLength As Integer?
    Public Property NextAvailableNumber As Integer?
    Public Property IsActive As Boolean?
    Public Property ExportToDALDADEX As Boolean?
    Public Property DocumentNumberFormat As String
    Public Property DocumentNumberMask As String
    Public Property DepartmentCode As String
    Public Property OfficeName As String
    Public Property ExportToiDoc As Boolean?
    Public Property UseAutoNumberDirectIndex As Boolean?
    Public Property ShowValidatedDate As Boolean?
    Public Property ShowValidatedTodayOnSearch As Boolean?
    Public Property ShowOtherValidatedDateOnSearch As Boolean?
    Public Property DateValidatedOnSearch As Date?
    Public Property PriaTranslationValue As Integer?
    ''' <summary>
    ''' Not nullable, unlike the other flags, so it reads False until set.
    ''' </summary>
    Public Property ResetNextAvailableDocumentNumberYearly As Boolean

End Class
End Namespace
