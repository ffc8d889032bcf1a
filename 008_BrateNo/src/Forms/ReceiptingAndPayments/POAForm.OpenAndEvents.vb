' Opens a saved payment-on-account receipt into the form, switches the form into refund mode, and
' handles the form's and controls' events. OpenPOA loads, over one connection and one reused
' command, the receipt header and customer, then the non-POA charge transactions into
' _chargesDataTable and lvwCharges, then the POA payment transactions into _paymentsDataTable, and
' finally locks the form. OpenPOA sets _editMode, which Load reads to skip _InitTables,
' _LoadGroups and the current-time defaults. Load subscribes to CustomerInformationUpdated and
' Disposed unsubscribes. Checking a charge moves money between its balance and payoff columns and
' keeps _totalPayoffs in step with the available balance.
#Region "Imports"

Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports SharedTypes
Imports System.IO
Imports BrateNo.Common.Api
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Pocos.Input
Imports BrateNo.Common.Pocos.Output
Imports BrateNo.Common.Core
Imports BrateNo.Common.Events

#End Region

Namespace BrateNo.Forms.ReceiptingAndPayments
    Partial Public Class POAForm
        Inherits BratenoFormTemplate

#Region "Controls"

#End Region

#Region "Private Members"

        ''' <summary>
        ''' Set only by OpenPOA from the receipt's Void column: False for a voided receipt, True
        ''' otherwise.
        ''' </summary>
        Private _canVoid As Boolean = False
        Private _canEndorse As Boolean = False
        ''' <summary>
        ''' Holds one row per grouped charge of an opened receipt; OpenPOA fills it and then shows
        ''' each row in lvwCharges.
        ''' </summary>
        Private _chargesDataTable As New DataTable
        ''' <summary>
        ''' Holds the receipt's POA payment transactions, one row each, in TransactionID order.
        ''' </summary>
        Private _paymentsDataTable As New DataTable
        Private _poaDataTable As New DataTable
        Private _voidMemo As String = ""
        ''' <summary>
        ''' Text entries describing payments added or removed since the receipt was opened; OpenPOA
        ''' clears both, and btnDelete_Click appends entries such as the formatted amount followed
        ''' by the payment type.
        ''' </summary>
        Private _addedPayments As New List(Of String)
        Private _removedPayments As New List(Of String)
        ''' <summary>
        ''' Saves and restores the comboGroups state through the per-user option
        ''' "customer_poa_state".
        ''' </summary>
        Private _controlStateSerialization As New ControlStateSerialization

#End Region


