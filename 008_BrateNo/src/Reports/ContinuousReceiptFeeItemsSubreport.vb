' Just before the subreport prints, ties its two labels to the current data source's fee item name
' and amount.
Imports DevExpress.XtraReports.UI

Namespace BrateNo.Reports
Public Class ContinuousReceiptFeeItemsSubreport

    Private Sub ContinuousReceiptFeeItemsSubreport_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Me.XrLabelFeeItem.DataBindings.Add("Text", DataSource, "FeeItemName")
        ' {0:C} formats Amount as currency in the current culture.
        Me.XrLabelAmount.DataBindings.Add("Text", DataSource, "Amount", "{0:C}")
    End Sub

End Class
End Namespace
