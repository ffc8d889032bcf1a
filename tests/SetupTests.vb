Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The setup windows of the Setup menu: a record saved through its edit dialog's OK is listed by
''' its list window, on a fresh database. The forms need a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class SetupTests

    ''' <summary>
    ''' Searches the whole control tree, since the True argument recurses into child containers.
    ''' Single throws when the name matches no control or more than one, so a renamed or duplicated
    ''' control fails the test here rather than the test acting on the wrong one. The cast throws if
    ''' the control found is not a T.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Fills the dialog's text boxes and presses its OK button as the user would.</summary>
    Private Shared Sub SaveThrough(ByVal dialog As Form, ByVal okButton As String, ParamArray fields As String())
        ' Show is non-modal, so this returns at once. It creates the form's handle and raises
        ' Load, so controls that Load fills are ready before any field is typed.
        dialog.Show()
        ' fields is read as name/value pairs, so its length must be even. With "TextBoxName",
        ' "Fargo" the loop runs once with i = 0 and sets the box named fields(0) to fields(1). An
        ' odd count makes fields(i + 1) throw IndexOutOfRangeException.
        For i = 0 To fields.Length - 1 Step 2
            Find(Of TextBox)(dialog, fields(i)).Text = fields(i + 1)
        Next
        ' PerformClick runs the OK handler synchronously, so the save is done or refused before
        ' the next line. Any window that handler opens modally must already have a WhenShown or
        ' AnswerMessageBox timer running, or this call never returns.
        Find(Of Button)(dialog, okButton).PerformClick()
        ' Ends the non-modal display whatever the click did. The caller's Using block still
        ' disposes the form.
        dialog.Close()
    End Sub

    ''' <summary>
    ''' Acts on the first visible window of type T (of that title, when one is given) once it shows
    ''' (a dialog shown modally holds the test); disposing what this returns stops the wait.
    ''' </summary>
    Friend Shared Function WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal text As String = Nothing) As Timer
        ' A Windows Forms Timer ticks on the UI thread through the message loop. It therefore
        ' fires only while something pumps messages, such as ShowDialog, a message box or
        ' DoEvents, which is exactly when the test thread is held.
        Dim wait As New Timer With {.Interval = 50}
        AddHandler wait.Tick, Sub()
                                  ' The Visible test skips forms that exist but are not yet shown
                                  ' or have been hidden. A text of Nothing matches any title,
                                  ' otherwise the title must match exactly.
                                  Dim shown = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (text Is Nothing OrElse f.Text = text))
                                  If shown Is Nothing Then Return
                                  ' The timer stops before act runs, so the action runs once only.
                                  ' Without this, act opening its own modal window would keep
                                  ' pumping ticks that find the same form again.
                                  wait.Stop()
                                  act(shown)
                              End Sub
        wait.Start()
        ' The timer is returned so a Using block can dispose it. That stops the polling when the
        ' window never appeared, and a window opened later in the test or in a following test is
        ' then not acted on.
        Return wait
    End Function

    ''' <summary>Presses the button of the next message box as the user would, and keeps its caption in <paramref name="captions"/>.</summary>
    Private Shared Function AnswerMessageBox(ByVal captions As List(Of String)) As Timer
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    ' A box is recognised by its form type's name containing
                                    ' "MessageBox", not by title, so whichever such box opens
                                    ' first is answered.
                                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                                    If box Is Nothing Then Return
                                    answer.Stop()
                                    ' The caption is stored before the click because the click
                                    ' closes the box. The first button in Controls order is
                                    ' pressed, whatever its label.
                                    captions.Add(box.Text)
                                    box.Controls.OfType(Of Button)().First().PerformClick()
                                End Sub
        answer.Start()
        Return answer
    End Function

    ''' <summary>The list once the dialog's background load has bound it (20 seconds at most).</summary>
    Private Shared Function Loaded(ByVal list As ComboBox) As ComboBox
        ' Polls for at most 20 seconds. DoEvents keeps the message loop running so that the form's
        ' background load can finish and bind the list. On timeout the list is returned still
        ' unbound, and the caller's SelectedValue or assertion fails instead of the test hanging.
        Dim waited = Stopwatch.StartNew()
        While list.DataSource Is Nothing AndAlso waited.Elapsed.TotalSeconds < 20
            Application.DoEvents()
        End While
        Return list
    End Function

    ''' <summary>
    ''' Looks one level deep only: it searches the direct drop-down items of every top-level menu,
    ''' so items in nested submenus are not found. Text must match exactly, including "&amp;&amp;"
    ''' for a literal ampersand. Single throws on no match or several matches.
    ''' </summary>
    Friend Shared Function MenuItem(ByVal main As BrateNo.frmMain, ByVal text As String) As ToolStripMenuItem
        Return main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).Single(Function(i) i.Text = text)
    End Function

    ''' <summary>
    ''' DataSource is cast to the non-generic IEnumerable, so this works for whatever list type the
    ''' form binds. If the grid is still unbound, the cast gives Nothing and Cast throws
    ''' ArgumentNullException, which is why some tests wait for DataSource first.
    ''' </summary>
    Private Shared Function Listed(ByVal list As Form, ByVal grid As String) As IEnumerable(Of Object)
        Return CType(Find(Of DevExpress.XtraGrid.GridControl)(list, grid).DataSource, IEnumerable).Cast(Of Object)()
    End Function

    <Fact>
    Public Sub PaymentTypeSavedByItsEditorIsListed()
        SelectFreshDatabase()

        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditPaymentType(True, New BrateNo.Common.POCO.PaymentType())
            ' The title confirms that the True first argument opened the editor for adding.
            Assert.Equal("Add Payment Type", editor.Text)
            Find(Of CheckBox)(editor, "CheckBoxReferenceRequired").Checked = True
            ' The name is typed with a leading and a trailing space. The lookup below searches for
            ' "Money Order", so the save must store it trimmed.
            SaveThrough(editor, "ButtonOK", "TextBoxName", " Money Order ", "TextBoxReference", "MO #")
        End Using

        ' The list form is never shown, so its grid must already be bound by construction alone
        ' for Listed to read it.
        Using list As New BrateNo.Forms.ReceiptingAndPayments.PaymentTypesList
            ' Single with a predicate fails if the save produced no row or a duplicate.
            Dim saved = Listed(list, "GridControlPaymentTypes").Cast(Of BrateNo.Common.POCO.PaymentType).Single(Function(p) p.Name = "Money Order")
            Assert.Equal("MO #", saved.Reference)
            Assert.True(saved.ReferenceRequired)
        End Using
    End Sub

    <Fact>
    Public Sub CashDrawerSavedByItsEditorIsListed()
        SelectFreshDatabase()

        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditCashDrawer(True, New BrateNo.Common.POCO.CashDrawer())
            Find(Of CheckBox)(editor, "CheckboxActive").Checked = True
            ' The active box is ticked before SaveThrough shows the form, so Load must leave that
            ' value in place.
            SaveThrough(editor, "ButtonOK", "TextBoxName", "Front Counter", "TextBoxWorkstation", "REC-01")
        End Using

        Using list As New BrateNo.Forms.ReceiptingAndPayments.CashDrawerList
            Dim saved = Listed(list, "GridControlCashDrawers").Cast(Of BrateNo.Common.POCO.CashDrawer).Single(Function(d) d.Name = "Front Counter")
            Assert.Equal("REC-01", saved.Workstation)
        End Using
    End Sub

    <Fact>
    Public Sub AccountGroupSavedByItsEditorIsListedWithItsAccount()
        SelectFreshDatabase()
        Using command = modMain.SharedConnection.CreateCommand()
            ' Account 3 is inserted directly so the editor's revenue-account list offers it to
            ' tick. Its ID is what the service read below must return.
            command.CommandText = "INSERT INTO Accounts (AccountID, Name, AccountNumber, Active, SortOrder, AccountType) VALUES (3, 'Recording Fees', '100-300', 1, 1, 1)"
            command.ExecuteNonQuery()
        End Using

        Using editor As New BrateNo.Forms.Customers.EditAccountGroupForm(True, New BrateNo.Common.POCO.AccountGroup())
            ' Single requires exactly one listed account named "Recording Fees". Checking the item
            ' is what the save reads to link the account.
            Find(Of ListView)(editor, "ListViewRevenueAccounts").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Recording Fees").Checked = True
            ' The sort order is typed as the text "5" and must come back as the integer 5.
            Find(Of DevExpress.XtraEditors.TextEdit)(editor, "TextEditSortOrder").Text = "5"
            SaveThrough(editor, "ButtonOK", "TextBoxDescription", "County fees", "TextBoxReportName", "COUNTY")
        End Using

        Using list As New BrateNo.Forms.Customers.AccountGroupsList
            ' Single without a predicate: on the fresh database this one saved group must be the
            ' only group listed.
            Dim saved = Listed(list, "GridControlAccountGroups").Cast(Of BrateNo.Common.Entities.AccountGroupEntity).Single()
            Assert.Equal({"County fees", "COUNTY"}, {saved.Description, saved.ReportName})
            Assert.Equal(5, saved.Sort)
            ' The linked accounts are read through a separate service call by the saved Id. Single
            ' requires exactly one link, and it must be account 3.
            Assert.Equal(3, New BrateNo.Services.AccountService(modMain.SqlConnectionString).GetAccountGroup(saved.Id).AssociatedRevenueAccounts.Single().AccountId)
        End Using
    End Sub

    <Fact>
    Public Sub AdjustmentTypeSavedByItsEditorIsListedWithTheRevenueAccountMadeInItsEditorAndItsSign()
        SelectFreshDatabase()
        ' The revenue account is made through its own editor rather than by SQL, so the adjustment
        ' editor sees an account saved the way the program saves one. Active is set on the new
        ' object before the form loads.
        Using editor As New BrateNo.Forms.Customers.EditAccountDetails(True, New BrateNo.Common.POCO.Account With {.Active = True})
            Find(Of ComboBox)(editor, "ComboBoxAccountType").SelectedIndex = 0
            Find(Of DevExpress.XtraEditors.TextEdit)(editor, "TextEditSortOrder").Text = "4"
            SaveThrough(editor, "ButtonOk", "TextBoxAccountName", "Returned Checks", "TextBoxAccountNumber", "100-400")
        End Using
        ' The database assigns the new account's ID, so it is read back by name and sort order for
        ' selecting in the next editor and for the assertion.
        Dim accountId = CInt(TestDatabase.Scalar("SELECT AccountID FROM Accounts WHERE Name = 'Returned Checks' AND SortOrder = 4"))

        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditAdjustmentType(True, New BrateNo.Common.POCO.ReceiptAdjustmentType())
            ' Shown before the lookup so Load starts the background load that Loaded waits on.
            editor.Show()
            Dim accounts = Loaded(Find(Of ComboBox)(editor, "ComboBoxRevenueAccounts"))
            ' Setting SelectedValue has effect only once the combo has a DataSource, which is why
            ' Loaded comes first.
            accounts.SelectedValue = accountId
            ' The negative sign and the no-cash option are picked through their radio buttons and
            ' come back as "Negative" and AffectsCash False.
            Find(Of RadioButton)(editor, "RadioButtonNegative").Checked = True
            Find(Of RadioButton)(editor, "RadioButtonAffectsCashFalse").Checked = True
            SaveThrough(editor, "ButtonOk", "TextBoxName", "NSF", "TextBoxDescription", "Returned check")
        End Using

        Using list As New BrateNo.Forms.ReceiptingAndPayments.AdjustmentTypesList
            Dim saved = Listed(list, "GridControlAdjustmentTypes").Cast(Of BrateNo.Common.POCO.ReceiptAdjustmentType).Single(Function(a) a.Name = "NSF")
            Assert.Equal(accountId, saved.RevenueAccountID)
            Assert.Equal("Negative", saved.IsNegativeText)
            Assert.False(saved.AffectsCash)
        End Using
    End Sub

    <Fact>
    Public Sub AdjustmentTypeEditorWhoseListsFailToLoadSaysSoAndCannotSave()
        SelectFreshDatabase()
        ' Dropping PaymentTypes makes the editor's list load fail. The test expects one message
        ' box titled "Adjustment Type" and a disabled OK button.
        TestDatabase.Execute("DROP TABLE PaymentTypes")
        Dim shown As New List(Of String)

        ' The answering timer shares the editor's Using block, so it is disposed with the editor
        ' and stops even if no box appeared.
        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditAdjustmentType(True, New BrateNo.Common.POCO.ReceiptAdjustmentType()), answer = AnswerMessageBox(shown)
            editor.Show()
            ' The predicate turns true once AnswerMessageBox has recorded a caption, that is,
            ' after the failure box was shown and dismissed.
            RegistrationsTests.WaitFor(Function() shown.Any())
            ' The timer stops after its first box, so this sequence holds that single caption.
            Assert.Equal({"Adjustment Type"}, shown)
            Assert.False(Find(Of Button)(editor, "ButtonOk").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DepartmentSavedByItsEditorIsListedWithItsInstruments()
        SelectFreshDatabase()
        Using command = modMain.SharedConnection.CreateCommand()
            ' Instrument 5 is inserted so its name appears in the department editor's checked
            ' list.
            command.CommandText = "INSERT INTO Instruments (InstrumentID, Name, Active) VALUES (5, 'Warranty Deed', 1)"
            command.ExecuteNonQuery()
        End Using

        Using editor As New BrateNo.Forms.OptionsHardwareSystemSetup.EditDepartment(True, 0)
            Dim instruments = Find(Of CheckedListBox)(editor, "CheckedListBoxInstruments")
            ' FindStringExact returns -1 when no item matches, and SetItemChecked then throws, so
            ' a missing instrument fails here.
            instruments.SetItemChecked(instruments.FindStringExact("Warranty Deed"), True)
            Find(Of CheckBox)(editor, "CheckBoxUseAutoNumbering").Checked = True
            ' Four name/value pairs. The format text must be stored unchanged, and "17" must come
            ' back as the number 17.
            SaveThrough(editor, "ButtonOK", "TextBoxName", "Land Records", "TextBoxCode", "LR", "TextBoxFormat", "LR-[YYYY]-", "TextBoxNextIncremental", "17")
        End Using

        Using list As New BrateNo.Forms.OptionsHardwareSystemSetup.DepartmentsList
            Dim grid = Find(Of DevExpress.XtraGrid.GridControl)(list, "GridControlDepartments")
            ' The same bounded wait as Loaded, on the grid instead: Listed throws while DataSource
            ' is still Nothing.
            Dim waited = Stopwatch.StartNew()
            While grid.DataSource Is Nothing AndAlso waited.Elapsed.TotalSeconds < 20
                Application.DoEvents()
            End While
            Dim saved = Listed(list, "GridControlDepartments").Cast(Of BrateNo.Common.POCO.DepartmentListItem).Single(Function(d) d.Name = "Land Records")
            Assert.Equal({"LR", "LR-[YYYY]-"}, {saved.Code, saved.Format})
            Assert.Equal(17, saved.NextIncremental)
            ' The linked instruments are read through the service by the listed ID. Single
            ' requires exactly one link, and it must be instrument 5.
            Dim stored = New BrateNo.Services.DepartmentService(modMain.SqlConnectionString).GetDepartment(saved.DepartmentId)
            Assert.Equal(5, stored.Instruments.Single().InstrumentId)
        End Using
    End Sub

    <Fact>
    Public Sub CustomFieldSetSavedByItsEditorIsListed()
        SelectFreshDatabase()
        Dim fieldSet As New BrateNo.Common.POCO.CustomFieldGroup
        ' The set carries one field added in code, not through the field editor. FieldCount 1
        ' below shows the field was saved along with the set. FieldType holds the enum name as
        ' text.
        fieldSet.Fields.Add(New BrateNo.Common.POCO.CustomField With {.FieldName = "Parcel Number", .FieldType = BrateNo.Common.Enums.DataTypes.Text.ToString, .MaxLength = 20, .SortOrder = 1})

        Using editor As New BrateNo.Forms.Documents.EditExtendedFieldGroupForm(True, fieldSet)
            Assert.Equal("Add Field Set", editor.Text)
            SaveThrough(editor, "ButtonOk", "TextBoxFieldSetName", "Assessor", "TextBoxTabLabel", "Parcel")
        End Using

        Using list As New BrateNo.Forms.Documents.ExtendedFieldGroupList
            ' Single without a predicate: this must be the only set listed.
            Dim saved = Listed(list, "GridControFieldGroups").Cast(Of BrateNo.Common.POCO.CustomFieldGroup).Single()
            Assert.Equal({"Assessor", "Parcel"}, {saved.GroupName, saved.TabName})
            Assert.Equal(1, saved.FieldCount)
        End Using
    End Sub

    <Fact>
    Public Sub CustomFieldWithAMaxLengthBeyondTheIntegerRangeIsRefused()
        SelectFreshDatabase()
        ' The validation window is closed as soon as it shows, so a refused save does not hold the
        ' test inside SaveThrough.
        Using editor As New BrateNo.Forms.Documents.EditExtendedFieldForm(New BrateNo.Common.POCO.CustomField, New List(Of String), New List(Of Integer), True),
              refused = WhenShown(Of BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm)(Sub(list) list.Close())
            editor.Show()
            ' SelectedValue is the enum name as text, the same form FieldType takes above.
            Find(Of ComboBox)(editor, "ComboBoxFieldType").SelectedValue = BrateNo.Common.Enums.DataTypes.Text.ToString
            ' 99999999999 exceeds Integer.MaxValue, 2147483647, so it cannot be taken as an
            ' Integer. The editor must refuse the save rather than overflow.
            SaveThrough(editor, "ButtonOk", "TextBoxFieldName", "Parcel", "TextBoxMaxLength", "99999999999", "TextBoxSortOrder", "1")
            ' A refused dialog must not report OK.
            Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub CustomerEditedThroughItsEditorKeepsItsChangesAndGroupAndShowsItsBalance()
        SelectFreshDatabase()
        ' A user must be logged in because CurrentUser.UserID is read below to build the editor's
        ' input.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' Customer 9 is a debit customer, with Debit 1 and Credit 0, and is linked to one POA
        ' receipt carrying a 40 cash transaction. Group 3 exists but is not yet linked to the
        ' customer.
        For Each statement In {"INSERT INTO Customers (CustomerID, Name, SelectionName, City, Active, Credit, Debit, [Limit]) VALUES (9, 'SMITH JOHN', 'SMITH JOHN', 'Minot', 1, 0, 1, 0)",
                               "INSERT INTO Groups (GroupID, Name) VALUES (3, 'Title Companies')",
                               "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (50, '50', 9, 'POA', 0, '2020-01-02 00:00:00')",
                               "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (50, 40, 'POA', 'Cash', 50, 0)"}
            ' Each statement runs as its own command on the shared connection.
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next

        ' What the customer list hands the editor for the customer double-clicked.
        Dim service As New BrateNo.Services.CustomerService(modMain.SqlConnectionString)
        Dim listInfo = service.GetCustomerListInitializationInfo(modMain.CurrentUser.UserID)
        Dim info = listInfo.EditCustomerInitializationInfo
        info.IsNew = False
        ' The customer object comes from the same list data the window shows, not from a separate
        ' read.
        info.Customer = listInfo.Customers.Single(Function(c) c.CustomerId = 9)
        ' The balance is computed as of Now, so the receipt inserted above counts toward it.
        info.CustomerBalance = service.GetCustomerBalance(9, Now)
        ' The Debit 1, Credit 0 flags must read back as the "Debit" type.
        Assert.Equal("Debit", info.Customer.CustomerType)

        Using editor As New BrateNo.Forms.Customers.EditCustomer(info)
            editor.Show()
            ' FormatCurrency follows the current culture, so the expected text is built the same
            ' way instead of being written as a literal.
            Assert.Equal(FormatCurrency(40D), Find(Of TextBox)(editor, "TextBoxBalance").Text)
            ' A customer with a balance cannot be made inactive.
            Assert.False(Find(Of CheckBox)(editor, "CheckBoxActive").Enabled)
            Find(Of ListView)(editor, "ListViewGroups").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Title Companies").Checked = True
            ' Only the city is typed. Every other field is saved as the editor loaded it.
            SaveThrough(editor, "ButtonOk", "TextBoxCity", "Fargo")
        End Using

        Dim saved = service.GetCustomers(New BrateNo.Common.Criteria.CustomerCriteria()).Single(Function(c) c.CustomerId = 9)
        Assert.Equal("Fargo", saved.City)
        ' CustomerGroups holds group IDs, so {3} means the ticked group and no other.
        Assert.Equal({3}, saved.CustomerGroups)
    End Sub

    <Fact>
    Public Sub DebitCustomerWhoseChargeLimitIsClearedIsSavedWithNoLimit()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' The customer starts with a charge limit of 500.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit, [Limit]) VALUES (9, 'SMITH JOHN', 'SMITH JOHN', 1, 0, 1, 500)")
        Dim service As New BrateNo.Services.CustomerService(modMain.SqlConnectionString)
        Dim listInfo = service.GetCustomerListInitializationInfo(modMain.CurrentUser.UserID)
        Dim info = listInfo.EditCustomerInitializationInfo
        info.IsNew = False
        info.Customer = listInfo.Customers.Single(Function(c) c.CustomerId = 9)

        Using editor As New BrateNo.Forms.Customers.EditCustomer(info)
            ' SaveThrough shows the editor itself. The cleared limit box is the only change, and
            ' the empty text must be saved as a limit of 0.
            SaveThrough(editor, "ButtonOk", "TextBoxChargeLimit", "")
        End Using

        Assert.Equal(0, service.GetCustomers(New BrateNo.Common.Criteria.CustomerCriteria()).Single(Function(c) c.CustomerId = 9).Limit)
    End Sub

    <Fact>
    Public Sub SubdivisionsMergedIntoOneTakeTheirLegalsAliasesAndUnitsWithThem()
        SelectFreshDatabase()
        ' Subdivisions 10 and 11 belong to city 2. Subdivision 12 belongs to city 3, which is not
        ' inserted, so it must not be listed. Only subdivision 11 has a legal, an alias and a unit
        ' to move.
        For Each statement In {"INSERT INTO Cities (CityID, CityName) VALUES (2, 'Fargo')",
                               "INSERT INTO Subdivisions (SubdivisionID, CityID, SubdivisionName) VALUES (10, 2, 'Oak Park')",
                               "INSERT INTO Subdivisions (SubdivisionID, CityID, SubdivisionName) VALUES (11, 2, 'Oak Park Addn')",
                               "INSERT INTO Subdivisions (SubdivisionID, CityID, SubdivisionName) VALUES (12, 3, 'Elm Acres')",
                               "INSERT INTO Legals (LegalID, DocID, SubdivisionID) VALUES (1, 40, 11)",
                               "INSERT INTO SubdivisionAliases (SubdivisionID, AliasText) VALUES (11, 'OPA')",
                               "INSERT INTO SubdivisionUnits (SubdivisionID) VALUES (11)"}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next

        ' As the cities and subdivisions window's Merge button opens it for the city selected.
        Using merge As New BrateNo.Forms.CitySubdivision.frmMergeSubdivisions With {.bCitySubs = True, .iCitySubs = 2}
            merge.Show()
            Dim ticks = Find(Of CheckedListBox)(merge, "lstMerge")
            ' The list items are DataRowView, so the names are read from the bound row's column,
            ' in the order the list shows them.
            Assert.Equal({"Oak Park", "Oak Park Addn"}, ticks.Items.Cast(Of System.Data.DataRowView).Select(Function(r) CStr(r("SubdivisionName"))))
            ' Index 1 is "Oak Park Addn" by the order just asserted. The subdivision kept is 10.
            ticks.SetItemChecked(1, True)
            Find(Of ComboBox)(merge, "cboKeep").SelectedValue = 10
            Find(Of Button)(merge, "btnMerge").PerformClick()
            Assert.Equal(DialogResult.OK, merge.DialogResult)
        End Using

        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = "SELECT (SELECT COUNT(*) FROM Subdivisions WHERE SubdivisionID = 11) || ',' || (SELECT SubdivisionID FROM Legals WHERE LegalID = 1) || ',' || " &
                                  "(SELECT SubdivisionID FROM SubdivisionAliases) || ',' || (SELECT SubdivisionID FROM SubdivisionUnits)"
            ' The concatenation reads "0,10,10,10". Subdivision 11 is gone (count 0), and legal 1,
            ' the alias and the unit each now point to 10.
            Assert.Equal("0,10,10,10", CStr(command.ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub SubdivisionUnitDeletedAndDiscardedAtCancelStaysStored()
        SelectFreshDatabase()
        ' One stored unit, which the window's Delete removes from its list before Cancel.
        TestDatabase.Execute("INSERT INTO SubdivisionUnits (SubdivisionID, Block, Lot, Status) VALUES (10, '2', '5', 1)")
        ' Cancel asks whether to save the change: Cancel discards it; a question after that is answered Yes.
        Dim asked = 0
        ' A local timer is used instead of AnswerMessageBox because it must answer more than once
        ' and pick the button by label. It never stops itself, and asked counts the boxes
        ' answered.
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "List Updated")
                                    If box Is Nothing Then Return
                                    asked += 1
                                    ' Replace removes "&" mnemonic markers, so a label such as
                                    ' "&Yes" matches. The first box gets Cancel, and every later
                                    ' box gets Yes.
                                    box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = If(asked = 1, "Cancel", "Yes")).PerformClick()
                                End Sub
        answer.Start()
        Using units As New BrateNo.frmSubdivisionUnits With {.SubdivisionID = 10}
            units.Show()
            Find(Of Button)(units, "btnDelete").PerformClick()
            Find(Of Button)(units, "btnCancel").PerformClick()
        End Using
        ' The timer is disposed here because its handler never stops it; otherwise it would go on
        ' answering "List Updated" boxes in later tests.
        answer.Dispose()
        ' COUNT(*) comes back as a 64-bit integer, hence CLng and 1L.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM SubdivisionUnits")))
    End Sub

    <Fact>
    Public Sub CustomerAddedThroughTheDetailsWindowIsSavedWithWhatWasTypedAndItsGroup()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = "INSERT INTO Groups (GroupID, Name) VALUES (3, 'Title Companies')"
            command.ExecuteNonQuery()
        End Using

        ' As the payment dialog's Add Customer to Lookup opens it with the customer typed there.
        Using details As New BrateNo.Forms.Customers.CustomerDetailsForm With {.AddCustomer = True, .CustomerName = "ACME TITLE", .CustomerCity = "Fargo", .CustomerZip = "58102"}
            details.Show()
            ' The account type is chosen by its display text.
            Find(Of ComboBox)(details, "cboAccountTypes").Text = "Debit"
            Find(Of ListView)(details, "lvwGroups").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Title Companies").Checked = True
            Find(Of Button)(details, "btnOK").PerformClick()
            ' The OK handler sets CustomerId to the new customer's ID, so a positive value shows
            ' the row was written.
            Assert.True(details.CustomerId > 0)
        End Using

        ' Single without a predicate: the fresh database holds only this customer.
        Dim saved = New BrateNo.Services.CustomerService(modMain.SqlConnectionString).GetCustomers(New BrateNo.Common.Criteria.CustomerCriteria()).Single()
        Assert.Equal({"ACME TITLE", "Fargo", "58102", "Debit"}, {saved.Name, saved.City, saved.Zip, saved.CustomerType})
        Assert.Equal({3}, saved.CustomerGroups)
    End Sub

    <Fact>
    Public Sub BookTypeSavedByItsEditorIsListed()
        SelectFreshDatabase()
        Using command = modMain.SharedConnection.CreateCommand()
            ' Instrument 5 is inserted as a document type and active so the book-type editor lists
            ' it to tick.
            command.CommandText = "INSERT INTO Instruments (InstrumentID, Name, IsDocumentType, Active) VALUES (5, 'Warranty Deed', 1, 1)"
            command.ExecuteNonQuery()
        End Using

        Using editor As New BrateNo.Forms.Documents.EditBookTypeForm(True, New BrateNo.Common.POCO.BookType())
            editor.Show()
            Find(Of ListView)(editor, "ListViewInstruments").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Warranty Deed").Checked = True
            ' The only field typed is the name. The instrument tick is set before SaveThrough's
            ' Show, so Load must keep it.
            SaveThrough(editor, "ButtonOK", "TextBoxTypeName", "Deed Book")
        End Using

        Using list As New BrateNo.Forms.Documents.BookTypesList
            list.Show()
            Dim saved = Listed(list, "GridControlBookTypes").Cast(Of BrateNo.Common.POCO.BookTypeListItem).Single(Function(b) b.TypeName = "Deed Book")
            ' The dialog sets no padding character: the type keeps the column's default, none.
            Assert.Equal("", saved.PagePaddingCharacter)
        End Using
    End Sub

    <Fact>
    Public Sub FeeStructureSavedByItsEditorIsListedWithItsFeeItem()
        SelectFreshDatabase()
        Using command = modMain.SharedConnection.CreateCommand()
            ' Account 6 is inserted so ComboBoxAccount can select it by value.
            command.CommandText = "INSERT INTO Accounts (AccountID, Name, AccountNumber, Active, SortOrder, AccountType) VALUES (6, 'Recording Fees', '100-600', 1, 1, 1)"
            command.ExecuteNonQuery()
        End Using
        Dim feeStructure As New BrateNo.Common.POCO.FeeStructure With {.IsActive = True}
        Dim feeItem As New BrateNo.Common.POCO.FeeItem With {.IsActive = True}

        ' The fee item editor gets the item object and an empty list of other items. Saving fills
        ' that same object, and the next assertion checks it before the item is added to the
        ' structure.
        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditFeeItem(True, feeItem, New List(Of BrateNo.Common.POCO.FeeItem))
            Find(Of ComboBox)(editor, "ComboBoxAccount").SelectedValue = 6
            SaveThrough(editor, "ButtonOK", "TextBoxName", "Recording", "TextBoxFormula", "[pages] * 5")
        End Using
        ' The account name must be filled on the item from the account chosen, not only its ID.
        Assert.Equal("Recording Fees", feeItem.AccountName)
        feeStructure.FeeItems.Add(feeItem)

        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditFeeStructure(True, feeStructure)
            ' The structure and its one item are written by this single save.
            SaveThrough(editor, "ButtonOk", "TextBoxFeeStructureName", "Deeds")
        End Using

        Using list As New BrateNo.Forms.ReceiptingAndPayments.FeeStructuresList
            Dim grid = Find(Of DevExpress.XtraGrid.GridControl)(list, "GridControlFeeStructures")
            Dim waited = Stopwatch.StartNew()
            While grid.DataSource Is Nothing AndAlso waited.Elapsed.TotalSeconds < 20
                Application.DoEvents()
            End While
            Dim saved = Listed(list, "GridControlFeeStructures").Cast(Of BrateNo.Common.POCO.FeeStructure).Single(Function(f) f.Name = "Deeds")
            ' The item was made active, so the active count is 1.
            Assert.Equal(1, saved.ActiveFeeItemCount)
            Dim storedItem = saved.FeeItems.Single()
            Assert.Equal({"Recording", "[pages] * 5"}, {storedItem.Name, storedItem.Formula})
            Assert.Equal(6, storedItem.AccountId)
        End Using
    End Sub

    <Fact>
    Public Sub InstrumentTickedUnderOneDepartmentIsLinkedInThatDepartmentAfterAnotherIsPicked()
        SelectFreshDatabase()
        ' Execute takes several statements. Instrument 5 starts linked to departments 1 and 2,
        ' with no fee structure on either link, and user 1 is given department 2.
        TestDatabase.Execute("INSERT INTO Departments (DeptID, DeptName, Active) VALUES (2, 'Vitals', 1)",
                "INSERT INTO UserDept (UserID, DeptID) VALUES (1, 2)",
                "INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')",
                "INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (1, 5)",
                "INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (2, 5)",
                "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Deeds', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Recording', '10', 1)")
        ' Single: the fee structure inserted above is the only one.
        Dim feeStructure = New BrateNo.Services.ReceiptService(modMain.SqlConnectionString).GetFeeStructures().Single()

        ' Ticked under Recording, then Vitals picked before OK.
        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditFeeStructure(False, feeStructure)
            editor.Show()
            Dim departments = Loaded(Find(Of ComboBox)(editor, "ComboBoxDepartments"))
            ' Department 1 is selected first, so the tick below applies to its link.
            departments.SelectedValue = 1
            ' Single: instrument 5 is the only item listed for department 1.
            Find(Of ListView)(editor, "ListViewInstrumentTypes").Items.Cast(Of ListViewItem).Single().Checked = True
            ' Switching to department 2 before OK checks that the tick stays with department 1.
            departments.SelectedValue = 2
            Find(Of Button)(editor, "ButtonOk").PerformClick()
        End Using
        ' group_concat over the rows ordered by DeptID gives "1:3,2:". Department 1 is now linked
        ' with structure 3, and department 2's link keeps a null structure, which IFNULL shows as
        ' empty.
        Assert.Equal("1:3,2:", TestDatabase.Scalar("SELECT group_concat(DeptID || ':' || IFNULL(FeeStructureID, ''), ',') FROM (SELECT * FROM DeptInstruments ORDER BY DeptID)"))
    End Sub

    <Fact>
    Public Sub NewCustomerSavedByItsEditorIsListedUnderTheNameTyped()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' What the customer list's Add hands the editor.
        Dim info = New BrateNo.Services.CustomerService(modMain.SqlConnectionString).GetCustomerListInitializationInfo(1).EditCustomerInitializationInfo
        info.IsNew = True
        info.Customer = New BrateNo.Common.POCO.Customer With {.PrintReturnLabels = True, .IsActive = True}

        ' A validation window, if one appears, is closed so the save is not held. The save must
        ' still reach the database.
        Using editor As New BrateNo.Forms.Customers.EditCustomer(info), refused = WhenShown(Of BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm)(Sub(list) list.Close())
            SaveThrough(editor, "ButtonOk", "TextBoxName", "ACME TITLE", "TextBoxCity", "Fargo")
        End Using

        ' SelectionName is not typed, so the save must fill it from the name.
        Assert.Equal("ACME TITLE", TestDatabase.Scalar("SELECT SelectionName FROM Customers WHERE Name = 'ACME TITLE' AND City = 'Fargo'"))
    End Sub

    <Fact>
    Public Sub CustomerListTakesAddOnceItsListIsLoaded()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        Using list As New BrateNo.Forms.Customers.CustomersList
            list.Show()
            Dim add = Find(Of Button)(list, "ButtonAddCustomer")
            ' Pressed while the background load still runs.
            add.PerformClick()
            RegistrationsTests.WaitFor(Function() add.Enabled)
            ' Once Add is enabled the grid must be bound.
            Assert.NotNull(Find(Of DevExpress.XtraGrid.GridControl)(list, "GridControlCustomers").DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub CustomerListWhoseLoadFailsSaysSoAndOffersNoAddOrGroups()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' Dropping Customers makes the list load fail, so one "Customers" box is expected and both
        ' buttons stay disabled.
        TestDatabase.Execute("DROP TABLE Customers")
        Dim shown As New List(Of String)

        Using list As New BrateNo.Forms.Customers.CustomersList, answer = AnswerMessageBox(shown)
            list.Show()
            RegistrationsTests.WaitFor(Function() shown.Any())
            Assert.Equal({"Customers"}, shown)
            Assert.False(Find(Of Button)(list, "ButtonAddCustomer").Enabled)
            Assert.False(Find(Of Button)(list, "ButtonManageGroups").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewAdjustmentListsItsTypesAndPaymentTypesByName()
        Using main = ReportWindowsTests.OpenMain()
            ' The rows are inserted after the main window opens but before New Adjustment, so the
            ' adjustment form's own load reads them.
            TestDatabase.Execute("INSERT INTO ReceiptAdjustmentTypes (ReceiptAdjustmentTypeID, Name, IsNegative, AffectsCash) VALUES (2, 'NSF', 1, 0)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Refund) VALUES (1, 'Cash', 1)")
            MenuItem(main, "New Adjustment").PerformClick()
            Dim adjustment = main.MdiChildren.OfType(Of BrateNo.Forms.ReceiptingAndPayments.AdjustmentReceiptForm)().Single()
            Dim types = Find(Of ComboBox)(adjustment, "ComboBoxAdjustmentTypes")
            RegistrationsTests.WaitFor(Function() types.DataSource IsNot Nothing)
            Dim payments = Find(Of ComboBox)(adjustment, "ComboBoxPaymentTypes")
            ' Items are compared in order: each list must start with a blank entry and then the
            ' name, shown through GetItemText so the display member is used.
            Assert.Equal({"", "NSF"}, types.Items.Cast(Of Object).Select(Function(i) types.GetItemText(i)))
            Assert.Equal({"", "Cash"}, payments.Items.Cast(Of Object).Select(Function(i) payments.GetItemText(i)))
            adjustment.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SeededAdministratorMayValidateAndKeepTheERecordingVendors()
        Using main = ReportWindowsTests.OpenMain()
            ' "&&" in menu text is an escaped literal ampersand.
            MenuItem(main, "Return && Validate Documents").PerformClick()
            ' This window is looked up in OpenForms, not MdiChildren as the adjustment form was.
            Dim returns = Application.OpenForms.OfType(Of BrateNo.Forms.Documents.frmReturnDocuments)().Single()
            Assert.True(Find(Of CheckBox)(returns, "chkMarkAsValidated").Enabled)
            returns.Close()
            Using vendors As New BrateNo.eRecordingManageVendorsForm
                vendors.Show()
                Assert.True(Find(Of Button)(vendors, "AddButton").Enabled)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SubdivisionAddedInTheCitiesWindowOfTheMainWindowIsSaved()
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute("INSERT INTO Cities (CityID, CityName) VALUES (2, 'Fargo')")
            MenuItem(main, "Manage Cities & Subdivisions").PerformClick()
            Dim cities = main.MdiChildren.OfType(Of BrateNo.Forms.CitySubdivision.MaintainCitiesAndSubdivisionsForm)().Single()
            Dim tree = Find(Of TreeView)(cities, "TreeViewCitiesAndSubdivisions")
            ' The tree is filled asynchronously, so the test waits for at least one node before
            ' selecting.
            RegistrationsTests.WaitFor(Function() tree.Nodes.Count > 0)
            tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Fargo")

            ' The WhenShown timer is armed before the click because the details dialog holds the
            ' click until it closes. The returned timer is dropped, and it stops itself after one
            ' hit.
            Dim addOakPark = Sub()
                                 WhenShown(Of BrateNo.Forms.CitySubdivision.MaintainSubdivisionDetailsForm)(
                                     Sub(details)
                                         Find(Of TextBox)(details, "txtSubName").Text = "Oak Park"
                                         Find(Of Button)(details, "btnOK").PerformClick()
                                     End Sub)
                                 Find(Of Button)(cities, "btnAddSubdiv").PerformClick()
                             End Sub
            addOakPark()

            ' A new city whose label is left as it is (Enter ends the edit with no new label), and a
            ' subdivision of it renamed in the tree before the save, as the tree ends such an edit.
            Find(Of Button)(cities, "btnAddCity").PerformClick()
            Dim city = tree.SelectedNode
            ' EndEdit(False) ends the label edit without cancelling and leaves the default label,
            ' which the last assertion finds as "New City 1".
            city.EndEdit(False)
            addOakPark()
            Dim subdivision = city.Nodes.Cast(Of TreeNode).Single()
            ' OnAfterLabelEdit is protected, so it is raised through DocumentIndexTests.Raise. It
            ' carries the new label while the node still has its old text, and Text is set only
            ' afterwards.
            DocumentIndexTests.Raise(tree, "OnAfterLabelEdit", New NodeLabelEditEventArgs(subdivision, "Elm Park"))
            subdivision.Text = "Elm Park"
            Find(Of Button)(cities, "btnOK").PerformClick()
        End Using

        ' City 2's only subdivision is the first one added. The second "Oak Park" was renamed and
        ' belongs to the new city.
        Assert.Equal("Oak Park", TestDatabase.Scalar("SELECT SubdivisionName FROM Subdivisions WHERE CityID = 2"))
        Assert.Equal("Elm Park", TestDatabase.Scalar("SELECT S.SubdivisionName FROM Subdivisions S JOIN Cities C ON C.CityID = S.CityID WHERE C.CityName = 'New City 1'"))
    End Sub

    ''' <summary>Clicks the middle of the grid's cell as the user does (mouse down, up, click).</summary>
    Private Shared Sub Click(ByVal grid As DataGridView, ByVal cell As DataGridViewCell)
        ' With cutOverflow False the full cell rectangle in grid client coordinates is returned. A
        ' cell scrolled out of view gives an empty rectangle, and the click lands at its origin.
        ' Integer division picks the centre: X 100 and width 51 give 125.
        Dim box = grid.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        ' The three events are raised in the order a real click produces them, because the grid
        ' reacts to the whole sequence.
        For Each mouse In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            DocumentIndexTests.Raise(grid, mouse, New MouseEventArgs(MouseButtons.Left, 1, box.X + box.Width \ 2, box.Y + box.Height \ 2, 0))
        Next
    End Sub

    ''' <summary>
    ''' Setup > Manage Instrument Types > Add: the Recording department ticked in the Depts and Groups
    ''' grid before its fee structure is picked; Edit reopens the saved type.
    ''' </summary>
    <Fact>
    Public Sub InstrumentTypeTickedBeforeItsFeeIsPickedReopensTickedWithTheFeeNamed()
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute("INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (7, 'Deed Fees', 1)")
            MenuItem(main, "Manage Instrument Types").PerformClick()
            Dim list = main.MdiChildren.OfType(Of BrateNo.frmInstruments)().Single()
            Dim shown As Object() = Nothing
            Using fillIn = WhenShown(Of BrateNo.Forms.Instruments.InstrumentTypeOptionsForm)(
                Sub(editor)
                    Find(Of TextBox)(editor, "txtInstName").Text = "Warranty Deed"
                    Find(Of TextBox)(editor, "txtInstCode").Text = "WD"
                    Find(Of TabControl)(editor, "TabControl1").SelectedIndex = 1
                    Dim grid = Find(Of DataGridView)(editor, "gridDepts")
                    ' Ticks the department's check box in row 0.
                    Click(grid, grid.Rows(0).Cells("CheckBoxes"))
                    ' The first click makes the fee cell current and the second begins its edit,
                    ' so EditingControl below is the combo box. The cast throws otherwise.
                    Click(grid, grid.Rows(0).Cells("comboFees"))
                    Click(grid, grid.Rows(0).Cells("comboFees"))
                    Dim fees = CType(grid.EditingControl, ComboBox)
                    ' FindStringExact gives -1 when "Deed Fees" is missing, which selects nothing.
                    fees.SelectedIndex = fees.FindStringExact("Deed Fees")
                    ' Refused, the warnings and the dialog are closed, and nothing is listed.
                    Using refused = WhenShown(Of BrateNo.frmWarnList)(Sub(warnings)
                                                                        warnings.Close()
                                                                        editor.BeginInvoke(New Action(AddressOf editor.Close))
                                                                    End Sub)
                        Find(Of Button)(editor, "btnOK").PerformClick()
                    End Using
                End Sub)
                ' Add opens the editor modally, and the fillIn timer does the typing while this
                ' click is held.
                Find(Of Button)(list, "ButtonAdd").PerformClick()
            End Using
            ' The saved type must be listed exactly once. Selecting it makes Edit open that type.
            Dim saved = Find(Of ListView)(list, "ListViewInstruments").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Warranty Deed")
            saved.Selected = True
            Using reopen = WhenShown(Of BrateNo.Forms.Instruments.InstrumentTypeOptionsForm)(
                Sub(editor)
                    Dim row = Find(Of DataGridView)(editor, "gridDepts").Rows(0)
                    ' FormattedValue gives the fee's display name rather than the ID stored in the
                    ' cell.
                    shown = {row.Cells("CheckBoxes").Value, row.Cells("comboFees").FormattedValue}
                    editor.Close()
                End Sub)
                Find(Of Button)(list, "ButtonEdit").PerformClick()
            End Using
            list.Close()
            ' CObj makes the expected array an Object array, matching shown.
            Assert.Equal({CObj(True), "Deed Fees"}, shown)
        End Using
        Assert.Equal("WD", TestDatabase.Scalar("SELECT Code FROM Instruments WHERE Name = 'Warranty Deed'"))
    End Sub

    ''' <summary>A new type named with a trailing space: its department is linked under its own ID.</summary>
    <Fact>
    Public Sub InstrumentTypeNamedWithATrailingSpaceIsLinkedToItsDepartment()
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute("INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (7, 'Deed Fees', 1)")
            ' InstrumentTypeId 0 opens the editor for a new type.
            Using editor As New BrateNo.Forms.Instruments.InstrumentTypeOptionsForm With {.InstrumentTypeId = 0}
                editor.Show()
                Find(Of TextBox)(editor, "txtInstName").Text = "Quit Claim "
                Dim row = Find(Of DataGridView)(editor, "gridDepts").Rows(0)
                ' The cells are set directly instead of clicked, and 7 is the ID of the fee
                ' structure inserted above.
                row.Cells("CheckBoxes").Value = True
                row.Cells("comboFees").Value = 7
                Find(Of Button)(editor, "btnOK").PerformClick()
            End Using
        End Using
        ' The name is looked up without its trailing space, so it must be stored trimmed. Its ID
        ' must equal the ID linked to fee structure 7. Both sides go through CLng so the scalar
        ' types compare equal.
        Assert.Equal(CLng(TestDatabase.Scalar("SELECT InstrumentID FROM Instruments WHERE Name = 'Quit Claim'")), CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DeptInstruments WHERE FeeStructureID = 7")))
    End Sub

    <Fact>
    Public Sub SetupListsOpenedFromTheMenuCloseWithTheirCloseButtons()
        Using main = ReportWindowsTests.OpenMain()
            ' Each entry pairs a menu text with the name of its window's close button.
            For Each list In {({"Locked Record Admin", "btnCancel"}), ({"Manage eRecording Vendors", "CloseButton"}), ({"Manage Adjustment Types", "ButtonClose"})}
                Dim press As New Timer With {.Interval = 50}
                AddHandler press.Tick, Sub()
                                           ' The first visible form owned by main is taken to be
                                           ' the list just opened.
                                           Dim shown = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Owner Is main AndAlso f.Visible)
                                           If shown Is Nothing Then Return
                                           press.Stop()
                                           Find(Of Button)(shown, list(1)).PerformClick()
                                       End Sub
                ' The visible forms are counted before opening. An equal count afterwards shows
                ' the list has closed.
                Dim open = Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible)
                press.Start()
                MenuItem(main, list(0)).PerformClick()
                ' The menu click returns only after the list is closed, so the timer is stopped in
                ' case it never fired.
                press.Stop()
                Assert.Equal(open, Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DeclinedValidationKeepsTheEditDialogOpenWithWhatWasTyped()
        SelectFreshDatabase()
        ' The timer created inside the nested action must be disposed after ShowDialog returns, so
        ' it is captured here.
        Dim retry As Timer = Nothing
        Using editor As New BrateNo.Forms.ReceiptingAndPayments.EditPaymentType(True, New BrateNo.Common.POCO.PaymentType())
            ' Armed before ShowDialog, which holds the test. It fires on the first tick after the
            ' dialog shows.
            WhenShown(Of BrateNo.Forms.ReceiptingAndPayments.EditPaymentType)(
                Sub(shown)
                    Find(Of TextBox)(shown, "TextBoxReference").Text = "MO #"
                    ' OK without a name: the list of what is wrong is closed; then the name is typed and OK pressed again.
                    WhenShown(Of BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm)(Sub(list) list.BeginInvoke(New Action(AddressOf Find(Of Button)(list, "btnClose").PerformClick)))
                    ' The first OK is pressed with no name, so validation refuses. retry is armed
                    ' only after that click returns, and it then finds the same dialog still open,
                    ' types the name and presses OK again.
                    shown.BeginInvoke(New Action(Sub()
                                                     Find(Of Button)(shown, "ButtonOK").PerformClick()
                                                     retry = WhenShown(Of BrateNo.Forms.ReceiptingAndPayments.EditPaymentType)(
                                                         Sub(again)
                                                             Find(Of TextBox)(again, "TextBoxName").Text = "Money Order"
                                                             Find(Of Button)(again, "ButtonOK").PerformClick()
                                                         End Sub)
                                                 End Sub))
                End Sub)
            ' ShowDialog returns once the second OK closes the dialog.
            Dim result = editor.ShowDialog()
            retry.Dispose()
            Assert.Equal(DialogResult.OK, result)
        End Using

        ' The reference typed before the refused OK must survive into the saved row.
        Assert.Equal("MO #", TestDatabase.Scalar("SELECT Reference FROM PaymentTypes WHERE Name = 'Money Order'"))
    End Sub

End Class
