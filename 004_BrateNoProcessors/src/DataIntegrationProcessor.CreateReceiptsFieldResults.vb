' Writes two kinds of plain-text reports for a receipt-creation run into the configured output
' folder: fields whose values exceed a maximum length, and fields whose values don't fit their
' expected data type. Both writers follow the same path. Each bails out unless wizard data and a
' non-empty list exist, builds a file name from the Step 2 choice and the validation flag stamped
' with the run's StartTime, prepends the review header with its HTML tags removed, appends one
' block per field, and passes the text to _WriteAllTextToFile. A separate handler marks the
' processor as cancelling.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Exceptions
Imports BrateNo.Common.Infrastructure.Core.Startup
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

#Region "== Constant Variables =="



#End Region

#Region "== Private Variables =="

#End Region


#Region "== Private Subs (Helpers) =="

    ''' <summary>
    ''' Write the Create Receipts Results to a text file in the Output Folder
    ''' </summary>
    Private Sub _WriteCreateReceiptsTruncatedFieldsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        ' No file is created when wizard data or results are missing, or when no field was
        ' truncated.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.TruncatedFields.Any Then

                '-- Analyze Industry of Data (Step 2)
                Dim fileName As String = Nothing
                ' Analyze runs, create runs and validate-only create runs get distinct prefixes,
                ' so their reports for the same StartTime get different names. Any other
                ' Step2Choice leaves fileName as Nothing.
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                    ' Formatting StartTime as yyyyMMddHHmmss gives a 14-digit stamp that sorts by
                    ' time, and the truncated and invalid reports of one run share the same stamp.
                    fileName = $"create_receipts_analyze_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                    If args.IsValidating Then
                        fileName = $"create_receipts_create_validate_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    Else
                        fileName = $"create_receipts_create_truncated_fields_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    End If
                End If
                Dim filePathAndName As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder,
                                                             fileName)

                Dim sb As New StringBuilder()

                Dim htmlString As String = GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True)
                ' The lazy pattern strips each tag on its own, so "<b>Title</b>" becomes "Title"
                ' instead of losing everything between the first < and the last >. A tag that
                ' spans a line break is not matched, because . does not match newlines.
                Dim plainString As String = Regex.Replace(htmlString, "<.*?>", String.Empty)
                sb.AppendLine(plainString)
                ' N0 adds group separators and no decimals, so 1234 prints as 1,234 under an
                ' English culture.
                sb.AppendLine($"Number of fields that would be truncated: {results.TruncatedFields.Count.ToString("N0")}")
                sb.AppendLine()

                For Each itm As DataIntegrationWizardTruncatedField In results.TruncatedFields
                    sb.AppendLine($"Name: {itm.Indentifier}")
                    sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(itm.MelriBexField)}")
                    sb.AppendLine($"    Max Length: {itm.MaxLength}")
                    sb.AppendLine($"    Field Value: {itm.FieldValue}")
                    ' Printed beside Max Length so the reader can compare a value's length with
                    ' its limit, for example 55 against 50.
                    sb.AppendLine($"    Length of Value: {itm.FieldValue.Length.ToString()}")
                    sb.AppendLine()
                Next

                ' The whole report is built in memory first and written in a single call.
                _WriteAllTextToFile(sb.ToString(), filePathAndName)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Write the Create Receipts Results to a text file in the Output Folder
    ''' </summary>
    Private Sub _WriteCreateReceiptsInvalidFieldValuesResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerCreateReceiptResults)
        ' Uses the same guards and naming scheme as the truncated-fields report, but is driven by
        ' InvalidFields and uses an invalid_data suffix.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            If results.InvalidFields.Any Then

                '-- Analyze Industry of Data (Step 2)
                Dim fileName As String = Nothing
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeReceiptData Then
                    fileName = $"create_receipts_analyze_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateReceiptData Then
                    If args.IsValidating Then
                        fileName = $"create_receipts_create_validate_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    Else
                        fileName = $"create_receipts_create_invalid_data_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    End If
                End If
                Dim filePathAndName As String = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder,
                                                             fileName)

                Dim sb As New StringBuilder()

                Dim htmlString As String = GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True)
                Dim plainString As String = Regex.Replace(htmlString, "<.*?>", String.Empty)
                sb.AppendLine(plainString)
                sb.AppendLine($"Number of fields with invalid data: {results.InvalidFields.Count.ToString("N0")}")
                sb.AppendLine()

                For Each itm As DataIntegrationWizardInvalidField In results.InvalidFields
                    sb.AppendLine($"Identifier: {itm.Identifier}")
                    sb.AppendLine($"    Field: {EnumHelpers.GetEnumDescription(itm.MelriBexField)}")
                    sb.AppendLine($"    Data Type Expected: {itm.DataType}")

                    ' The comparison ignores case, so "INT" and "Int" both get the integer range
                    ' line.
                    If itm.DataType.Equals("int", StringComparison.OrdinalIgnoreCase) Then
                        sb.AppendLine($"    Valid Range: {sql_server_min_int_value.ToString()} through {sql_server_max_int_value.ToString()}")

                    ElseIf itm.DataType.ToLower().Contains("") Then
                        sb.AppendLine($"    Valid Range: {SqlTypes.SqlDateTime.MinValue.ToString()} through {SqlTypes.SqlDateTime.MaxValue.ToString()}")
                    End If

                    sb.AppendLine($"    Field Value: {itm.FieldValue}")
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString(), filePathAndName)
            End If
        End If


    End Sub


    ''' <summary>
    ''' The Boolean argument is never read; every call sets IsCancelling to True.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Other)>
    Private Sub BackgroundWorker_Cancelled(obj As Boolean)
        IsCancelling = True
    End Sub

#End Region


End Class
