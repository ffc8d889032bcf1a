Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The program keeps its connection, user and options in modMain's globals, which every test of a form or
' module sets, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start (modMain, frmLogin, frmMain): the database the login picks, the check of the
''' user against it, the main window and start page, and what the program reads through the OleDb
''' connection and the LINQ to SQL context it shares. The forms need a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class StartTests

    ''' <summary>
    ''' Shows that one key holds three separate values, for the office, the workstation and a user.
    ''' The second office write replaces only the office value, so GetOption returns office2. The
    ''' workstation value and user 7's value survive. User 8 was never set and reads back as an
    ''' empty string, not the office or workstation value.
    ''' </summary>
    <Fact>
    Public Sub OptionsKeepOfficeWorkstationAndUserApart()
        SelectFreshDatabase()

        modMain.AppOptions.SetOption("resource_path", "/srv/office")
        modMain.AppOptions.SetOptionByWorkstation("resource_path", "/srv/station")
        modMain.AppOptions.SetOptionByUser("resource_path", 7, "/srv/user")
        ' This office write comes after the workstation and user writes, so the asserts below
        ' prove it touched none of them.
        modMain.AppOptions.SetOption("resource_path", "/srv/office2")

        Assert.Equal("/srv/office2", modMain.AppOptions.GetOption("resource_path"))
        Assert.Equal("/srv/station", modMain.AppOptions.GetOptionByWorkstation("resource_path"))
        Assert.Equal("/srv/user", modMain.AppOptions.GetOptionByUser("resource_path", 7))
        Assert.Equal("", modMain.AppOptions.GetOptionByUser("resource_path", 8))
    End Sub

    ''' <summary>
    ''' SetOption takes the shared connection's transaction as its fourth argument and writes inside
    ''' it. The key is gone once that transaction is rolled back.
    ''' </summary>
    <Fact>
    Public Sub OptionSetInATransactionIsGoneAfterRollback()
        SelectFreshDatabase()

        Using transaction = modMain.SharedConnection.BeginTransaction()
            modMain.AppOptions.SetOption("next_receipt_number", "1001", Nothing, transaction)
            ' This read passes no transaction, yet it sees the uncommitted 1001 while the
            ' transaction is still open on the shared connection.
            Assert.Equal("1001", modMain.AppOptions.GetOption("next_receipt_number"))
            transaction.Rollback()
        End Using

        ' After the rollback the key no longer exists, and GetOption reports a missing key as an
        ' empty string.
        Assert.Equal("", modMain.AppOptions.GetOption("next_receipt_number"))
    End Sub

    ''' <summary>
    ''' The rows go in through the shared OleDb connection, and DocValidator reads them back through
    ''' the data context. Both therefore have to see the same database file.
    ''' </summary>
    <Fact>
    Public Sub DocumentValidatorReadsTheDocumentThroughServerDataDC()
        SelectFreshDatabase()
        ' Document 40 gets one primary instrument (id 5), one party of type 1 with an address and
        ' one party of type 2 without. The asserts show type 1 landing in Grantors and type 2 in
        ' Grantees.
        For Each statement In {"INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')",
                         "INSERT INTO Documents (DocID, DocNumber) VALUES (40, '2026-000040')",
                         "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (40, 5, 1, '12', '345')",
                         "INSERT INTO Parties (PartyID, DocID, PartyName, PartyType, SortOrder) VALUES (1, 40, 'SMITH JOHN', 1, 1)",
                         "INSERT INTO PartyAddresses (PartyID, City, State) VALUES (1, 'Fargo', 'ND')",
                         "INSERT INTO Parties (PartyID, DocID, PartyName, PartyType, SortOrder) VALUES (2, 40, 'DOE JANE', 2, 1)"}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next

        Dim validator As New BrateNo.DocValidator
        validator.Open(40)

        Assert.Equal("Warranty Deed", validator.Instrument)
        Assert.Equal("SMITH JOHN", validator.Grantors.Single().Name)
        Assert.Equal("Fargo", validator.Grantors.Single().City)
        Assert.Equal("DOE JANE", validator.Grantees.Single().Name)
        ' Party 2 has no PartyAddresses row, so its City comes back as Nothing rather than an
        ' empty string.
        Assert.Null(validator.Grantees.Single().City)
    End Sub

    ''' <summary>
    ''' The user and connection info are set before frmMain is built. Of the three receipts, 1002
    ''' belongs to user 2 and 900 is dated 2020. Only 1001, user 1's receipt dated now, should reach
    ''' the start page.
    ''' </summary>
    <Fact>
    Public Sub MainWindowOpensWithTheStartPageAndTheUsersReceiptsOfToday()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        ' datetime('now', 'localtime') is SQLite's local current time, so receipts 1001 and 1002
        ' are dated today.
        For Each statement In {"INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerName, UserID, Void) VALUES ('1001', datetime('now', 'localtime'), 'SMITH JOHN', 1, 0)",
                               "INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerName, UserID, Void) VALUES ('1002', datetime('now', 'localtime'), 'DOE JANE', 2, 0)",
                               "INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerName, UserID, Void) VALUES ('900', '2020-01-02 10:00:00', 'OLD', 1, 0)"}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next

        Using main As New BrateNo.frmMain
            main.Show()

            Assert.Equal("frmMain", main.Name)
            Assert.True(main.IsMdiContainer)
            ' The start page is not opened by the test; frmMain creates it and hosts it as its own
            ' MDI child.
            Assert.Same(main, main.fStart.MdiParent)
            Dim grid = CType(main.fStart.Controls.Find("ReceiptsGrid", True).Single(), DataGridView)
            Dim receipts = CType(grid.DataSource, System.Data.DataTable)
            ' Single() throws if 1002 or 900 also appears. This one assert therefore checks both
            ' the user filter and the date filter.
            Assert.Equal("1001", receipts.Rows.Cast(Of System.Data.DataRow)().Single()("Receipt #").ToString())
            ' Shown, the Receipts page keeps the ids its double-click reads hidden.
            Dim page = CType(main.fStart.Controls.Find("ReceiptsPage", True).Single(), TabPage)
            CType(page.Parent, TabControl).SelectedTab = page
            ' DoEvents handles the messages from the tab switch before the columns' visibility is
            ' read.
            Application.DoEvents()
            ' The DataTable may hold more columns, but only these four, in this order, may be
            ' visible.
            Assert.Equal({"Receipt #", "Date/Time", "Customer", "Void"}, grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
        End Using
    End Sub

    ''' <summary>Shows the login on a fresh database, as the program's start does.</summary>
    Private Shared Function OpenLogin() As BrateNo.frmLogin
        ' TestDatabase.Create returns a connection string, and its Data Source is the new database
        ' file. That file's folder becomes SqliteFiles.DataFolder before the login form is
        ' created.
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = TestDatabase.Create()}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        ' LoggedIn is reset here, so a login left over from an earlier test cannot satisfy the
        ' next test's assert.
        modMain.LoggedIn = False
        Dim login As New BrateNo.frmLogin
        login.Show()
        Return login
    End Function

    ''' <summary>
    ''' The search covers the whole control tree. Single throws when no control, or more than one,
    ''' has the name, and CType throws when the control is of another type.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(login As BrateNo.frmLogin, name As String) As T
        Return CType(login.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Sub SubmitLogin(login As BrateNo.frmLogin, userName As String, password As String)
        Find(Of TextBox)(login, "txtUsername").Text = userName
        Find(Of TextBox)(login, "txtPassword").Text = password
        ' PerformClick runs the OK button's Click handler before returning, so callers can check
        ' the globals right away.
        Find(Of Button)(login, "btnOK").PerformClick()
    End Sub

    ''' <summary>
    ''' A successful login sets LoggedIn and fills CurrentUser with the account's full name,
    ''' department and rights. It then hides the login form instead of leaving it on screen.
    ''' </summary>
    <Fact>
    Public Sub SeededAdministratorLogsIn()
        Dim login = OpenLogin()
        SubmitLogin(login, "admin", "admin")

        Assert.True(modMain.LoggedIn)
        Assert.Equal("Administrator", modMain.CurrentUser.FullName)
        Assert.Equal("Recording", modMain.CurrentUser.CurrentDept)
        Assert.True(modMain.CurrentUser.HasRights("rec_add"))
        Assert.False(login.Visible)
        ' The login's background checks still use the shared connection; the next test replaces it.
        Threading.Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' A refused login leaves LoggedIn False, shows the incorrect-login label and leaves OK enabled
    ''' for another try.
    ''' </summary>
    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim login = OpenLogin()
        SubmitLogin(login, "admin", "not the password")

        Assert.False(modMain.LoggedIn)
        Assert.True(Find(Of Label)(login, "lblIncorrectLogin").Visible)
        Assert.True(Find(Of Button)(login, "btnOK").Enabled)
        ' The form is hidden so it does not stay visible while later tests run.
        login.Hide()
    End Sub

    ''' <summary>
    ''' The fresh database holds no license key. With the connection info set, IsLicensedFor returns
    ''' False both for a module code and for a code that means nothing.
    ''' </summary>
    <Fact>
    Public Sub NoModuleIsLicensedWithoutAKey()
        SelectFreshDatabase()
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}

        Assert.False(modMain.IsLicensedFor("BD"))
        Assert.False(modMain.IsLicensedFor("XX"))
    End Sub

    ''' <summary>
    ''' Two kinds of list are tested. In frmWarnList, an entry added with True as its second
    ''' argument disables Continue. In DisplayValidationResultsForm, an Error-severity item hides
    ''' Continue. Warnings alone leave the button usable in both forms.
    ''' </summary>
    <Fact>
    Public Sub OnlyWarningsWithoutAnErrorLetTheUserGoOn()
        Using warnings As New BrateNo.frmWarnList, errors As New BrateNo.frmWarnList
            warnings.AddWarning("Email address is invalid.", False, -1)
            errors.AddWarning("Email address is invalid.", False, -1)
            errors.AddWarning("Please enter a VIN.", True, -1)
            warnings.Show()
            errors.Show()
            Assert.True(CType(warnings.Controls.Find("btnContinue", True).Single(), Button).Enabled)
            Assert.False(CType(errors.Controls.Find("btnContinue", True).Single(), Button).Enabled)
        End Using

        Dim warning As New BrateNo.Common.Core.ValidationItem("Changes to this city name will be reflected on all documents.", BrateNo.Common.Enums.ErrorSeverity.Warning)
        Dim failure As New BrateNo.Common.Core.ValidationItem("City name is required.", BrateNo.Common.Enums.ErrorSeverity.Error)
        Using passable As New BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm({warning}),
              blocking As New BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm({warning, failure})
            passable.Show()
            blocking.Show()
            Assert.True(CType(passable.Controls.Find("btnContinue", True).Single(), Button).Visible)
            Assert.False(CType(blocking.Controls.Find("btnContinue", True).Single(), Button).Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Task 3 has only one open event, meaning one with no EventDateTime, and it belongs to D10.
    ''' D11's task-3 event is dated, and its open event sits in task 4, so LoadWorkflow(3) lists D10
    ''' alone.
    ''' </summary>
    <Fact>
    Public Sub WorkflowGridListsTheDocumentsWaitingInTheTask()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' User 1 is given tasks 3 and 4.
        For Each statement In {"INSERT INTO UserWorkflowTasks (UserID, TaskID) VALUES (1, 3), (1, 4)",
                               "INSERT INTO Documents (DocID, DocNumber) VALUES (10, 'D10'), (11, 'D11')",
                               "INSERT INTO EventLog (EntryID, ItemType, ItemID, WorkflowTaskID, EventDateTime) VALUES (1, 2, 10, 3, NULL), (2, 2, 11, 3, '2026-01-05 10:00:00'), (3, 2, 11, 4, NULL)"}
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next

        Using start As New BrateNo.frmStartPage
            start.Show()
            start.LoadWorkflow(3)
            Dim grid = CType(CType(start.Controls.Find("WorkflowGrid", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("D10", grid.GetDataRow(0)("DocNumber").ToString())

            ' RemoveWorkflowTask returns False for D11, which is not in the loaded list. It
            ' returns True for D10, after which the grid is empty.
            Assert.False(start.RemoveWorkflowTask(11))
            Assert.True(start.RemoveWorkflowTask(10))
            Assert.Equal(0, grid.RowCount)
        End Using
    End Sub

    ''' <summary>
    ''' Assigns the range D10 to D12 to workflow task 3. D10 is checked in again and D12 was never
    ''' checked out, so both join the task. D11 is checked out and is left out.
    ''' </summary>
    <Fact>
    Public Sub BatchAssignedToWorkflowTakesDocumentsCheckedInAgainButNotThoseCheckedOut()
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' D10 was unlocked and saved (checked in again), D11 is checked out now, D12 never was and
        ' waits in the Scanned queue of a new database.
        For Each doc In {New With {.Id = 10, .CheckedIn = "1"}, New With {.Id = 11, .CheckedIn = "0"}, New With {.Id = 12, .CheckedIn = ""}}
            ' DocNumberPadded is the number left-padded with zeros to 20 characters. For example,
            ' D10 has 3 characters and gains 17 leading zeros.
            TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DocNumberPadded, DepartmentID) VALUES (" & doc.Id & ", 'D" & doc.Id & "', '" & ("D" & doc.Id).PadLeft(20, "0"c) & "', 1)")
            ' D12 has an empty CheckedIn marker, so it gets no DocumentCheckout row at all.
            If doc.CheckedIn <> "" Then TestDatabase.Execute("INSERT INTO DocumentCheckout (DocID, UserID, CheckedIn) VALUES (" & doc.Id & ", 1, " & doc.CheckedIn & ")")
        Next
        ' EntryID 1 is D12's open event; the last assert looks up this same entry after
        ' processing.
        TestDatabase.Execute("INSERT INTO EventLog (EntryID, ItemType, ItemID, WorkflowTaskID, UserID) VALUES (1, 2, 12, 2, 0)")

        Using assign As New BrateNo.AssignToBatchForm
            assign.Show()
            assign.Controls.Find("NumberFromTextBox", True).Single().Text = "D10"
            assign.Controls.Find("NumberToTextBox", True).Single().Text = "D12"
            ' Task 3 is chosen by setting the combo box's value, not its text.
            CType(assign.Controls.Find("WorkflowTaskComboBox", True).Single(), ComboBox).SelectedValue = 3
            ' Provides Yes and then OK as the answers to the message boxes that the process click
            ' shows.
            DocumentFormTests.AnswerMessageBox("Yes", "OK")
            CType(assign.Controls.Find("ProcessButton", True).Single(), Button).PerformClick()
        End Using

        ' GROUP_CONCAT runs over the subquery sorted by ItemID, which gives "10,12": D10 and D12
        ' are open in task 3, and D11 is not.
        Assert.Equal("10,12", TestDatabase.Scalar("SELECT GROUP_CONCAT(ItemID) FROM (SELECT ItemID FROM EventLog WHERE WorkflowTaskID = 3 AND EventDateTime IS NULL ORDER BY ItemID)"))
        ' D12 left the Scanned queue, taken out by the system user that batch processes run under.
        Assert.Equal("system", TestDatabase.Scalar("SELECT UserName FROM EventLog INNER JOIN Users ON Users.UserID = EventLog.UserID WHERE WorkflowTaskID = 0 AND EventDateTime IS NOT NULL AND EntryID = 1"))
    End Sub

    ''' <summary>
    ''' Clicks every second-level menu item whose Tag is a MenuItems value. Each click must add an
    ''' MDI child, add a form owned by the main window, or show a modal dialog that the timer
    ''' closes.
    ''' </summary>
    <Fact>
    Public Sub EveryWindowTheMenusOfferOpensInTheMainWindow()
        Using main = ReportWindowsTests.OpenMain()
            Dim items = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).
                Where(Function(i) TypeOf i.Tag Is BrateNo.Common.Enums.MenuItems).ToList()
            ' A modal dialog the main window owns, or a message box a window shows as it opens, is
            ' closed once shown, as the user would.
            Dim modalShown As Boolean
            ' A Windows Forms timer ticks on the UI thread through the message loop that a modal
            ' dialog runs. It can therefore close a dialog that PerformClick is blocked on.
            Dim closeModal As New Timer With {.Interval = 50}
            AddHandler closeModal.Tick, Sub()
                                            ' A modal counts if the main window owns it or its
                                            ' type name contains MessageBox.
                                            Dim dialog = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso (f.Owner Is main OrElse f.GetType().Name.Contains("MessageBox")))
                                            If dialog Is Nothing Then Return
                                            modalShown = True
                                            dialog.Close()
                                        End Sub
            closeModal.Start()
            For Each item In items
                ' The counts are taken again before each click, so the assert measures only what
                ' that click added.
                Dim before = main.MdiChildren.Length
                Dim ownedBefore = main.OwnedForms.Length
                modalShown = False
                item.PerformClick()
                ' A report dialog is owned by the main window, which hosts the preview it opens.
                Assert.True(main.MdiChildren.Length = before + 1 OrElse main.OwnedForms.Length = ownedBefore + 1 OrElse modalShown, item.Text)
            Next
            ' The timer is stopped before the main window is disposed, so no further tick looks
            ' for dialogs.
            closeModal.Stop()
        End Using
    End Sub

End Class
