Namespace BrateNo
''' <summary>
''' The payments of one payment on account (its "POAPayments" child rows) in rptSubCustOpenPOAs:
''' payment type, reference and amount.
''' </summary>
Public Class rptSubCustPOAPayments

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