#Region "Constructor"

        Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Updates both the CashDrawerId property and the combo box so the stored drawer and the
        ''' shown one agree.
        ''' </summary>
        Public Sub ChangeCashDrawer(drawerId As Integer)
            CashDrawerId = drawerId
            cboCashDrawers.SelectedValue = drawerId
        End Sub

        ''' <summary>
        ''' Starts a new receipt, then reuses the same form as a refund: the charges list and its
        ''' links are hidden, and the notes box takes over their space.
        ''' </summary>
        Public Sub NewRefund()
            _StartNewPOA()
            lblPOANumber.Text = "Refund Number:"
            gbPayments.Text = "Refund"
            lblPaymentType.Text = "Refund Type:"
            lblNotes.Location = lblCharges.Location
            lblNotes.Anchor = System.Windows.Forms.AnchorStyles.Top Or AnchorStyles.Left
            lblCharges.Visible = False

            ' The new notes bounds run from the top of the charges list down to the notes box's
            ' old bottom edge, at the list's width, so the notes box fills the freed area and
            ' grows with the form through its four anchors.
            Dim bounds As Rectangle = New Rectangle
            bounds.X = lvwCharges.Left
            bounds.Y = lvwCharges.Top
            bounds.Width = lvwCharges.Width
            bounds.Height = txtNotes.Bottom - lvwCharges.Top
            txtNotes.Location = bounds.Location
            txtNotes.Size = bounds.Size
            txtNotes.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

            lvwCharges.Visible = False
            linkAutoPay.Visible = False
            linkClearSelection.Visible = False

            ' Set after the layout changes; the captions below rename the form, menu and toolbar
            ' buttons from POA to ROA.
            _refundMode = True
            Text = "Refund on Account"
            mnuPOA.Caption = "Refund On A&ccount"
            tbbPrintPOA.Caption = "Print ROA"
            tbbViewDetails.Caption = "ROA Details"
            tbbVoidPOA.Caption = "Void ROA"
        End Sub

        ''' <summary>
        ''' Loads an existing receipt by ID for viewing. The three queries run in order and each
        ''' reader is closed before the command is reused, because the per-document lookups need the
        ''' same command while the charge rows are already held in _chargesDataTable.
        ''' </summary>
        Public Sub OpenPOA(receiptIdParam As Integer)

            Dim custInfo As EnumsAndStructs.CustomerInfo
            Dim con As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim poaReader As OleDbDataReader = Nothing
            Dim SQL As String

            ' Resets the added/removed payment logs so entries refer only to this opened receipt.
            _addedPayments.Clear()
            _removedPayments.Clear()

            ' The support transactions view is enabled only for the user whose UserID is 1.
            BarButtonItemViewTransactions.Enabled = CurrentUser.UserID = 1

            ReceiptId = receiptIdParam
            ' Marks the form as editing an existing receipt; Load and btnDelete_Click branch on
            ' this flag.
            _editMode = True
            _InitTables()

            Try
            con.ConnectionString = DBConStr
            con.Open()

            '------ Load POA Record ------
            SQL = "SELECT * FROM Receipts JOIN Customers on Receipts.CustomerID = Customers.CustomerID " &
                "WHERE ReceiptID = " & ReceiptId
            ' ReceiptId is joined into the SQL text as a number; only the first matching row is
            ' read.
            cmd.Connection = con
            cmd.CommandText = SQL
            poaReader = cmd.ExecuteReader

            ' Records when the receipt was opened; Load resets this again if it runs afterwards.
            _poaOpened = Now
            ' If no row matches, the header fields keep their existing values and the charge and
            ' payment queries below still run.
            If poaReader.Read Then

                ' Concatenating with "" turns a DBNull column into an empty string, so Val yields
                ' 0 instead of failing.
                _cashDrawerId = Val(poaReader("CashDrawerID") & "")
                cboCashDrawers.SelectedValue = _cashDrawerId
                CashDrawerId = _cashDrawerId
                txtPOANum.Text = poaReader("ReceiptNumber")
                PoaDatePicker.Date = DateValue(poaReader("ReceiptDateTime"))
                ' The per-application option picks the long or short time format; Load uses the
                ' same rule for new receipts.
                If AppOptions.GetOption("use_long_time_format") = "yes" Then
                    txtPOATime.Text = TimeValue(poaReader("ReceiptDateTime")).ToLongTimeString
                Else
                    txtPOATime.Text = TimeValue(poaReader("ReceiptDateTime")).ToShortTimeString
                End If
                ' Keeps the stored date/time and, below, the customer name in _originalPoa as the
                ' receipt's starting values.
                If IsDate(poaReader("ReceiptDateTime")) Then _originalPoa.ReceiptDateTime = poaReader("ReceiptDateTime")
                txtNotes.Text = poaReader("Memo").ToString
                _userId = Val(poaReader("UserID") & "")

                custInfo = New EnumsAndStructs.CustomerInfo
                custInfo.Name = poaReader("CustomerName") & ""
                custInfo.Address1 = poaReader("CustomerAdd1") & ""
                custInfo.Address2 = poaReader("CustomerAdd2") & ""
                custInfo.City = poaReader("CustomerCity") & ""
                custInfo.State = poaReader("CustomerState") & ""
                custInfo.Zip = poaReader("CustomerZip") & ""
                custInfo.Email = poaReader("EMail") & ""


                cboCustomer.Text = custInfo.Name
                txtAddress1.Text = custInfo.Address1
                txtAddress2.Text = custInfo.Address2
                txtCity.Text = custInfo.City
                txtState.Text = custInfo.State
                txtZip.Text = custInfo.Zip
                txtEmail.Text = custInfo.Email
                _originalPoa.CustomerName = cboCustomer.Text

                _selectedCustomerId = poaReader("CustomerID")

                ' Emailing is allowed only when the customer has a non-blank email address.
                tbbEmailPOA.Enabled = Not String.IsNullOrWhiteSpace(txtEmail.Text)

                ' Payment types are loaded before the void check; a voided receipt disables the
                ' void button and shows the void label.
                _LoadPaymentTypes()
                If poaReader("Void") = SQL_TRUE Then
                    btnVoid.Enabled = False
                    lblVoid.Visible = True
                    _canVoid = False
                    _canEndorse = False
                Else
                    lblVoid.Visible = False
                    _canVoid = True
                    _canEndorse = True
                End If

            End If
            poaReader.Close()

            '------ Add Charges to grid ------

            SQL = "SELECT Receipts.ReceiptDateTime, Receipts.ReceiptNumber, Transactions.TransactionType, " &
                "Transactions.ReceiptItemID, Transactions.DocumentID, SUM(Transactions.Amount) AS Amount, " &
                "SUM(ReceiptItems.ChargeTotal) AS ChargeTotal " &
                "FROM (Receipts " &
                "INNER JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID) " &
                "INNER JOIN Transactions ON Transactions.ReceiptItemID = ReceiptItems.ReceiptItemID " &
                "WHERE Transactions.ReceiptID = " & ReceiptId & " AND Transactions.TransactionType " &
                "<> 'POA' GROUP BY Receipts.ReceiptDateTime, Receipts.ReceiptNumber, Transactions.TransactionType, " &
                "Transactions.ReceiptItemID, Transactions.DocumentID"

            ' Groups the receipt's transactions, excluding POA ones, by receipt item, document and
            ' type and sums their amounts; for example, two transactions of 10 and 15 on the same
            ' item and document become one row with Amount 25.
            cmd.CommandText = SQL
            poaReader = cmd.ExecuteReader

            Dim item As ListViewItem
            Dim row As DataRow
            Dim doc As DataRow

            While poaReader.Read

                doc = _chargesDataTable.NewRow
                ' Pads the receipt number to eight digits, so 123 becomes "00000123".
                doc("ReceiptNumber") = poaReader("ReceiptNumber").ToString.PadLeft(8, "0")
                doc("ReceiptItemID") = Val(poaReader("ReceiptItemID") & "")
                ' Stored as a short-date string, which the date comparers sort when column 0 is
                ' clicked.
                doc("ReceiptDateTime") = Format(poaReader("ReceiptDateTime"), "Short Date")
                doc("DocumentID") = Val(poaReader("DocumentID") & "")
                doc("DocNumber") = ""
                doc("Description") = poaReader("TransactionType")
                ' DocNumber starts empty and is filled in the second pass; ItemID is always 0 for
                ' opened receipts.
                doc("ItemID") = 0
                doc("ItemBalance") = poaReader("Amount")
                _chargesDataTable.Rows.Add(doc)

            End While
            poaReader.Close()


            ' Second pass over the held rows: each document-linked charge takes its primary
            ' instrument's name as its description and its document number.
            For Each doc In _chargesDataTable.Rows
                If doc("DocumentID") > 0 Then

                    'Get Instrument Type
                    SQL = "SELECT Documents.DocNumber, Instruments.Name AS Instrument " & _
                        "FROM (Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID) " & _
                        "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                        "AND DocInstruments.IsPrimary = <TRUE /> " & _
                        "WHERE Documents.DocID = " & doc("DocumentID")

                    ' Only this query goes through SQLCompat, and it contains the <TRUE />
                    ' placeholder for the IsPrimary test.
                    cmd.CommandText = SQLCompat(SQL)
                    poaReader = cmd.ExecuteReader

                    ' When no primary instrument matches, the description stays the transaction
                    ' type and DocNumber stays empty.
                    If poaReader.Read Then
                        doc("Description") = poaReader("Instrument")
                        doc("DocNumber") = poaReader("DocNumber")
                    End If
                    poaReader.Close()

                Else
                    ' A DocumentID of 0, including one read from a null column, shows "None" as
                    ' the document number.
                    doc("DocNumber") = "None"
                End If

                'Add row to list view
                item = lvwCharges.Items.Add(doc("ReceiptDateTime"))
                item.SubItems.Add(doc("ReceiptNumber"))
                item.SubItems.Add(doc("DocNumber"))
                item.SubItems.Add(doc("Description"))
                ' Columns 4 and 5 show "-" and column 6 shows the summed amount as currency;
                ' lvwCharges_ItemCheck reads columns 5 and 6 as amounts.
                item.SubItems.Add("-")
                item.SubItems.Add("-")
                item.SubItems.Add(Format(doc("ItemBalance"), "Currency"))

            Next

            '------ Add Payments to grid & refund items ------
            SQL = "SELECT * FROM Transactions WHERE ReceiptID = " & ReceiptId & " AND TransactionType = 'POA' ORDER BY TransactionID"

            cmd.CommandText = SQL
            poaReader = cmd.ExecuteReader

            While poaReader.Read

                row = _paymentsDataTable.NewRow
                row("PaymentTypeID") = "1" 'will be looked up later
                row("PaymentType") = poaReader("PaymentType") & ""
                ' Amount and reference are stored as text; a null column becomes an empty string.
                row("Amount") = poaReader("Amount") & ""
                row("Reference") = poaReader("PaymentReference") & ""
                _paymentsDataTable.Rows.Add(row)

            End While
            poaReader.Close()

            ' Locks the form once everything is loaded; tbbUnlock is shown only after the whole
            ' block succeeds, because an exception skips that line after Finally runs.
            _SetLockedState(True)

            Me._SetFormCaption(True)
            Finally
            ' Runs whether or not a query fails, so the connection is closed and released on every
            ' path; the reader may already be closed, and closing it again does nothing.
            If poaReader IsNot Nothing Then poaReader.Close()
            cmd.Dispose()
            con.Close()
            con.Dispose()
            End Try

            tbbUnlock.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        End Sub

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Shows the support transaction details for the current ReceiptId as an ROA receipt type.
        ''' </summary>
        Private Sub BarButtonItemViewTransactions_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemViewTransactions.ItemClick
            ShowSupportReceiptDetails(ReceiptId, BrateNo.Common.Enums.ReceiptTypes.ROA)
        End Sub

        Private Sub POAForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
            _UpdateToolbar()
        End Sub

        ''' <summary>
        ''' Removes the handler that Load subscribed, so the event aggregator no longer calls into a
        ''' disposed form.
        ''' </summary>
        Private Sub POAForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of CustomerInformationUpdated)().Unsubscribe(AddressOf _HandleCustomerInformationUpdated)

        End Sub

        ''' <summary>
        ''' On a Windows shutdown the save prompt is skipped; otherwise unsaved changes ask to save,
        ''' and a negative answer cancels the close.
        ''' </summary>
        Private Sub POAForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

            If e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown Then
                If _isDirty Then
                    If Not _AskToSave() Then e.Cancel = True
                End If
            End If

            ' The list view's column settings are saved even when the close is cancelled, but the
            ' check-in runs only when the form really closes.
            SaveListViewSettings(lvwCharges, "POACharges")
            If Not e.Cancel Then _CheckIn(False)

        End Sub

        Private Sub POAForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

            ' Ctrl+R prints the current receipt.
            If e.Control And e.KeyCode = Keys.R Then PrintPOA(ReceiptId)

        End Sub

        ''' <summary>
        ''' For a new receipt, the tables, groups and the server's current date and time are set up;
        ''' an opened receipt keeps what OpenPOA loaded.
        ''' </summary>
        Private Sub POAForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            Dim poaToolTip As ToolTip
            Dim defPrintPOA As Boolean
            Dim controlState As String

            If Not _editMode Then
                _InitTables()
                _LoadGroups()
                If AppOptions.GetOption("use_long_time_format") = "yes" Then
                    txtPOATime.Text = GetServerDateAndTime.ToLongTimeString
                Else
                    txtPOATime.Text = GetServerDateAndTime.ToShortTimeString
                End If
                ' Parsing the server's short-date string back into a date drops the time part.
                PoaDatePicker.Date = CDate(GetServerDateAndTime.ToShortDateString)
            End If

            _LoadCustomers()
            _LoadCashDrawers()

            ' comboGroups must be registered before SetState so that its saved selection is
            ' restored; changing that selection can reload customers through
            ' comboGroups_SelectedIndexChanged.
            _controlStateSerialization.AddControl(comboGroups)

            controlState = AppOptions.GetOptionByUser("customer_poa_state", CurrentUser.UserID)

            ' An empty saved state leaves comboGroups as it was loaded.
            If Not (controlState = "") Then
                _controlStateSerialization.SetState(controlState)
            End If

            LoadListViewSettings(lvwCharges, "POACharges")
            hpMain.HelpNamespace = Path.Combine(Application.StartupPath, "brateno.chm")
            _SetFormCaption(False)
            ' Cleared after all loading so the form starts with no unsaved changes.
            _isDirty = False
            _poaOpened = Now

            poaToolTip = New ToolTip
            poaToolTip.SetToolTip(CheckBoxSendEmail, "Send Email")

            ' The print-on-new default is a per-workstation option set to "yes" or not.
            defPrintPOA = AppOptions.GetOptionByWorkstation("print_poa_onnew") = "yes"

            ' New receipts may print automatically; opened receipts can neither print nor email on
            ' save.
            If Not _editMode Then
                CheckBoxPrintReceipt.Enabled = True
                CheckBoxPrintReceipt.Checked = defPrintPOA
            Else
                CheckBoxPrintReceipt.Enabled = False
                CheckBoxSendEmail.Enabled = False
                CheckBoxPrintReceipt.Checked = False
                CheckBoxSendEmail.Checked = False
            End If

            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of CustomerInformationUpdated)().Subscribe(AddressOf _HandleCustomerInformationUpdated)

            ' Processes pending window messages before the form finishes loading.
            Application.DoEvents()

        End Sub


        Private Sub comboGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboGroups.SelectedIndexChanged
            _LoadCustomers()
        End Sub

        Private Sub cboPaymentType_ValueChanged(sender As Object, e As EventArgs) Handles cboPaymentType.ValueChanged
            _LookupPaymentType()
        End Sub

        ''' <summary>
        ''' lvwCharges.Tag holds the last sorted column. Clicking the same column while an ascending
        ''' sorter is active flips it to descending; any other click sorts ascending. For example,
        ''' clicking column 2 twice gives ascending then descending, and a third click gives
        ''' ascending again. Column 0 uses the date comparers.
        ''' </summary>
        Private Sub lvwCharges_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwCharges.ColumnClick

            Dim sortOrder As Boolean = True
            Dim col As Integer

            'Sort ascending by default
            col = Val(lvwCharges.Tag)

            ' Columns 4 and up are never sorted; this returns before SuspendLayout, so layout is
            ' never left suspended.
            If e.Column > 3 Then Exit Sub 'don't sort payments

            lvwCharges.SuspendLayout()

            If col = e.Column Then
                If TypeOf lvwCharges.ListViewItemSorter Is CustomListViewItemComparer Or TypeOf lvwCharges.ListViewItemSorter Is ListViewItemComparerDate Then
                    sortOrder = False
                End If
            End If

            ' Every header icon is reset to "blank" so only the sorted column shows "up" or
            ' "down".
            For Each column As ColumnHeader In lvwCharges.Columns
                column.ImageKey = "blank"
            Next

            Select Case e.Column
                Case 0
                    If sortOrder Then
                        lvwCharges.ListViewItemSorter = New ListViewItemComparerDate(e.Column)
                        lvwCharges.Columns(e.Column).ImageKey = "up"
                    Else
                        lvwCharges.ListViewItemSorter = New ListViewItemComparerDateDesc(e.Column)
                        lvwCharges.Columns(e.Column).ImageKey = "down"
                    End If
                Case Else
                    If sortOrder Then
                        lvwCharges.ListViewItemSorter = New CustomListViewItemComparer(e.Column)
                        lvwCharges.Columns(e.Column).ImageKey = "up"
                    Else
                        lvwCharges.ListViewItemSorter = New ListViewItemComparerDesc(e.Column)
                        lvwCharges.Columns(e.Column).ImageKey = "down"
                    End If
            End Select

            lvwCharges.Tag = e.Column

            'Sort the list.
            lvwCharges.Sort()
            lvwCharges.ResumeLayout()

        End Sub

        ''' <summary>
        ''' Pays off a checked charge from the available balance (_poaBalance plus _totalPayments
        ''' minus _totalPayoffs). For example, with 60 available, a charge of 100 pays 60, leaves 40
        ''' and shows as indeterminate; with 150 available it pays 100, leaves 0 and stays checked;
        ''' with 0 available the check is refused.
        ''' </summary>
        Private Sub lvwCharges_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwCharges.ItemCheck

            Dim item As ListViewItem = lvwCharges.Items(e.Index)
            ' Math.Abs treats a negative balance as the amount to pay off.
            Dim itemAmount As Decimal = Math.Abs(CType(item.SubItems(5).Text, Decimal))
            Dim oldPayoff As Decimal = CType(item.SubItems(6).Text, Decimal)
            Dim payOffAmount As Decimal
            Dim poaBalance As Decimal = _poaBalance + _totalPayments - _totalPayoffs

            If e.NewValue = CheckState.Checked Then
                If itemAmount <= poaBalance Then
                    'pay off entire item & update grid
                    payOffAmount = itemAmount
                    item.SubItems(6).Text = Format(payOffAmount, "Currency")
                    item.SubItems(5).Text = Format(itemAmount - payOffAmount, "Currency")
                    _totalPayoffs += payOffAmount
                Else
                    'pay off as much as possible
                    If poaBalance > 0D Then
                        payOffAmount = poaBalance
                        item.SubItems(6).Text = Format(payOffAmount, "Currency")
                        item.SubItems(5).Text = Format(itemAmount - payOffAmount, "Currency")
                        _totalPayoffs += payOffAmount
                        e.NewValue = CheckState.Indeterminate
                    Else
                        e.NewValue = CheckState.Unchecked
                    End If
                End If

            ElseIf e.NewValue = CheckState.Unchecked Then
                ' Unchecking a charge returns its payoff to its balance and to the available
                ' total; with no payoff, nothing changes.
                If oldPayoff > 0D Then
                    _totalPayoffs -= oldPayoff
                    item.SubItems(6).Text = Format(0, "Currency")
                    item.SubItems(5).Text = Format(itemAmount + oldPayoff, "Currency")
                    item.Checked = False
                    _RefreshSelectedChargeTotals()
                End If
            End If

            ' Every check event marks the form dirty and recalculates the balances, even when no
            ' amount moved.
            _isDirty = True
            _CalcRealTimeBalances()

        End Sub

        Private Sub txtReference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReference.KeyDown
            ' Enter adds the payment, and Handled stops the key from being processed further.
            If e.KeyCode = Keys.Enter Then
                _AddPayment()
                e.Handled = True
            End If
        End Sub

        Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
            If e.KeyCode = Keys.Enter Then
                _AddPayment()
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Deletes the active payment row without a prompt and logs its amount and type in
        ''' _removedPayments. Payments and payoffs are recalculated only for a new receipt, while
        ''' the payment controls, the dirty flag and _originalPoa.PaymentDeleted are updated in both
        ''' cases.
        ''' </summary>
        Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
            Dim row As UltraGridRow, amount As Decimal
            row = ugPayments.ActiveRow
            If Not row Is Nothing Then
                amount = Decimal.Parse(row.Cells("Amount").Value)
                ' Logged as, for example, "$25.00 Cash", using the current culture's currency
                ' format.
                _removedPayments.Add(amount.ToString("C2") & " " & row.Cells("PaymentType").Value)
                row.Delete(False)
                If Not _editMode Then
                    _CalcTotalPayments()
                    _DoAutoPayoff()
                End If
                _UpdatePaymentControls()
                _isDirty = True
                _originalPoa.PaymentDeleted = True
            End If
        End Sub

        Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
            _AddPayment()
        End Sub

        Private Sub linkAutoPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkAutoPay.LinkClicked
            _DoAutoPayoff()
        End Sub

        Private Sub linkClearSelection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkClearSelection.LinkClicked
            _ClearPayments()
        End Sub

        Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
            _SelectCustomer()
        End Sub

        ''' <summary>
        ''' Enter selects the typed customer and moves focus to the amount box for entering a
        ''' payment.
        ''' </summary>
        Private Sub cboCustomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCustomer.KeyDown
            If e.KeyCode = Keys.Enter Then
                _SelectCustomer()
                txtAmount.Focus()
            End If
        End Sub

        ''' <summary>
        ''' Activating a different payment row refreshes the payment controls so they match it.
        ''' </summary>
        Private Sub ugPayments_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugPayments.AfterRowActivate
            _UpdatePaymentControls()
        End Sub

#End Region

    End Class

End Namespace
