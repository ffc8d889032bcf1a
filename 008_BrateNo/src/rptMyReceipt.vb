Namespace BrateNo
''' <summary>
''' The receipt on a continuous (narrow) receipt printer: office and receipt header, one line pair
''' a receipt item (document number, pages, instrument, fees) and the totals. The caller fills the
''' header and total labels and hands it the items as rows.
''' </summary>
Public Class rptMyReceipt

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Bound at print time, to whatever DataSource is set by then.
    ''' </summary>
    Private Sub rptMyReceipt_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Me.XrLabelDocNumber.DataBindings.Add("Text", DataSource, "DocNumber")
        Me.XrLabelPages.DataBindings.Add("Text", DataSource, "Pages")
        Me.XrLabelInstrument.DataBindings.Add("Text", DataSource, "Instrument")
        Me.XrLabelFees.DataBindings.Add("Text", DataSource, "Fees")
    End Sub

End Class
End Namespace
