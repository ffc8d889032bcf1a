' Gathers an InstrumentEntity with optional integer format settings, PT55 details, additional
' document reports, and lists of removed group and department-instrument IDs plus other instrument
' codes.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Arguments
Public Class SaveInstrumentArgs

    Public Property Instrument As InstrumentEntity
    ''' <summary>
    ''' Nullable formats let Nothing mean no value, distinct from zero.
    ''' </summary>
    Public Property CPLRenewalFormat As Integer?
    Public Property BusinessRegistrationRenewalFormat As Integer?
    Public Property BusinessRegistrationFormFormat As Integer?
    Public Property IsPT55 As Boolean
    ''' <summary>
    ''' PT55StateDeedType is nullable and not tied to IsPT55 by any check here.
    ''' </summary>
    Public Property PT55StateDeedType As Integer?
    Public Property AdditionalDocumentReports As List(Of AdditionalDocumentReportEntity)
    Public Property OriginalInstrumentName As String
    Public Property RemovedInstrumentGroups As List(Of Int32)
    Public Property RemovedDepartmentInstruments As List(Of Int32)
    Public Property OtherInstrumentCodes As List(Of String)

    ''' <summary>
    ''' ExcludeFromCodeCoverage leaves this constructor out of coverage measurements.
    ''' </summary>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New()
        ' Only the removal lists and AdditionalDocumentReports are created here;
        ' OtherInstrumentCodes stays Nothing until assigned.
        RemovedInstrumentGroups = New List(Of Integer)
        RemovedDepartmentInstruments = New List(Of Integer)
        AdditionalDocumentReports = New List(Of AdditionalDocumentReportEntity)

    End Sub
End Class
End Namespace
