' Appends a colon to the adjustment type text box each time a detail section formats, counting
' rows against the bound adjustment summary list.
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Reports
Public Class SubreportAdjustmentsNotAffectingCash
    Private _currentRow As Integer
    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        Dim tmpDataSource As List(Of AdjustmentSummaryItem) = CType(DataSource, List(Of AdjustmentSummaryItem))
        ' Once the counter reaches the list count, later formats leave the text unchanged.
        If tmpDataSource.Count > _currentRow Then

            TextBoxAdjustmentType.Text = String.Format("{0}:", TextBoxAdjustmentType.Text)
            _currentRow += 1
        End If
    End Sub

#Region " Member Variables and Properties "

#End Region

End Class
End Namespace
