' Fills the Revenue Summary Report tab of the options form with saved settings. It reads them
' through a utilities service and an account service built from the form's SqlConnectionString.
' The main loader reads the office state option once and makes one UtilitiesService that it hands
' to the helpers. It then fills the account group labels, the subtotal names, the five formulas,
' and finally the title and certification checkbox. Only the subtotal names and the report title
' depend on the state, and both fall back to Oklahoma defaults only when the state is "ok".
Namespace BrateNo
Partial Public Class frmOptions
    Inherits BratenoFormTemplate

#Region "Constants..."
#End Region

#Region "Private Methods..."
    Private Sub _LoadRevenueSummaryReportOptions()

        ' ---------------------------------------------------------------------------------
        ' Load the previously saved options for the Revenue Summary Report Parameters tab.
        ' ---------------------------------------------------------------------------------

        Dim utilService As New Services.UtilitiesService(SqlConnectionString)
        ' The state is read before any helper runs because both the subtotal-name defaults and the
        ' title default depend on it.
        Dim state As String = utilService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("office_state"))

        ' Account Groups.
        _LoadRevenueSummaryAccountGroupTags()

        ' Subtotals (formula names).
        _LoadRevenueSummarySubtotalNames(utilService, state)

        ' Report Formulas.
        _LoadRevenueSummaryReportFormulas(utilService)

        ' Get the report title and certication checkbox.
        Dim reportTitle As String = utilService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_title"))

        ' The checkbox takes the stored boolean as is; no state-based default applies to it.
        Dim showCertification As Boolean = utilService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_certification"))
        ' The match ignores case, so "OK", "Ok" and "ok" all qualify; for any other state a blank
        ' saved title stays blank in the text box.
        If state.Equals("ok", StringComparison.OrdinalIgnoreCase) Then
            If String.IsNullOrWhiteSpace(reportTitle) Then
                reportTitle = OK_REVENUE_SUMMARY_REPORT_TITLE_DEFAULT
            End If
        End If
        CheckBoxRevenueSummaryShowCertification.Checked = showCertification
        TextBoxRevenueSummaryReportTitle.Text = reportTitle

    End Sub
    ''' <summary>
    ''' Copies the five saved formula options straight into their text boxes, with no defaults and
    ''' no dependence on the office state.
    ''' </summary>
    Private Sub _LoadRevenueSummaryReportFormulas(utilityService As Services.UtilitiesService)

        ' --------------------------------------------------------------------------------------
        ' Load the previously saved options for the Revenue Summary Report Parameters Formulas.
        ' --------------------------------------------------------------------------------------

        Dim formula1 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_formula_1"))
        Dim formula2 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_formula_2"))
        Dim formula3 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_formula_3"))
        Dim formula4 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_formula_4"))
        Dim formula5 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_formula_5"))

        ' Each formula option key maps by its number to the text box with the same number.
        TextBoxRevenueSummaryFormula1.Text = formula1
        TextBoxRevenueSummaryFormula2.Text = formula2
        TextBoxRevenueSummaryFormula3.Text = formula3
        TextBoxRevenueSummaryFormula4.Text = formula4
        TextBoxRevenueSummaryFormula5.Text = formula5

    End Sub
    ''' <summary>
    ''' Loads the five saved subtotal labels, substituting the Oklahoma defaults only when the state
    ''' and blank-value rules below are met.
    ''' </summary>
    Private Sub _LoadRevenueSummarySubtotalNames(utilityService As Services.UtilitiesService, state As String)

        ' --------------------------------------------------------------------------------------------
        ' Load the previously saved options for the Revenue Summary Report Parameters
        ' Subtotal Account Labels.
        ' --------------------------------------------------------------------------------------------

        Dim val1 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_label_1"))
        Dim val2 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_label_2"))
        Dim val3 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_label_3"))
        Dim val4 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_label_4"))
        Dim val5 As String = utilityService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("rpt_rev_summary_label_5"))

        If state.Equals("ok", StringComparison.OrdinalIgnoreCase) Then
            ' The defaults replace the labels only when all five are blank or whitespace; if, say,
            ' label_2 holds text and the other four are empty, nothing is replaced and the partly
            ' filled set is shown as saved.
            If String.IsNullOrWhiteSpace(val1) AndAlso String.IsNullOrWhiteSpace(val2) AndAlso String.IsNullOrWhiteSpace(val3) AndAlso String.IsNullOrWhiteSpace(val4) AndAlso String.IsNullOrWhiteSpace(val5) Then

                ' Set the default Subtotal for Oklahoma.
                val1 = OK_SUBTOTAL_1_NAME_DEFAULT
                val2 = OK_SUBTOTAL_2_NAME_DEFAULT
                val3 = OK_SUBTOTAL_3_NAME_DEFAULT
                val4 = OK_SUBTOTAL_4_NAME_DEFAULT
                val5 = OK_SUBTOTAL_5_NAME_DEFAULT
            End If
        End If

        ' Set the values.
        TextBoxRevenueSummarySubtotalName1.Text = val1
        TextBoxRevenueSummarySubtotalName2.Text = val2
        TextBoxRevenueSummarySubtotalName3.Text = val3
        TextBoxRevenueSummarySubtotalName4.Text = val4
        TextBoxRevenueSummarySubtotalName5.Text = val5

    End Sub

    ''' <summary>
    ''' Shows each account group's report name, in the order the service returns the groups, as a
    ''' bracketed merge field on up to twelve numbered labels.
    ''' </summary>
    Private Sub _LoadRevenueSummaryAccountGroupTags()

        ' ------------------------------------------------------------------------------------
        ' Load the previously saved options for the Revenue Summary Report Parameters
        ' Account Groups.
        ' -------------------------------------------------------------------------------------
        Dim accountService As New Services.AccountService(SqlConnectionString)
        Dim accountGroups As List(Of BrateNo.Common.Entities.AccountGroupEntity) = accountService.GetAllAccountGroups()

        ' With no groups, every label keeps whatever text it already had.
        If accountGroups.Any() Then

            ' j is the 1-based position in the list and picks the label with that number.
            Dim j As Int32 = 1

            For Each accountGroup As BrateNo.Common.Entities.AccountGroupEntity In accountGroups

                ' A ReportName of "Water" becomes "[Water]".
                Dim merge_field_name As String = String.Format("[{0}]", accountGroup.ReportName)

                ' A 13th or later group still advances j but matches no branch, so it sets no
                ' label.
                If j = 1 Then
                    Me.LabelRevenueAccountGroup1.Text = merge_field_name
                ElseIf j = 2 Then
                    Me.LabelRevenueAccountGroup2.Text = merge_field_name
                ElseIf j = 3 Then
                    Me.LabelRevenueAccountGroup3.Text = merge_field_name
                ElseIf j = 4 Then
                    Me.LabelRevenueAccountGroup4.Text = merge_field_name
                ElseIf j = 5 Then
                    Me.LabelRevenueAccountGroup5.Text = merge_field_name
                ElseIf j = 6 Then
                    Me.LabelRevenueAccountGroup6.Text = merge_field_name
                ElseIf j = 7 Then
                    Me.LabelRevenueAccountGroup7.Text = merge_field_name
                ElseIf j = 8 Then
                    Me.LabelRevenueAccountGroup8.Text = merge_field_name
                ElseIf j = 9 Then
                    Me.LabelRevenueAccountGroup9.Text = merge_field_name
                ElseIf j = 10 Then
                    Me.LabelRevenueAccountGroup10.Text = merge_field_name
                ElseIf j = 11 Then
                    Me.LabelRevenueAccountGroup11.Text = merge_field_name
                ElseIf j = 12 Then
                    Me.LabelRevenueAccountGroup12.Text = merge_field_name
                End If

                ' j increments for every group, so the label number always equals the group's
                ' position in the returned list.
                j = j + 1
            Next

        End If
    End Sub

#End Region


End Class
End Namespace
