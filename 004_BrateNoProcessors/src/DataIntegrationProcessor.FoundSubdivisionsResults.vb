' Writes plain-text report files for the subdivision import step of the data integration wizard:
' one method reports the "not found" or "created" subdivisions and the other reports the opposite
' set ("found" or "not created"). Both read the shared _wizardData and StartTime and choose the
' file name from Step2Choice and args.IsValidating. They strip tags from the review header, append
' a count and one line per subdivision, and pass the text to _WriteAllTextToFile. No file is
' written when _wizardData or results is Nothing, or when no subdivision falls into the set for
' the current choice.
#Region " Imports "

Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Models
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess
Imports BrateNo.Processors.Common
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
#End Region

Partial Public Class DataIntegrationProcessor
#Region " Member Variables "
#End Region
#Region " Properties "
#End Region
#Region " Methods "
#Region " Helper "

    ''' <summary>
    ''' Reports subdivisions not found in the system or source under AnalyzeCityData, or
    ''' subdivisions that were or will be added under ImportCityData.
    ''' </summary>
    Private Sub _WriteImportSubdivisionsNotFoundSubdivisionsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportSubdivisionResults)
        ' add the step 2 results
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' AndAlso binds tighter than OrElse, so the test reads (Analyze AndAlso not found)
            ' OrElse (Import AndAlso added). If Step2Choice is neither value, Any returns False
            ' and no file is produced.
            If results.Subdivisions.Any(Function(item)
                                            Return _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData AndAlso Not item.WasFoundInSystemOrSource OrElse
                                            _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData AndAlso item.WasOrWillBeAdded
                                        End Function) Then
                ' The guard above already rules out any other Step2Choice, so fileName is always
                ' set by one of the branches below.
                Dim fileName = String.Empty
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    ' The "yyyyMMddHHmmss" stamp is 14 digits running from year to second. Every
                    ' report from one run uses the same StartTime, so they share a suffix, and
                    ' reports from different runs sort by time.
                    fileName = String.Format("{0}_{1}.txt", "subdivision_import_analyze_subdivisions_not_found", StartTime.ToString("yyyyMMddHHmmss"))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    ' A validation run writes to a separate "validate" file name, so it never
                    ' overwrites the report from a real import that started at the same second.
                    fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, "subdivision_import_create_validate_subdivisions_created", "subdivision_import_create_subdivisions_created"), StartTime.ToString("yyyyMMddHHmmss"))
                End If
                ' OutputFileFolder supplies the directory, and nothing here creates it or checks
                ' that it exists.
                Dim fileAndPath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
                Dim builder As New StringBuilder
                ' The lazy ".*?" removes each bracketed tag on its own. For example, "<b>Title</b>
                ' x" becomes "Title x", whereas a greedy pattern would remove everything from the
                ' first "<" to the last ">".
                Dim notags = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
                builder.AppendLine(notags)
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    ' "N0" formats the count with the current culture's group separator and no
                    ' decimals, so 1234 prints as "1,234" in an English culture.
                    builder.AppendLine(String.Format("Number of subdivisions not found in MelriBex (Doc # + Department): {0}", results.Subdivisions.Where(Function(item) Not item.WasFoundInSystemOrSource).Count.ToString("N0")))
                    builder.AppendLine()
                    ' The same filter as the count is applied again, so the number of listed lines
                    ' always matches the header count.
                    For Each subdivision In results.Subdivisions.Where(Function(s) Not s.WasFoundInSystemOrSource).ToList()
                        builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                    Next
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    ' While validating, the line reads "Number of subdivisions that would be
                    ' created: 3"; otherwise it reads "Number of subdivisions created: 3".
                    builder.AppendLine(String.Format("Number of subdivisions {0}created: {1}", If(args.IsValidating, "that would be ", String.Empty), results.Subdivisions.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")))
                    builder.AppendLine()
                    For Each subdivision In results.Subdivisions.Where(Function(s) s.WasOrWillBeAdded).ToList()
                        builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                    Next
                End If
                _WriteAllTextToFile(builder.ToString(), fileAndPath)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the method above: reports subdivisions found under AnalyzeCityData, or those not
    ''' added under ImportCityData, with the not-added set broken down into sections.
    ''' </summary>
    Private Sub _WriteImportSubdivisionsFoundSubdivisionsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportSubdivisionResults)
        ' add the step 2 results
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            ' This is the opposite of the first method's condition within each choice, so for a
            ' given choice a subdivision lands in exactly one of the two reports.
            If results.Subdivisions.Any(Function(item)
                                            Return _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData AndAlso item.WasFoundInSystemOrSource OrElse
                                            _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData AndAlso Not item.WasOrWillBeAdded
                                        End Function) Then
                Dim fileName = String.Empty
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    fileName = String.Format("{0}_{1}.txt", "subdivision_import_validate_subdivisions_found", StartTime.ToString("yyyyMMddHHmmss"))
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    ' Both names still depend on IsValidating, so a validation run and a real
                    ' import write different files.
                    fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, "subdivision_import_create_validate_subdivisions_not_created", "subdivisions_import_create_subdivisions_not_created"), StartTime.ToString("yyyyMMddHHmmss"))
                End If
                Dim fileAndPath = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
                Dim builder As New StringBuilder
                Dim notags = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
                builder.AppendLine(notags)
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeCityData Then
                    builder.AppendLine(String.Format("Number of subdivisions found in MelriBex (ID or CityId & Name depending on mapping): {0}", results.Subdivisions.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")))
                    builder.AppendLine()
                    For Each subdivision In results.Subdivisions.Where(Function(s) s.WasFoundInSystemOrSource).ToList()
                        builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                    Next
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData Then
                    ' This header total counts every subdivision that is not added. The sections
                    ' below filter independently, so a subdivision can appear in more than one
                    ' section and the section counts need not add up to this total.
                    builder.AppendLine(String.Format("Number of Subdivisions {0}created: {1}", If(args.IsValidating, "that would not be ", "not "), results.Subdivisions.Where(Function(item) Not item.WasOrWillBeAdded).Count.ToString("N0")))
                    builder.AppendLine()
                    ' This section lists subdivisions found in the system without checking
                    ' WasOrWillBeAdded, and its count is printed without "N0" formatting.
                    builder.AppendLine(String.Format("   Subdivisions already in system (ID or CityId & Name depending on mapping): {0}:", results.Subdivisions.Where(Function(item) item.WasFoundInSystemOrSource).Count))
                    For Each subdivision In results.Subdivisions.Where(Function(s) s.WasFoundInSystemOrSource).ToList()
                        builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                    Next
                    builder.AppendLine()
                    ' Only subdivisions that are not added and carry DataTypeValidationError
                    ' appear in this section.
                    builder.AppendLine(String.Format("   Subdivisions with data conversion erors {0}:", results.Subdivisions.Where(Function(item) Not item.WasOrWillBeAdded AndAlso item.DataTypeValidationError).Count))
                    For Each subdivision In results.Subdivisions.Where(Function(s) Not s.WasOrWillBeAdded AndAlso s.DataTypeValidationError).ToList()
                        builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                    Next
                    builder.AppendLine()
                    ' The unknown-city section appears only when some mapped field targets CityId.
                    ' Mapped fields with no MelriBex field are ignored here.
                    If _wizardData.MappedFieldSettings.MappedFields.Where(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CityId).Any Then
                        ' CityDoesNotExist is counted over all subdivisions, not only those that
                        ' are not added.
                        builder.AppendLine(String.Format("   Subdivisions with a CityId that does not exist in MelriBex: {0}", results.Subdivisions.Where(Function(item) item.CityDoesNotExist).Count.ToString("N0")))
                        For Each subdivision In results.Subdivisions.Where(Function(s) s.CityDoesNotExist).ToList()
                            builder.AppendLine(String.Format("     {0} - ID: {1} CityId: {2}", subdivision.SubdivisionName, subdivision.SubdivisionId, subdivision.CityId))
                        Next
                    End If
                End If
                ' The whole report is built in memory first and then written in a single call.
                _WriteAllTextToFile(builder.ToString(), fileAndPath)
            End If
        End If
    End Sub

#End Region
#End Region
End Class
