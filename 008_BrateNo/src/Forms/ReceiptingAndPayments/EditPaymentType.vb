' A dialog for adding or editing a payment type that the caller passes in, changing that object
' directly. The constructor copies the starting values into a separate snapshot. Cancel writes the
' snapshot back. OK copies the controls into the object and calls SavePaymentType with True. If
' that returns validation items, they are shown, and SavePaymentType is called again with False
' only when the user accepts them. Two checkbox handlers keep "default refund" from being set
' without "refund type".
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class EditPaymentType
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Holds the values captured at construction so Cancel can undo edits made to the caller's
    ''' object.
    ''' </summary>
    Private ReadOnly _originalPaymentType As Common.POCO.PaymentType
    ''' <summary>
    ''' This is the caller's instance, so whatever OK writes here stays visible to the caller.
    ''' </summary>
    Private ReadOnly _paymentType As Common.POCO.PaymentType

    Public Sub New(isNew As Boolean, paymentType As Common.POCO.PaymentType)
        InitializeComponent()
        _paymentType = paymentType
        ' The snapshot is built property by property into a new object, so later writes to
        ' _paymentType do not change it.
        _originalPaymentType = New Common.POCO.PaymentType()
        _originalPaymentType.PaymentTypeID = _paymentType.PaymentTypeID
        _originalPaymentType.ChargeDefault = _paymentType.ChargeDefault
        _originalPaymentType.DefaultRefund = _paymentType.DefaultRefund
        _originalPaymentType.IsRefundType = _paymentType.IsRefundType
        _originalPaymentType.Name = _paymentType.Name
        _originalPaymentType.NegativeRevenue = _paymentType.NegativeRevenue
        _originalPaymentType.NonChargeDefault = _paymentType.NonChargeDefault
        _originalPaymentType.OnAccount = _paymentType.OnAccount
        _originalPaymentType.Reference = _paymentType.Reference
        _originalPaymentType.ReferenceRequired = _paymentType.ReferenceRequired
        _originalPaymentType.PaymentTypeID = _paymentType.PaymentTypeID

        ' A new payment type leaves the controls at their designer defaults. Only an existing one
        ' is loaded into them.
        If isNew Then
            Text = "Add Payment Type"
        Else
            Text = "Edit Payment Type"
            _LoadFields()
        End If
    End Sub

    ''' <summary>
    ''' Only the properties that have controls are loaded. ChargeDefault, NegativeRevenue and
    ''' OnAccount are carried through unchanged.
    ''' </summary>
    Private Sub _LoadFields()
        TextBoxName.Text = _paymentType.Name
        TextBoxReference.Text = _paymentType.Reference
        CheckBoxReferenceRequired.Checked =
        _paymentType.ReferenceRequired
        CheckBoxNonChargeDefault.Checked = _paymentType.NonChargeDefault
        CheckboxRefundType.Checked = _paymentType.IsRefundType
        CheckboxDefaultRefund.Checked = _paymentType.DefaultRefund
    End Sub

    ''' <summary>
    ''' Restoring is needed because a declined validation keeps the dialog open after OK has already
    ''' written the control values into the caller's object.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _paymentType.PaymentTypeID = _originalPaymentType.PaymentTypeID
        _paymentType.ChargeDefault = _originalPaymentType.ChargeDefault
        _paymentType.DefaultRefund = _originalPaymentType.DefaultRefund
        _paymentType.IsRefundType = _originalPaymentType.IsRefundType
        _paymentType.Name = _originalPaymentType.Name
        _paymentType.NegativeRevenue =
        _originalPaymentType.NegativeRevenue
        _paymentType.NonChargeDefault =
        _originalPaymentType.NonChargeDefault
        _paymentType.OnAccount = _originalPaymentType.OnAccount
        _paymentType.Reference = _originalPaymentType.Reference
        _paymentType.ReferenceRequired =
        _originalPaymentType.ReferenceRequired
        _paymentType.PaymentTypeID =
        _originalPaymentType.PaymentTypeID
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        _paymentType.Name = TextBoxName.Text.Trim()
        _paymentType.Reference = TextBoxReference.Text.Trim()
        _paymentType.ReferenceRequired =
        CheckBoxReferenceRequired.Checked
        _paymentType.NonChargeDefault =
        CheckBoxNonChargeDefault.Checked
        _paymentType.IsRefundType = CheckboxRefundType.Checked
        _paymentType.DefaultRefund = CheckboxDefaultRefund.Checked

        ' The first save passes True. Any items it returns are shown to the user before the
        ' follow-up call with False.
        With New Services.ReceiptService(modMain.SqlConnectionString)
            Dim validationItems = .SavePaymentType(_paymentType, True)
            Dim result = DialogResult.OK

            ' With no items, result stays OK and the dialog closes.
            If validationItems.Any() Then
                Using validationForm =
                New MiscellaneousDialogs.
                DisplayValidationResultsForm(validationItems)
                ' ReSharper disable once SuspiciousTypeConversion.Global
                result = validationForm.ShowDialog(Me)
                If result = DialogResult.OK Then
                    .SavePaymentType(_paymentType, False)
                End If
                End Using
            End If

            ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
            If result = DialogResult.OK Then DialogResult = DialogResult.OK
        End With
    End Sub

    ''' <summary>
    ''' Default refund implies refund type. Disabling that box stops it being cleared while default
    ''' refund is on.
    ''' </summary>
    Private Sub CheckboxDefaultRefund_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxDefaultRefund.CheckedChanged
        If CheckboxDefaultRefund.Checked Then
            CheckboxRefundType.Checked = True
            CheckboxRefundType.Enabled = False
        Else
            CheckboxRefundType.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' If refund type ends up unchecked while default refund is checked, default refund is cleared
    ''' so the two flags stay consistent.
    ''' </summary>
    Private Sub CheckboxRefundType_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxRefundType.CheckedChanged
        If Not CheckboxRefundType.Checked AndAlso CheckboxDefaultRefund.Checked Then
            CheckboxDefaultRefund.Checked = False
        End If
    End Sub

    Private Sub TextBoxName_Enter(sender As Object, e As System.EventArgs) Handles TextBoxName.Enter
        ' BeginInvoke runs SelectAll after the focus change finishes, so a mouse click that
        ' focused the box does not replace the selection with a caret.
        BeginInvoke(
        New Action(Sub()
                       CType(sender, TextBox).SelectAll()
                   End Sub))
    End Sub

    ''' <summary>
    ''' Same deferred select-all as the name box.
    ''' </summary>
    Private Sub TextBoxReference_Enter(sender As Object, e As System.EventArgs) Handles TextBoxReference.Enter
        BeginInvoke(
        New Action(Sub()
                       CType(sender, TextBox).SelectAll()
                   End Sub))
    End Sub
End Class
End Namespace
