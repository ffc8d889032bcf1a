' Edits one receipt adjustment type in a dialog, writing the user's choices straight into the
' object the caller passed in. The constructor snapshots that object's fields, then a background
' worker fetches revenue account and payment type lists from the receipt service. Its completion
' handler binds the two combo boxes and, for an existing item, fills the other fields. OK copies
' the controls back into the object and saves it, going through a validation dialog when the save
' returns items; Cancel copies the snapshot back. The affects-cash radio buttons drive the payment
' type combo box.
Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class EditAdjustmentType
    ''' <summary>
    ''' Shared with the caller by reference; both OK and Cancel write into it, so the caller sees
    ''' the edited or the restored values.
    ''' </summary>
    Private ReadOnly _adjustmentType As BrateNo.Common.POCO.ReceiptAdjustmentType
    Private ReadOnly _isNew As Boolean
    Private ReadOnly _initializationBackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A field-by-field snapshot taken before any edit and read only by ButtonCancel_Click. A
    ''' property added to ReceiptAdjustmentType must be copied here and restored there, or Cancel
    ''' will not undo it.
    ''' </summary>
    Private ReadOnly _originalAdjustmentType As BrateNo.Common.POCO.ReceiptAdjustmentType
    Private _isLoading As Boolean

    ''' <summary>
    ''' isNew picks the title and whether _LoadFields runs once the lists arrive; a new item keeps
    ''' the designer's defaults in the text boxes and radio buttons.
    ''' </summary>
    Public Sub New(ByVal isNew As Boolean, ByVal adjustmentType As BrateNo.Common.POCO.ReceiptAdjustmentType)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _adjustmentType = adjustmentType

        'Copy original for cancel
        _originalAdjustmentType = New BrateNo.Common.POCO.ReceiptAdjustmentType
        _originalAdjustmentType.PaymentTypeID = _adjustmentType.PaymentTypeID
        _originalAdjustmentType.AffectsCash = _adjustmentType.AffectsCash
        _originalAdjustmentType.AffectsCashText = _adjustmentType.AffectsCashText
        _originalAdjustmentType.Description = _adjustmentType.Description
        _originalAdjustmentType.IsNegative = _adjustmentType.IsNegative
        _originalAdjustmentType.IsNegativeText = _adjustmentType.IsNegativeText
        _originalAdjustmentType.Name = _adjustmentType.Name
        _originalAdjustmentType.PaymentTypeName = _adjustmentType.PaymentTypeName
        _originalAdjustmentType.ReceiptAdjustmentTypeID = _adjustmentType.ReceiptAdjustmentTypeID
        _originalAdjustmentType.RevenueAccountID = _adjustmentType.RevenueAccountID
        _originalAdjustmentType.RevenueAccountName = _adjustmentType.RevenueAccountName

        _initializationBackgroundWorker = New System.ComponentModel.BackgroundWorker
        _isLoading = True

        _isNew = isNew

        If isNew Then
            Me.Text = "Add Adjustment Type"
        Else
            Me.Text = "Edit Adjustment Type"
        End If

        AddHandler _initializationBackgroundWorker.DoWork, AddressOf _initializationBackgroundWorker_DoWork
        AddHandler _initializationBackgroundWorker.RunWorkerCompleted, AddressOf _initializationBackgroundWorker_RunWorkerCompleted
        ' RunWorkerAsync returns at once, so the form can show while the lists load; the combo
        ' boxes stay unbound until the completion handler runs back on the form's thread.
        _initializationBackgroundWorker.RunWorkerAsync()
    End Sub

    Private Sub _LoadFields()
        TextBoxName.Text = _adjustmentType.Name
        TextBoxDescription.Text = _adjustmentType.Description
        ' IsNegative is nullable: when it has no value, RadioButtonNegative keeps its current
        ' state and Positive is set to the opposite, so one of the pair always ends up checked.
        If Not _adjustmentType.IsNegative Is Nothing Then RadioButtonNegative.Checked = _adjustmentType.IsNegative
        RadioButtonPositive.Checked = Not RadioButtonNegative.Checked

        ' Order matters: checking these fires the CheckedChanged handlers below. When AffectsCash
        ' is False, RadioButtonAffectsCashFalse becoming checked resets the payment type box to
        ' its first item and disables it, overriding the selection made in the completion handler;
        ' when True, the stored PaymentTypeID is reselected.
        RadioButtonAffectsCashTrue.Checked = _adjustmentType.AffectsCash
        RadioButtonAffectsCashFalse.Checked = Not RadioButtonAffectsCashTrue.Checked
    End Sub

    Private Sub _initializationBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim initializationInfo As BrateNo.Common.POCO.InitializationInfo.EditReceiptAdjustmentTypeInitializationInfo
        ' RunWorkerCompletedEventArgs.Result throws when Error is set, so it is read only after a
        ' successful load; otherwise initializationInfo stays Nothing and the binding block is
        ' skipped.
        initializationInfo = If(e.Error Is Nothing, TryCast(e.Result, BrateNo.Common.POCO.InitializationInfo.EditReceiptAdjustmentTypeInitializationInfo), Nothing)

        ' A failed load arrives in e.Error: it is shown, and OK stays off so that the empty lists
        ' and fields are not saved.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Adjustment Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ButtonOk.Enabled = False
        End If

        If Not initializationInfo Is Nothing Then
            ' DisplayMember and ValueMember name properties of the list items; the SelectedValue
            ' assignments below can only match once the data source is bound.
            ComboBoxRevenueAccounts.DataSource = initializationInfo.RevenueAccounts
            ComboBoxRevenueAccounts.DisplayMember = "DisplayText"
            ComboBoxRevenueAccounts.ValueMember = "Value"

            ComboBoxPaymentType.DataSource = initializationInfo.PaymentTypes
            ComboBoxPaymentType.DisplayMember = "DisplayText"
            ComboBoxPaymentType.ValueMember = "Value"

            ' The stored payment type and revenue account are preselected before _LoadFields,
            ' which may then change the payment type through the affects-cash handlers.
            If Not _adjustmentType.PaymentTypeID Is Nothing Then ComboBoxPaymentType.SelectedValue = _adjustmentType.PaymentTypeID.Value
            ComboBoxRevenueAccounts.SelectedValue = _adjustmentType.RevenueAccountID

            If Not _isNew Then
                _LoadFields()
            End If
        End If

        _isLoading = False

        RemoveHandler _initializationBackgroundWorker.DoWork, AddressOf _initializationBackgroundWorker_DoWork
        RemoveHandler _initializationBackgroundWorker.RunWorkerCompleted, AddressOf _initializationBackgroundWorker_RunWorkerCompleted
    End Sub

    Private Sub _initializationBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim receiptService As Services.ReceiptService
            Dim initializationInfo As BrateNo.Common.POCO.InitializationInfo.EditReceiptAdjustmentTypeInitializationInfo

            receiptService = New Services.ReceiptService(SqlConnectionString)

            ' Runs on a worker thread, so it touches no controls; the lists go back to the
            ' completion handler through e.Result.
            initializationInfo = receiptService.GetEditReceiptAdjustmentTypeInitializationInfo()

            e.Result = initializationInfo
        Catch ex As Exception
            ' A failed load is passed on, so the completed handler receives it in e.Error and
            ' reports it.
            _isLoading = False
            ' Only DoWork is detached here; RunWorkerCompleted stays attached so the rethrown
            ' exception reaches it as e.Error, and that handler removes both.
            RemoveHandler _initializationBackgroundWorker.DoWork, AddressOf _initializationBackgroundWorker_DoWork
            Throw
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' ButtonOK_Click writes into the shared object before saving, so if the user declines the
        ' validation results and then cancels, this puts every field back.
        _adjustmentType.PaymentTypeID = _originalAdjustmentType.PaymentTypeID
        _adjustmentType.AffectsCash = _originalAdjustmentType.AffectsCash
        _adjustmentType.AffectsCashText = _originalAdjustmentType.AffectsCashText
        _adjustmentType.Description = _originalAdjustmentType.Description
        _adjustmentType.IsNegative = _originalAdjustmentType.IsNegative
        _adjustmentType.IsNegativeText = _originalAdjustmentType.IsNegativeText
        _adjustmentType.Name = _originalAdjustmentType.Name
        _adjustmentType.PaymentTypeName = _originalAdjustmentType.PaymentTypeName
        _adjustmentType.ReceiptAdjustmentTypeID = _originalAdjustmentType.ReceiptAdjustmentTypeID
        _adjustmentType.RevenueAccountID = _originalAdjustmentType.RevenueAccountID
        _adjustmentType.RevenueAccountName = _originalAdjustmentType.RevenueAccountName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Both flags are first cleared to Nothing and empty text, so if neither button of a pair
        ' is checked the saved item has no value for that flag rather than its old one.
        _adjustmentType.AffectsCash = Nothing
        _adjustmentType.AffectsCashText = String.Empty
        _adjustmentType.IsNegative = Nothing
        _adjustmentType.IsNegativeText = String.Empty
        _adjustmentType.Description = TextBoxDescription.Text.Trim()
        _adjustmentType.Name = TextBoxName.Text.Trim()
        ' A selected value of 0 means no payment type: PaymentTypeID becomes Nothing and
        ' PaymentTypeName empty, while any other value, say 3, is stored with the box's text. IIf
        ' evaluates both arguments, so Text is read either way.
        _adjustmentType.PaymentTypeID = IIf(ComboBoxPaymentType.SelectedValue <> 0, _
                                                ComboBoxPaymentType.SelectedValue, Nothing)
        _adjustmentType.PaymentTypeName = IIf(ComboBoxPaymentType.SelectedValue <> 0, _
                                                ComboBoxPaymentType.Text, String.Empty)
        _adjustmentType.RevenueAccountID = ComboBoxRevenueAccounts.SelectedValue
        _adjustmentType.RevenueAccountName = ComboBoxRevenueAccounts.Text
        If RadioButtonAffectsCashTrue.Checked OrElse RadioButtonAffectsCashFalse.Checked Then
            _adjustmentType.AffectsCash = RadioButtonAffectsCashTrue.Checked
            _adjustmentType.AffectsCashText = IIf(RadioButtonAffectsCashTrue.Checked, "Yes", "No")
        End If
        If RadioButtonNegative.Checked OrElse RadioButtonPositive.Checked Then
            _adjustmentType.IsNegative = RadioButtonNegative.Checked
            _adjustmentType.IsNegativeText = IIf(RadioButtonNegative.Checked, "Negative", "Positive")
        End If
        Dim service As Services.ReceiptService = New Services.ReceiptService(SqlConnectionString)
        Dim validationResults As List(Of BrateNo.Common.Core.ValidationItem)
        ' The first call passes True; when it returns no validation items, dlgResult stays OK.
        ' Otherwise the items are listed, and only if the user answers that form with OK is the
        ' item saved again with False.
        validationResults = service.SaveReceiptAdjustmentType(_adjustmentType, True)
        Dim dlgResult As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.OK
        Dim form As BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm
        If validationResults.Any Then
            form = New MiscellaneousDialogs.DisplayValidationResultsForm(validationResults)
            dlgResult = form.ShowDialog(Me)
            If dlgResult = Windows.Forms.DialogResult.OK Then
                service.SaveReceiptAdjustmentType(_adjustmentType, False)
            End If
        End If
        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If dlgResult = Windows.Forms.DialogResult.OK Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub EditAdjustmentType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Giving the name box focus also raises TextBoxName_Enter, so its text starts selected.
        TextBoxName.Select()
    End Sub

    Private Sub RadioButtonAffectsCashTrue_CheckedChanged _
    (ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAffectsCashTrue.CheckedChanged
        ' Reselects the payment type stored on the object, not the one last picked in the box,
        ' undoing the reset to the first item made by the False handler; nothing is reselected
        ' when the object has no PaymentTypeID.
        If RadioButtonAffectsCashTrue.Checked AndAlso _adjustmentType.PaymentTypeID.HasValue Then
            ComboBoxPaymentType.SelectedValue = _adjustmentType.PaymentTypeID.Value
        End If
    End Sub

    Private Sub RadioButtonAffectsCashFalse_CheckedChanged _
    (ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RadioButtonAffectsCashFalse.CheckedChanged
        ' Not affecting cash forces the first payment type item and locks the box; when this
        ' button loses its check the box is enabled again.
        If RadioButtonAffectsCashFalse.Checked Then
            ComboBoxPaymentType.SelectedIndex = 0
            ComboBoxPaymentType.Enabled = False
        Else
            ComboBoxPaymentType.Enabled = True
        End If
    End Sub

    Private Sub TextBoxDescription_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDescription.Enter
        ' SelectAll is posted through BeginInvoke so it runs after the focus change has finished;
        ' a mouse click that follows a direct call would clear the selection.
        BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxName.Enter
        ' Deferred for the same reason as in TextBoxDescription_Enter.
        BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

End Class
End Namespace
