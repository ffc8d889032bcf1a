Namespace BrateNo
''' <summary>
''' The payments of a receipt in rptReceiptLetter: payment type and amount.
''' </summary>
Public Class rptSubReceiptPayments

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
