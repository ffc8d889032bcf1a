' Shows one adjustment receipt for entry, viewing or voiding. The constructor copies the model's
' plain fields into the controls, then starts a background worker that loads lookups and user
' settings through ReceiptService. When the worker completes, it binds the combo boxes, selects
' the model's values and sets up the date and time. Saving goes through
' _ValidateAndSaveReceiptAdjustment, which checks the form locally, copies the controls into
' _model and hands it to the service. _isLoading and _closingFromButton are flags shared by the
' event handlers; they suppress focus changes during loading and the save prompt on close.
Imports BrateNo.Common.Enums
Imports DevExpress.XtraBars
Imports BrateNo.Common.Arguments
Imports System.ComponentModel
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO
Imports BrateNo.Forms.MiscellaneousDialogs

Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class AdjustmentReceiptForm
    ''' <summary>
    ''' Started once in the constructor; its handlers are removed again when it completes.
    ''' </summary>
    Private ReadOnly _formInitializationBackgroundWorker As New BackgroundWorker
    ''' <summary>
    ''' Cash drawer of the receipt passed in, kept so that "Save and New" can start the next receipt
    ''' with the same drawer.
    ''' </summary>
    Private ReadOnly _defaultCashDrawerId As Integer
    ''' <summary>
    ''' Fixed at construction, so it still describes the original receipt after "Save and New"
    ''' replaces _model.
    ''' </summary>
    Private ReadOnly _isNew As Boolean
    Private _model As AdjustmentReceipt

    ''' <summary>
    ''' Stays False until the worker delivers the user's settings.
    ''' </summary>
    Private _useLongTimeFormat As Boolean
    ''' <summary>
    ''' Nothing until the worker completes; the void, save and date helpers read its flags and need
    ''' it to be set.
    ''' </summary>
    Private _initializationInfo As InitializationInfo.ReceiptAdjustmentFormInitializationInfo
    ''' <summary>
    ''' True while the worker is running, so that handlers fired by data binding skip user-facing
    ''' behaviour such as moving focus.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' Set while a button saves and closes, so FormClosing does not ask to save a second time.
    ''' </summary>
    Private _closingFromButton As Boolean

    Public Sub New(ByVal adjustmentReceipt As AdjustmentReceipt, ByVal isEditable As Boolean)
        MyBase.New()

        InitializeComponent()

        _model = adjustmentReceipt

        ' A null ReceiptId and an id of 0 both count as a new receipt.
        _isNew = (Not _model.ReceiptId.HasValue OrElse _model.ReceiptId.Value = 0)

        _defaultCashDrawerId = _model.CashDrawerId

        ' Clears the information labels, which are filled only once an adjustment type is
        ' selected.
        If _isNew Then
            LabelRevenueAccount.Text = String.Empty
            LabelPositiveNegativeMessage.Text = String.Empty
            LabelAffectsCashMessage.Text = String.Empty
            LabelAdustmentTypeDescription.Text = String.Empty

        End If

        BarButtonItemViewTransactions.Enabled = Not _isNew AndAlso CurrentUser.UserID = 1

        Me.ReceiptId = _model.ReceiptId
        Me.IsInEditMode = isEditable
        Me.TextBoxAmount.DisplayNegativeAmountInRed = True

        ' Runs before the worker, so _useLongTimeFormat is still False here and an existing
        ' receipt's time shows in short format until the worker completes.
        _SetNonLookupFieldValues()

        ' DoWork runs on a background thread; RunWorkerCompleted is raised back on the UI thread,
        ' where the controls can be touched.
        AddHandler _formInitializationBackgroundWorker.DoWork, AddressOf _FormInitializationBackgroundWorker_DoWork
        AddHandler _formInitializationBackgroundWorker.RunWorkerCompleted, AddressOf _FormInitializationBackgroundWorker_RunWorkerCompleted
        _formInitializationBackgroundWorker.RunWorkerAsync()
    End Sub

    Public Property ReceiptId As Integer?

    ''' <summary>
    ''' Setting True gives the title "Adjustment Receipt *" and enables the inputs; setting False
    ''' resets the title and disables them.
    ''' </summary>
    Private WriteOnly Property IsInEditMode() As Boolean
        Set(value As Boolean)
            Text = "Adjustment Receipt"

            If value Then
                Text = Text & " *"
            End If

            _SetControlEnabledState(value)
        End Set
    End Property

    ''' <summary>
    ''' Asks to save only when a new receipt has at least one field away from its blank state and
    ''' the close did not come from a save button or a Windows shutdown.
    ''' </summary>
    Private Sub AdjustmentReceiptForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not _closingFromButton AndAlso e.CloseReason <> CloseReason.WindowsShutDown Then
            ' Index 0 of each combo box is treated as "nothing chosen", and an amount counts as
            ' entered only when it converts to a non-zero number.
            If _isNew AndAlso
                (ComboBoxAdjustmentTypes.SelectedIndex <> 0 OrElse
                ComboBoxPaymentTypes.SelectedIndex <> 0 OrElse
                (Not String.IsNullOrWhiteSpace(TextBoxAmount.Text) AndAlso CDbl(TextBoxAmount.Text) <> 0) OrElse
                Not String.IsNullOrWhiteSpace(TextBoxReferenceNumber.Text) OrElse
                Not String.IsNullOrWhiteSpace(TextBoxNotes.Text)) Then

                ' Cancelling the prompt, or a failed save after answering Yes, keeps the form
                ' open.
                If Not _AskToSave() Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub BarButtonItemAdjustmentDetails_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemAdjustmentDetails.ItemClick
        Dim sd As New frmDocInfo(EventLogItemType.Receipt, Me.ReceiptId, Nothing)
        sd.StartPosition = FormStartPosition.CenterScreen
        sd.Show(Me)
    End Sub

    ''' <summary>
    ''' The void right checked depends on whether the current user created the adjustment: own
    ''' adjustments need CanVoidOwnAdjustment and anyone else's need CanVoidOthersAdjustment. For
    ''' example, model UserId 5 with current user 5 uses the first flag.
    ''' </summary>
    Private Sub BarButtonItemVoidAdjustment_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemVoidAdjustment.ItemClick
        If _model.UserId = CurrentUser.UserID Then
            If _initializationInfo.CanVoidOwnAdjustment Then
                If _DoVoid() Then
                    Me.Close()
                End If
            Else
                InsRightsMessage()
            End If
        Else
            If _initializationInfo.CanVoidOthersAdjustment Then
                If _DoVoid() Then
                    Me.Close()
                End If
            Else
                InsRightsMessage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes only on a successful save, with edit mode turned off first so the title loses its
    ''' asterisk.
    ''' </summary>
    Private Sub ButtonSaveAndClose_Click(sender As Object, e As EventArgs) Handles ButtonSaveAndClose.Click
        _closingFromButton = True
        Dim dr = _ValidateAndSaveReceiptAdjustment()

        If dr = Windows.Forms.DialogResult.OK Then
            IsInEditMode = False
            Me.Close()
        End If

        ' Reset whatever the outcome, so a later close by other means still prompts.
        _closingFromButton = False
    End Sub

    ''' <summary>
    ''' After a successful save, starts a blank adjustment that keeps the default cash drawer and
    ''' has type and payment ids of 0. The combo boxes then select the items whose value is 0.
    ''' </summary>
    Private Sub ButtonSaveAndNew_Click(sender As Object, e As EventArgs) Handles ButtonSaveAndNew.Click
        Dim dr = _ValidateAndSaveReceiptAdjustment()

        If dr = Windows.Forms.DialogResult.OK Then
            _model = New AdjustmentReceipt()
            _model.CashDrawerId = _defaultCashDrawerId
            _model.PaymentTypeId = 0
            _model.AdjustmentTypeId = 0

            ' Depends on _initializationInfo, so it is valid only after the worker has completed.
            _SetNewReceiptDateTime()
            _SetNonLookupFieldValues()
            _SetComboboxValuesFromModel()

            Me.DatePickerAdjustmentDate.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Applies the selected type's sign to the amount box, preselects its payment type and
    ''' refreshes the information labels. During loading, only the payment-type enabling and the
    ''' labels are updated, so the stored values are left alone.
    ''' </summary>
    Private Sub ComboBoxAdjustmentTypes_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBoxAdjustmentTypes.SelectedValueChanged
        Dim adjustmentType = TryCast(ComboBoxAdjustmentTypes.SelectedItem, AdjustmentTypeComboBoxItem)

        ' Disabled first; each branch below re-enables it only when the type affects cash.
        ComboBoxPaymentTypes.Enabled = False

        If Not _isLoading Then
            If (adjustmentType IsNot Nothing) Then
                TextBoxAmount.AmountIsAlwaysNegative = adjustmentType.IsNegative
                TextBoxAmount.AmountIsAlwaysPositive = Not adjustmentType.IsNegative
                TextBoxAmount.FormatText()

                ' A cash-affecting type with a default payment type selects and unlocks that
                ' payment type. Any other type resets the payment type to index 0.
                If adjustmentType.PaymentTypeId.HasValue AndAlso adjustmentType.AffectsCash Then
                    ComboBoxPaymentTypes.SelectedValue = adjustmentType.PaymentTypeId
                    ComboBoxPaymentTypes.Enabled = True
                Else
                    ComboBoxPaymentTypes.SelectedIndex = 0
                    LabelRevenueAccount.Text = String.Empty
                End If

                TextBoxAmount.Focus()
            End If
        End If

        If (adjustmentType IsNot Nothing) Then
            If Not adjustmentType.AffectsCash Then
                ComboBoxPaymentTypes.SelectedIndex = 0
                ComboBoxPaymentTypes.Enabled = False
            ElseIf adjustmentType.AffectsCash AndAlso _isNew Then
                ComboBoxPaymentTypes.Enabled = True
            End If

            _SetInformationMessages(adjustmentType)
        End If
    End Sub

    ''' <summary>
    ''' Skips select-all while loading, so focus changes caused by binding don't highlight the text.
    ''' </summary>
    Private Sub TextEditAmount_GotFocus(sender As Object, e As EventArgs) Handles TextBoxAmount.GotFocus
        If Not _isLoading Then
            TextBoxAmount.SelectAll()
        End If
    End Sub

#Region "Background worker event handlers/helper methods"

    ''' <summary>
    ''' Any result other than initialization info leaves the combo boxes unbound and the void and
    ''' details buttons unchanged. Focus is still set and loading still ends.
    ''' </summary>
    Private Sub _FormInitializationBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        RemoveHandler _formInitializationBackgroundWorker.DoWork, AddressOf _FormInitializationBackgroundWorker_DoWork
        RemoveHandler _formInitializationBackgroundWorker.RunWorkerCompleted, AddressOf _FormInitializationBackgroundWorker_RunWorkerCompleted

        _initializationInfo = TryCast(e.Result, InitializationInfo.ReceiptAdjustmentFormInitializationInfo)

        If (_initializationInfo IsNot Nothing) Then
            Me._useLongTimeFormat = _initializationInfo.UseLongTimeFormat
            TextBoxTime.UseLongTimeFormat = Me._useLongTimeFormat

            ComboBoxCashDrawer.DataSource = _initializationInfo.CashDrawers
            ComboBoxCashDrawer.DisplayMember = "DisplayText"
            ComboBoxCashDrawer.ValueMember = "Value"

            ComboBoxPaymentTypes.DataSource = _initializationInfo.PaymentTypes
            ComboBoxPaymentTypes.DisplayMember = "DisplayText"
            ComboBoxPaymentTypes.ValueMember = "Value"

            ComboBoxAdjustmentTypes.DataSource = _initializationInfo.AdjustmentTypes
            ComboBoxAdjustmentTypes.DisplayMember = "DisplayText"
            ComboBoxAdjustmentTypes.ValueMember = "Value"

            ' Runs after all three data sources are bound, so the model's ids can match items;
            ' binding itself raises SelectedValueChanged while _isLoading is still True.
            _SetComboboxValuesFromModel()


            ' New receipts get date and time from the user's settings. An existing receipt is
            ' redrawn only in long format, because the constructor already wrote the short format.
            If _isNew Then

                _SetNewReceiptDateTime()

            ElseIf _useLongTimeFormat Then
                Me.TextBoxTime.Text = _model.ReceiptDate.Value.ToLongTimeString()
            End If

            ' Voiding is offered only for a saved receipt that is not already voided.
            BarButtonItemVoidAdjustment.Enabled = Not _isNew AndAlso Not _model.IsVoided
            BarButtonItemAdjustmentDetails.Enabled = Not _isNew
            LabelVoid.Visible = _model.IsVoided
        End If

        Me.ActiveControl = ComboBoxAdjustmentTypes

        ' Cleared last, so every change event raised during binding above is handled as loading.
        _isLoading = False
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and must not touch controls; the service result is passed back
    ''' through e.Result.
    ''' </summary>
    Private Sub _FormInitializationBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        ' This assignment happens on the worker thread, after the constructor has already filled
        ' the non-lookup fields.
        _isLoading = True

        Dim service = New Services.ReceiptService(SqlConnectionString)
        Dim userSetup = service.GetReceiptAdjustmentInitializationInfo(CurrentUser.UserID)

        e.Result = userSetup
    End Sub

#End Region


#Region "Helper Methods"

    ''' <summary>
    ''' Returns True when the form may close: the user answered No, or answered Yes and the save
    ''' returned OK. Cancel, or a failed save, returns False.
    ''' </summary>
    Private Function _AskToSave() As Boolean
        Dim result As Boolean = False

        Select Case MessageBox.Show("Would you like to save the changes to this Adjustment?",
                                    "Save changes?",
                                    MessageBoxButtons.YesNoCancel,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1)
            Case Windows.Forms.DialogResult.Yes
                If _ValidateAndSaveReceiptAdjustment() = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
            Case Windows.Forms.DialogResult.No
                result = True
            Case Windows.Forms.DialogResult.Cancel
                result = False
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Reads the payment id from SelectedValue, which may be a plain Integer or a
    ''' StandardComboBoxItem. If it is neither, the id stays 0 and the service is asked about id 0.
    ''' </summary>
    Private Function _IsReferenceIsRequiredForSelectedPaymentType() As Boolean
        Dim result As Boolean
        Dim service = New Services.ReceiptService(SqlConnectionString)
        Dim selectedPaymentId As Integer

        If TypeOf ComboBoxPaymentTypes.SelectedValue Is Integer Then
            selectedPaymentId = CInt(ComboBoxPaymentTypes.SelectedValue)
        ElseIf TypeOf ComboBoxPaymentTypes.SelectedValue Is StandardComboBoxItem Then
            selectedPaymentId = DirectCast(ComboBoxPaymentTypes.SelectedValue, StandardComboBoxItem).Value.Value
        End If

        result = service.IsReferenceRequiredForPaymentType(selectedPaymentId)

        Return result
    End Function

    ''' <summary>
    ''' Uses server time rather than the local clock. setTime False fills only the date and leaves
    ''' the time blank.
    ''' </summary>
    Private Sub _LoadNewReceiptDateTimeValues(ByVal setTime As Boolean)
        Dim serverDateAndTime = GetServerDateAndTime()

        'If the user only wants to use the long time format 
        'and we're allowed to setup the receipt time value 
        'then set it using the long time format
        If _useLongTimeFormat AndAlso setTime Then
            TextBoxTime.Text = serverDateAndTime.ToLongTimeString()
        ElseIf (Not _useLongTimeFormat) AndAlso setTime Then
            'If the user only wants to use the short time format
            'and we're allowed to setup the receipt time value
            'then set it using the short time format
            TextBoxTime.Text = serverDateAndTime.ToShortTimeString()
        ElseIf Not setTime Then
            'The user doesn't want to set the receipt time value 
            'so set it blank
            TextBoxTime.Text = String.Empty
        End If

        ' Round-tripping through the short date string drops the time of day, so the picker holds
        ' midnight of the server date.
        DatePickerAdjustmentDate.Date = CDate(serverDateAndTime.ToShortDateString())
    End Sub

    ''' <summary>
    ''' Each assignment raises the combo box's change event; setting the adjustment type before the
    ''' payment type lets the type handler run before the model's payment type is applied.
    ''' </summary>
    Private Sub _SetComboboxValuesFromModel()
        Me.ComboBoxCashDrawer.SelectedValue = _model.CashDrawerId
        Me.ComboBoxAdjustmentTypes.SelectedValue = _model.AdjustmentTypeId
        Me.ComboBoxPaymentTypes.SelectedValue = _model.PaymentTypeId
    End Sub

    ''' <summary>
    ''' The form's Enabled states are set here for every input and both save buttons.
    ''' </summary>
    Private Sub _SetControlEnabledState(ByVal isEnabled As Boolean)
        DatePickerAdjustmentDate.Enabled = isEnabled
        TextBoxTime.Enabled = isEnabled
        ComboBoxCashDrawer.Enabled = isEnabled
        ComboBoxAdjustmentTypes.Enabled = isEnabled
        ComboBoxPaymentTypes.Enabled = isEnabled
        TextBoxAmount.Enabled = isEnabled
        TextBoxReferenceNumber.Enabled = isEnabled
        TextBoxNotes.Enabled = isEnabled

        ButtonSaveAndClose.Enabled = isEnabled
        ButtonSaveAndNew.Enabled = isEnabled
    End Sub

    ''' <summary>
    ''' The receipt number, date and time are copied only for a saved receipt that has a date.
    ''' Amount, reference and memo are always copied, and FormatText applies the amount box's
    ''' formatting.
    ''' </summary>
    Private Sub _SetNonLookupFieldValues()
        If _model IsNot Nothing Then

            If _isNew = False AndAlso _model.ReceiptDate.HasValue Then
                TextBoxReceiptNumber.Text = _model.ReceiptNumber
                Me.DatePickerAdjustmentDate.Date = _model.ReceiptDate

                If _useLongTimeFormat Then
                    Me.TextBoxTime.Text = _model.ReceiptDate.Value.ToLongTimeString()
                Else
                    Me.TextBoxTime.Text = _model.ReceiptDate.Value.ToShortTimeString()
                End If
            End If

            TextBoxAmount.Text = CStr(_model.Amount)
            TextBoxAmount.FormatText()
            TextBoxReferenceNumber.Text = _model.ReferenceNumber
            TextBoxNotes.Text = _model.ReceiptMemo
        End If
    End Sub

    ''' <summary>
    ''' A missing type, or the value-0 item, clears all four labels. Otherwise a type with no
    ''' revenue account name shows a red warning instead of "name (number)".
    ''' </summary>
    Private Sub _SetInformationMessages(ByVal selectedAdjustmentType As AdjustmentTypeComboBoxItem)
        If selectedAdjustmentType Is Nothing OrElse selectedAdjustmentType.Value = 0 Then
            LabelRevenueAccount.Text = String.Empty
            LabelPositiveNegativeMessage.Text = String.Empty
            LabelAffectsCashMessage.Text = String.Empty
            LabelAdustmentTypeDescription.Text = String.Empty
        Else
            If Not String.IsNullOrWhiteSpace(selectedAdjustmentType.RevenueAccountName) Then
                LabelRevenueAccount.Text = String.Format("{0} ({1})", selectedAdjustmentType.RevenueAccountName, selectedAdjustmentType.AccountNumber)
                LabelRevenueAccount.ForeColor = Color.Black
            Else
                LabelRevenueAccount.Text = "No revenue account associated with selected adjustment type!"
                LabelRevenueAccount.ForeColor = Color.Red
            End If

            LabelPositiveNegativeMessage.Text = String.Format("This transaction will {0} your Revenue Account activity.", If(selectedAdjustmentType.IsNegative, "subtract funds from", "add funds to"))
            ' "&&" shows as a single "&" because WinForms labels treat a lone "&" as a mnemonic
            ' marker.
            LabelAffectsCashMessage.Text = String.Format("This transaction {0} affect your Payments && Refunds total.", If(selectedAdjustmentType.AffectsCash, "will", "will not"))
            LabelAdustmentTypeDescription.Text = selectedAdjustmentType.AdjustmentTypeDescription
        End If

    End Sub

    ''' <summary>
    ''' The user's settings are checked in a fixed order of priority: set on save, set on open,
    ''' leave the time blank, then clear both. The first flag that is True decides.
    ''' </summary>
    Private Sub _SetNewReceiptDateTime()
        If _initializationInfo.SetReceiptDateTimeOnSave Then
            ' Placeholder text only; _ValidateAndSaveReceiptAdjustment replaces it with server
            ' time before validation and conversion.
            Me.DatePickerAdjustmentDate.Text = "<-auto->"
            Me.TextBoxTime.Text = "<-auto->"

            Me.ComboBoxCashDrawer.Focus()
        ElseIf _initializationInfo.SetReceiptDateTimeOnOpen Then
            'Go get the date and time values and set them in the control
            _LoadNewReceiptDateTimeValues(True)

            Me.ComboBoxCashDrawer.Focus()
        ElseIf _initializationInfo.LeaveReceiptTimeBlank Then
            'Default the date to the current date and
            'leave the time value blank
            _LoadNewReceiptDateTimeValues(False)
            Me.TextBoxTime.Select()
        Else
            'Clear out the date and time values 
            'and place the focus in the date control
            Me.DatePickerAdjustmentDate.Date = Nothing
            Me.TextBoxTime.Text = String.Empty

            Me.DatePickerAdjustmentDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into _model. The date and time are joined as text and parsed, for
    ''' example the picker's short date plus "2:05 PM"; a time the current culture cannot parse
    ''' makes Convert.ToDateTime throw.
    ''' </summary>
    Private Sub _UpdateModel()
        _model.UserId = CurrentUser.UserID
        _model.Amount = CDec(TextBoxAmount.Text)
        _model.AdjustmentTypeId = CType(ComboBoxAdjustmentTypes.SelectedValue, Integer)
        _model.CashDrawerId = CType(ComboBoxCashDrawer.SelectedValue, Integer)
        _model.PaymentTypeId = CType(ComboBoxPaymentTypes.SelectedValue, Integer)
        _model.ReferenceNumber = TextBoxReferenceNumber.Text.Trim()
        _model.ReceiptMemo = TextBoxNotes.Text.Trim()

        Dim dateString = String.Format("{0} {1}", DatePickerAdjustmentDate.DateOnly.Value.ToShortDateString(), TextBoxTime.Text)

        Dim combinedAdjustmentDateAndTime = Convert.ToDateTime(dateString)
        _model.ReceiptDate = combinedAdjustmentDateAndTime
    End Sub

    ''' <summary>
    ''' Returns OK only if local validation passes, or its dialog returns OK, and the service save
    ''' also reports no issues or its dialog returns OK. The same value is assigned to the form's
    ''' DialogResult.
    ''' </summary>
    Private Function _ValidateAndSaveReceiptAdjustment() As DialogResult
        ' For an unsaved receipt under "set on save", the placeholders are replaced with server
        ' time first, so validation and parsing see a real date and time.
        If _initializationInfo.SetReceiptDateTimeOnSave AndAlso (Not _model.ReceiptId.HasValue OrElse _model.ReceiptId.Value = 0) Then
            _LoadNewReceiptDateTimeValues(True)
        End If

        Dim validationResults = _ValidateForm()
        Dim result = Windows.Forms.DialogResult.OK

        ' Issues are shown in a dialog, and its result decides whether saving goes on; only OK
        ' continues.
        If validationResults.Any Then
            Using displayValidationResultsForm = New DisplayValidationResultsForm(validationResults)
                result = displayValidationResultsForm.ShowDialog(Me)
            End Using
        End If

        If result = Windows.Forms.DialogResult.OK Then
            _UpdateModel()

            Dim service = New Services.ReceiptService(SqlConnectionString)
            ' The service returns its own list of issues, shown the same way; the receipt is not
            ' reloaded from the service here.
            validationResults = service.SaveReceiptAdjustment(_model, CurrentUser.UserID, GetMachineName())

            If validationResults.Any Then
                Using saveResultsForm = New DisplayValidationResultsForm(validationResults)
                    result = saveResultsForm.ShowDialog(Me)
                End Using
            End If
        End If

        Me.DialogResult = result

        Return result
    End Function

    ''' <summary>
    ''' Collects every problem rather than stopping at the first. A missing payment type is only a
    ''' Warning; all other checks add Errors.
    ''' </summary>
    Private Function _ValidateForm() As List(Of ValidationItem)
        Dim result = New List(Of ValidationItem)
        Dim validationMessage As String

        ' Queried before the checks run, even when no payment type is selected.
        Dim isReferenceRequired = _IsReferenceIsRequiredForSelectedPaymentType()

        If Not DatePickerAdjustmentDate.Date.HasValue Then
            validationMessage = String.Format("Receipt date is required.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        If String.IsNullOrWhiteSpace(TextBoxTime.Text) Then
            validationMessage = String.Format("Receipt time is required.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        If ComboBoxAdjustmentTypes.SelectedIndex = 0 Then
            validationMessage = String.Format("Adjustment Type is required.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        ' The service is asked about the revenue account only when the selected item has no
        ' revenue account id or an id of 0.
        If ComboBoxAdjustmentTypes.SelectedIndex <> 0 Then
            Dim selectedAdjustmentTypeItem As AdjustmentTypeComboBoxItem = CType(ComboBoxAdjustmentTypes.SelectedItem, AdjustmentTypeComboBoxItem)

            If selectedAdjustmentTypeItem.RevenueAccountId.HasValue <> True OrElse selectedAdjustmentTypeItem.RevenueAccountId.Value = 0 Then

                Dim revenueAccountIsSetUp As Boolean
                Dim service = New Services.ReceiptService(SqlConnectionString)
                revenueAccountIsSetUp = service.IsRevenueAccountSetupForAdjustmentType(CInt(ComboBoxAdjustmentTypes.SelectedValue))

                If Not revenueAccountIsSetUp Then
                    validationMessage = String.Format("There is no revenue account selected for the {0} adjustment type.", ComboBoxAdjustmentTypes.Text)
                    result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
                End If
            End If

        End If

        ' The warning applies only while the payment combo is enabled, meaning a cash-affecting
        ' type is selected.
        If ComboBoxPaymentTypes.SelectedIndex = 0 AndAlso ComboBoxPaymentTypes.Enabled Then
            validationMessage = String.Format("No Payment Type selected.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Warning, 0))
        End If

        ' Text that converts to zero, such as "0.00", counts as missing.
        If String.IsNullOrWhiteSpace(TextBoxAmount.Text) OrElse CDbl(TextBoxAmount.Text) = 0 Then
            validationMessage = String.Format("Amount is required.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        If isReferenceRequired AndAlso String.IsNullOrWhiteSpace(TextBoxReferenceNumber.Text) Then
            validationMessage = String.Format("Reference is required for payment type {0}.", ComboBoxPaymentTypes.Text)
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        If String.IsNullOrWhiteSpace(TextBoxNotes.Text) Then
            validationMessage = String.Format("Notes are required.")
            result.Add(New ValidationItem(validationMessage, ErrorSeverity.Error, 0))
        End If

        Return result
    End Function

#End Region

#Region "Additional Transactions Menu"

    ''' <summary>
    ''' Needs ReceiptId to have a value; ReceiptId.Value throws on an unsaved receipt.
    ''' </summary>
    Private Sub _VoidAdjustment(ByVal voidReason As String, ByVal transactionIds As List(Of Integer))

        Dim service = New Services.ReceiptService(SqlConnectionString)
        Dim args = New VoidAdjustmentArgs

        args.ReceiptId = Me.ReceiptId.Value

        args.TransactionIds = transactionIds
        args.UserId = CurrentUser.UserID
        args.VoidReason = voidReason
        args.Workstation = GetMachineName()

        service.VoidAdjustmentAndRelatedTransactions(args)

    End Sub

#End Region

    ''' <summary>
    ''' Requires a saved receipt; the constructor enables this button only when the receipt is not
    ''' new.
    ''' </summary>
    Private Sub BarButtonItemViewTransactions_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemViewTransactions.ItemClick
        ShowSupportReceiptDetails(_model.ReceiptId.Value, ReceiptTypes.Adjustment)
    End Sub

End Class
End Namespace
