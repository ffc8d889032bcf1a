' Dialog whose Load seeds the receipt and label radio buttons from per-workstation options and
' copies the form choice into PrintForm; the Print button only closes it, so the caller reads the
' three properties afterwards.
Namespace BrateNo.Forms.BusinessRegistrations
Public Class NewBusinessRegistrationReceiptPrintForm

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

    ''' <summary>
    ''' Copied from RadioButtonPrintForm.Checked on Load and whenever RadioButtonPrintFormOff
    ''' changes state.
    ''' </summary>
    Public Property PrintForm As Boolean

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        Me.Close()

    End Sub

    Private Sub TitlePrintForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        _LoadSettings()
        ' Runs after _LoadSettings so PrintForm reflects the radio states once the settings are
        ' applied.
        _SetPrintFormOption()
    End Sub

    Private Sub RadioButtonPrintForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        _SetPrintFormOption()

    End Sub

    Private Sub RadioButtonPrintFormOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPrintFormOff.CheckedChanged

        _SetPrintFormOption()

    End Sub

    Private Sub _LoadSettings()
        ' Any value other than exactly "no", including an unset option, checks the button.
        RadioButtonPrintReceipt.Checked = If(AppOptions.GetOptionByWorkstation("print_receipt_onnew") = "no", False, True)
        RadioButtonPrintLabels.Checked = If(AppOptions.GetOptionByWorkstation("print_label_onnew") = "no", False, True)
    End Sub

    Private Sub _SetPrintFormOption()

        PrintForm = RadioButtonPrintForm.Checked

    End Sub

End Class
End Namespace
