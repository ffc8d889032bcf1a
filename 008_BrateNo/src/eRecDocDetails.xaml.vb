' Code-behind for a WPF fee-details view that turns its two buttons into FeeDetailsRequested and
' InstrumentChangeRequested events for the host to handle. It also shows or hides an expected-fee
' warning icon. The check runs again whenever the data context changes, either tax text box
' changes, or the TotalFees binding updates, so the icon follows the latest values.
Imports BrateNo.eRecording.UI
Imports System.Windows
Imports System.Windows.Data
Namespace BrateNo

Partial Public Class eRecDocDetails

    Public Event FeeDetailsRequested()
    Public Event InstrumentChangeRequested()
    Private Sub FeeDetailsClick(sender As Object, e As RoutedEventArgs)
        RaiseEvent FeeDetailsRequested()
    End Sub

    Private Sub ChangeInstrumentButton_Click(sender As Object, e As RoutedEventArgs) Handles ChangeInstrumentButton.Click
        RaiseEvent InstrumentChangeRequested()
    End Sub

    Private Sub TotalFees_TargetUpdated(sender As Object, e As DataTransferEventArgs) Handles TotalFees.TargetUpdated
        SetDollarWarningVisibility()
    End Sub

    Private Sub SetDollarWarningVisibility()
        ' Without a DocumentBinding, the warnings keep whatever visibility they already had.
        If Not TypeOf Me.DataContext Is DocumentBinding Then Exit Sub
        Dim binding As DocumentBinding = Me.DataContext
        ' No expected total, or a match to the cent, hides both icons. Tax text is parsed as
        ' accounting format, so "$(1,250.00)" becomes "-1250.00", and Val yields 0 for text it
        ' cannot parse.
        If (Not binding.ExpectedFeeTotal.HasValue) OrElse Math.Round(binding.ExpectedFeeTotal.Value, 2) = Math.Round(CDbl(binding.ReceiptItem.Amount) + Val(MortgageTaxText.Text.Replace("$", "").Replace(")", "").Replace("(", "-").Replace(",", "")) + Val(DeedTaxText.Text.Replace("$", "").Replace(")", "").Replace("(", "-").Replace(",", "")) + CDbl(binding.Document.PublicTrustTaxAmount), 2) Then
            ExpectedFeeWarning.Visibility = Visibility.Collapsed
            ExpectedFeeWarningBelow.Visibility = Visibility.Collapsed
        Else
            ' Receipt amounts of 100 or more use the icon placed below, and smaller amounts use
            ' the inline one.
            If binding.ReceiptItem.Amount >= 100 Then
                ExpectedFeeWarningBelow.Visibility = Visibility.Visible
                ExpectedFeeWarningBelow.ToolTip = binding.ExpectedFeeMessage
                ExpectedFeeWarning.Visibility = Visibility.Collapsed
                ' Offsets the icon by the label width plus half the TotalFees width, less half its
                ' own width, which centres it on that point.
                ExpectedFeeWarningBelow.Margin = New Thickness(TotalFees.ActualWidth / 2 + DocFeesLabel.ActualWidth - ExpectedFeeWarningBelow.ActualWidth / 2, -36, 0, -4)
            Else
                ExpectedFeeWarning.Visibility = Visibility.Visible
                ExpectedFeeWarning.ToolTip = binding.ExpectedFeeMessage
                ExpectedFeeWarningBelow.Visibility = Visibility.Collapsed
            End If
        End If
    End Sub

    Private Sub eRecDocDetails_DataContextChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged
        SetDollarWarningVisibility()
    End Sub

    Private Sub MortgageTaxText_TextChanged(sender As Object, e As System.Windows.Controls.TextChangedEventArgs) Handles MortgageTaxText.TextChanged
        SetDollarWarningVisibility()
    End Sub

    Private Sub DeedTaxText_TextChanged(sender As Object, e As System.Windows.Controls.TextChangedEventArgs) Handles DeedTaxText.TextChanged
        SetDollarWarningVisibility()
    End Sub
End Class

End Namespace
