Namespace BrateNo
''' <summary>
''' Asks what to print after liens or documents were receipted: the labels and the receipt, each
''' Print or Off, starting from the workstation's settings for new receipts.
''' </summary>
Public Class TitleLiensPrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Print/Off pair is placed in its own panel by the constructor. That keeps the pairs
    ''' exclusive within a row without unchecking each other.
    ''' </summary>
    Private ReadOnly RadioButtonPrintReceipt As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPrintReceiptOff As New RadioButton With {.Text = "Off"}
    Private ReadOnly RadioButtonPrintLabels As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPrintLabelsOff As New RadioButton With {.Text = "Off"}
    ''' <summary>
    ''' Its DialogResult closes the dialog as OK. The caller then reads PrintReceipt and
    ''' PrintLabels.
    ''' </summary>
    Private ReadOnly ButtonPrint As New Button With {.Text = "Print", .DialogResult = DialogResult.OK}
    Private ReadOnly ButtonCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' True only when Print is checked in the receipt row. Off, or neither checked, gives False.
    ''' </summary>
    Public ReadOnly Property PrintReceipt As Boolean
        Get
            Return RadioButtonPrintReceipt.Checked
        End Get
    End Property

    Public ReadOnly Property PrintLabels As Boolean
        Get
            Return RadioButtonPrintLabels.Checked
        End Get
    End Property

    Public Sub New()
        Me.Text = "Print"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(260, 120)
        Dim y As Integer = 10
        ' Each tuple holds the caption, the Print button and the Off button. The rows step 34
        ' pixels down, so Labels sits at y 10 and Receipt at y 44.
        For Each row In {Tuple.Create("Labels", RadioButtonPrintLabels, RadioButtonPrintLabelsOff), Tuple.Create("Receipt", RadioButtonPrintReceipt, RadioButtonPrintReceiptOff)}
            Dim panel As New Panel
            panel.SetBounds(10, y, 240, 28)
            Dim lbl As New Label With {.Text = row.Item1}
            lbl.SetBounds(0, 5, 80, 20)
            row.Item2.SetBounds(85, 3, 70, 22)
            row.Item3.SetBounds(160, 3, 70, 22)
            panel.Controls.AddRange(New Control() {lbl, row.Item2, row.Item3})
            Me.Controls.Add(panel)
            y += 34
        Next
        ' The buttons sit below the second panel, which ends at y 72.
        ButtonPrint.SetBounds(94, 85, 75, 25)
        ButtonCancel.SetBounds(175, 85, 75, 25)
        Me.Controls.AddRange(New Control() {ButtonPrint, ButtonCancel})
        Me.AcceptButton = ButtonPrint
        Me.CancelButton = ButtonCancel
    End Sub

    ''' <summary>
    ''' Runs on every load, so each showing starts from the current workstation settings rather than
    ''' the last choice.
    ''' </summary>
    Private Sub TitleLiensPrintForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' As for new receipts: only the exact value "no" turns printing off.
        RadioButtonPrintReceipt.Checked = AppOptions.GetOptionByWorkstation("print_receipt_onnew") <> "no"
        ' Off is set explicitly so that exactly one button of the pair is checked in either case.
        RadioButtonPrintReceiptOff.Checked = Not RadioButtonPrintReceipt.Checked
        RadioButtonPrintLabels.Checked = AppOptions.GetOptionByWorkstation("print_label_onnew") <> "no"
        RadioButtonPrintLabelsOff.Checked = Not RadioButtonPrintLabels.Checked
    End Sub

End Class
End Namespace
