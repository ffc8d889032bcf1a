' Builds the footer of a revenue summary report. From its arguments, the constructor either fills
' or hides the clerk certification block and the five-row subtotal block. The certification
' statement combines stored clerk and county options with the report's as-of date. Each subtotal
' substitutes group totals into a formula string and evaluates it with DataTable.Compute. The
' grand total is then summed back from the subtotal label texts.
Imports BrateNo.Classes.Core
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO

Namespace BrateNo.Reports
Partial Public Class RevenueSummaryFooterSubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New(args As RevenueSummaryFooterSubreportArgs)
        InitializeComponent()
        ' The service and ReportArgs are assigned before either load step runs, because both steps
        ' read them.
        UtilitiesService = New Services.UtilitiesService(SqlConnectionString)
        ReportArgs = args
        If args.ShowCertification Then
            _LoadCertificationFields()
        Else
            _HideCertificationFields()
        End If

        If args.ShowSubtotals Then
            _LoadSubtotals()
        Else
            _HideSubtotals()
        End If
    End Sub

    Private Property ReportArgs As RevenueSummaryFooterSubreportArgs
    Private Property UtilitiesService As Services.UtilitiesService
    Private Property EvalProvider As ExpEval.mcCalc

    Private Function _EvaluateFormula(formula As String, subtotalNameLabel As GrapeCity.ActiveReports.SectionReportModel.Label) As Decimal
        For Each group As RevenueSummaryReportGroupTotal In ReportArgs.GroupTotals
            ' The formula is lowercased, and each [GroupName] token is replaced by that group's
            ' total, so matching ignores case. For example, "[Fees] - [Refunds]" with totals
            ' 100.50 and 20 becomes "100.50 - 20".
            formula = formula.ToLower.Replace(String.Format("[{0}]", group.GroupName.ToLower), group.GroupTotal.ToString)
        Next
        Dim hasError As Boolean
        Dim result As Decimal
        ' A bracket left after substitution means some token matched no group name, so the formula
        ' is flagged without being evaluated.
        If Not formula.Contains("[") Then
            Try
                Using calculator As New System.Data.DataTable()
                    ' DataTable.Compute evaluates the plain arithmetic expression. Any parse or
                    ' conversion failure lands in the Catch and is flagged rather than thrown.
                    result = CDec(calculator.Compute(formula, Nothing))
                End Using
            Catch ex As Exception
                hasError = True
            End Try
        Else
            hasError = True
        End If

        ' On error, the user is shown a message box, the subtotal name gets a leading asterisk,
        ' and the invalid-formula note is made visible. Result keeps its default of 0, so the row
        ' shows $0.00.
        If hasError Then
            MessageBox.Show(String.Format("The formula for {0} is invalid, please check the formula in global settings.", subtotalNameLabel.Text), "Invalid Formula", MessageBoxButtons.OK, MessageBoxIcon.Error)
            subtotalNameLabel.Text = String.Format("*{0}", subtotalNameLabel.Text)
            LabelInvalidFormula.Visible = True
        End If
        Return result
    End Function

    Private Sub _HideCertificationFields()
        LabelApprovedBy.Visible = False
        LabelCertificationStatement.Visible = False
        LabelChairman.Visible = False
        LabelCountyClerk.Visible = False
        LabelMember1.Visible = False
        LabelMember2.Visible = False
        LineChairmanSignature.Visible = False
        LineCountyClerkSignature.Visible = False
        LineMemberSignature1.Visible = False
        LineMemberSignature2.Visible = False
    End Sub

    Private Sub _HideSubtotals()
        LabelSubtotal1Label.Visible = False
        LabelSubtotal2Label.Visible = False
        LabelSubtotal3Label.Visible = False
        LabelSubtotal4Label.Visible = False
        LabelSubtotal5Label.Visible = False
        LabelSubtotal1.Visible = False
        LabelSubtotal2.Visible = False
        LabelSubtotal3.Visible = False
        LabelSubtotal4.Visible = False
        LabelSubtotal5.Visible = False
        LabelTotal.Visible = False
        LabelTotalLabel.Visible = False
        LineTotal.Visible = False
    End Sub

    ''' <summary>
    ''' The certification labels and lines are left visible here; only the statement text is filled
    ''' in.
    ''' </summary>
    Private Sub _LoadCertificationFields()
        Dim clerkName As String = UtilitiesService.GetOption(New OptionCriteria("clerk_name"))
        Dim countyName As String = UtilitiesService.GetOption(New OptionCriteria("county_name"))
        LabelCertificationStatement.Text = String.Format("I, {0}, County Clerk of {1}, hereby certify that this report is a true and correct report of all fees charged and collected in my office for the month ending on {2}",
                                                         clerkName, countyName, ReportArgs.AsOfDate)
    End Sub

    Private Sub _LoadSubtotals()
        ' Every row is made visible first because _SetSubtotal may then hide individual rows whose
        ' label is blank.
        LabelSubtotal1Label.Visible = True
        LabelSubtotal2Label.Visible = True
        LabelSubtotal3Label.Visible = True
        LabelSubtotal4Label.Visible = True
        LabelSubtotal5Label.Visible = True
        LabelSubtotal1.Visible = True
        LabelSubtotal2.Visible = True
        LabelSubtotal3.Visible = True
        LabelSubtotal4.Visible = True
        LabelSubtotal5.Visible = True
        LabelTotal.Visible = True
        LabelTotalLabel.Visible = True
        LineTotal.Visible = True

        EvalProvider = New ExpEval.mcCalc
        _SetSubtotal(ReportArgs.SubtotalLabel1, ReportArgs.Formula1, LabelSubtotal1Label, LabelSubtotal1)
        _SetSubtotal(ReportArgs.SubtotalLabel2, ReportArgs.Formula2, LabelSubtotal2Label, LabelSubtotal2)
        _SetSubtotal(ReportArgs.SubtotalLabel3, ReportArgs.Formula3, LabelSubtotal3Label, LabelSubtotal3)
        _SetSubtotal(ReportArgs.SubtotalLabel4, ReportArgs.Formula4, LabelSubtotal4Label, LabelSubtotal4)
        _SetSubtotal(ReportArgs.SubtotalLabel5, ReportArgs.Formula5, LabelSubtotal5Label, LabelSubtotal5)
        ' The total parses the displayed texts back to decimals. Hidden rows hold "0" and shown
        ' rows hold currency strings, so, for example, "$10.00", "0", "$5.50", "0", "0" sum to
        ' $15.50.
        LabelTotal.Text = FormatCurrency(CDec(LabelSubtotal1.Text) +
                                         CDec(LabelSubtotal2.Text) +
                                         CDec(LabelSubtotal3.Text) +
                                         CDec(LabelSubtotal4.Text) +
                                         CDec(LabelSubtotal5.Text))
    End Sub

    Private Sub _SetSubtotal(labelText As String, formula As String, subtotalNameLabel As GrapeCity.ActiveReports.SectionReportModel.Label, subtotalValueLabel As GrapeCity.ActiveReports.SectionReportModel.Label)
        ' A blank label hides the whole row and stores "0" in its value label, so the row adds
        ' nothing to the total.
        If String.IsNullOrWhiteSpace(labelText) Then
            subtotalNameLabel.Visible = False
            subtotalValueLabel.Visible = False
            subtotalValueLabel.Text = CStr(0)
        Else
            subtotalNameLabel.Text = labelText
            ' A blank formula shows $0.00 without evaluation; otherwise the evaluated result is
            ' formatted as currency.
            subtotalValueLabel.Text = If(String.IsNullOrWhiteSpace(formula), "$0.00", FormatCurrency(_EvaluateFormula(formula, subtotalNameLabel)))
        End If
    End Sub

End Class
End Namespace
