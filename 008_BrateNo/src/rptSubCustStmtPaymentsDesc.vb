Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
''' <summary>
''' The rptSubCustStmtPayments layout of the customer statement's receipted items, with the receipt input's description (the RecInput caption and its
''' Value) on a line under each item; chosen when the statement shows descriptions.
''' </summary>
Friend Class rptSubCustStmtPaymentsDesc
    Inherits rptSubCustStmtPayments

    Private ReadOnly lblRecInput As New TextBox With {.Name = "lblRecInput", .DataField = "RecInput", .Left = 0.0!, .Top = 0.375!, .Width = 1.0!, .Height = 0.1875!,
                                                        .Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; text-align: right; "}
    Private ReadOnly txtDescription As New TextBox With {.Name = "txtDescription", .DataField = "Value", .Left = 1.0625!, .Top = 0.375!, .Width = 5.3125!, .Height = 0.1875!,
                                                          .Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "}

    Public Sub New()
        MyBase.New()
        Sections("Detail").Controls.AddRange(New ARControl() {lblRecInput, txtDescription})
    End Sub
End Class
End Namespace
