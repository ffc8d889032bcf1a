Namespace BrateNo
''' <summary>
''' The multi-instrument window's content, a WPF control in its ElementHost: its OK raises Accept
''' and its Cancel raises Cancel, which the window answers with its dialog result.
''' </summary>
Public Class ReceiptItemDetail
    Inherits System.Windows.Controls.UserControl

    Public Event Accept()
    Public Event Cancel()

    Public Sub New()
        Dim okButton As New System.Windows.Controls.Button With {.Content = "OK", .Width = 75, .Margin = New System.Windows.Thickness(4), .IsDefault = True}
        Dim cancelButton As New System.Windows.Controls.Button With {.Content = "Cancel", .Width = 75, .Margin = New System.Windows.Thickness(4), .IsCancel = True}
        AddHandler okButton.Click, Sub(sender, e) RaiseEvent Accept()
        AddHandler cancelButton.Click, Sub(sender, e) RaiseEvent Cancel()
        Dim buttons As New System.Windows.Controls.StackPanel With {.Orientation = System.Windows.Controls.Orientation.Horizontal,
            .HorizontalAlignment = System.Windows.HorizontalAlignment.Right, .VerticalAlignment = System.Windows.VerticalAlignment.Bottom}
        buttons.Children.Add(okButton)
        buttons.Children.Add(cancelButton)
        Content = buttons
    End Sub
End Class
End Namespace
