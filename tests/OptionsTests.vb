Imports System.IO
Imports System.Windows.Forms
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports Xunit

''' <summary>
''' Options, security, the event log and the database update, on a fresh database selected as the
''' login selects it: the program's OleDb side (modMain) and its data-access side (the processors)
''' read what the other writes.
''' </summary>
<Collection("modMain")>
Public Class OptionsTests

    ''' <summary>The first column of each row the query returns.</summary>
    Private Shared Function Column(ByVal sql As String) As List(Of Object)
        ' Reads through modMain.SharedConnection, the connection the program's OleDb side uses, so
        ' a check sees what that side can read. Callers take one row with Single, which throws on
        ' zero or several rows.
        Dim values As New List(Of Object)
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = sql
            Using reader = command.ExecuteReader()
                While reader.Read()
                    values.Add(reader.GetValue(0))
                End While
            End Using
        End Using
        Return values
    End Function

    <Fact>
    Public Sub GlobalOptionSavedOnOneSideIsReadOnTheOther()
        SelectFreshDatabase()
        ' The processor gets modMain.SqlConnectionString and reaches the same database by its own
        ' connection, so each check below reads on the side opposite the one that wrote.
        Dim utilities As New BrateNo.Processors.UtilitiesProcessor(modMain.SqlConnectionString)

        ' One key is written by each side, and the two asserts swap them round.
        modMain.AppOptions.SetOption("county_name", "Lake County")
        utilities.SetOption(New OptionCriteria With {.OptionKey = "county_seat", .OptionValue = "Fargo"})

        Assert.Equal("Lake County", utilities.GetGlobalOption("county_name"))
        Assert.Equal("Fargo", modMain.AppOptions.GetOption("county_seat"))
    End Sub

    ''' <summary>
    ''' Passing True makes Controls.Find search nested containers too. Single throws when the name
    ''' is absent or repeated, so a renamed control fails the test instead of being skipped.
    ''' </summary>
    Friend Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Ticks the items of a checked list that are shown under these names.</summary>
    Private Shared Sub Tick(ByVal list As CheckedListBox, ParamArray names As String())
        ' Matching is on GetItemText, the text the list shows, so items may be strings or objects
        ' with a display member. Names not in the list are ignored, and nothing already ticked is
        ' cleared.
        For i = 0 To list.Items.Count - 1
            If names.Contains(list.GetItemText(list.Items(i))) Then list.SetItemChecked(i, True)
        Next
    End Sub

    <Fact>
    Public Sub UserMadeInTheSecurityDialogsHoldsTheRightsOfHisRoleOnly()
        SelectFreshDatabase()

        ' Show raises Load before the test fills the form. The rights are ticked by their shown
        ' names; the login checks below expect them to give the key rec_add and not doc_edit.
        Using role As New BrateNo.Forms.UsersAndSecurity.RoleSecurityForm
            role.Show()
            Find(Of TextBox)(role, "TextBoxName").Text = "Receipting"
            Tick(Find(Of CheckedListBox)(role, "CheckedListBoxRights"), "AddReceipts", "AccessReceipts")
            Find(Of Button)(role, "ButtonOK").PerformClick()
        End Using
        Using user As New BrateNo.frmUser
            user.Show()
            Find(Of TextBox)(user, "TextBoxUserName").Text = "clerk"
            Find(Of TextBox)(user, "TextBoxFullName").Text = "Front Clerk"
            Find(Of TextBox)(user, "TextBoxPassword").Text = "clerk"
            Find(Of TextBox)(user, "TextBoxConfirmPassword").Text = "clerk"
            ' Receipting is the role saved just above; Recording is a department the login check
            ' expects as the clerk's current one.
            Tick(Find(Of CheckedListBox)(user, "CheckedListBoxRoles"), "Receipting")
            Tick(Find(Of CheckedListBox)(user, "CheckedListBoxDepartments"), "Recording")
            Find(Of Button)(user, "ButtonOK").PerformClick()
        End Using

        ' The security window (Setup menu) lists them.
        Using security As New BrateNo.frmSecurity
            security.Show()
            Assert.Contains("clerk", Find(Of ListView)(security, "ListViewUsers").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Contains("Receipting", Find(Of ListView)(security, "lvwRoles").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            security.Close()
        End Using

        ' Login returns the user's record, or Nothing on a wrong password. The clerk's rights come
        ' only from the Receipting role.
        Dim clerk = BrateNo.CurrentUserInfo.Login("clerk", "clerk")
        Assert.Equal("Front Clerk", clerk.FullName)
        Assert.Equal("Recording", clerk.CurrentDept)
        Assert.True(clerk.HasRights("rec_add"))
        Assert.False(clerk.HasRights("doc_edit"))
        Assert.Null(BrateNo.CurrentUserInfo.Login("clerk", "wrong"))
        ' The system user that a new database holds for batch processes is inactive: no login takes it.
        Assert.Null(BrateNo.CurrentUserInfo.Login("system", ""))
    End Sub

    <Fact>
    Public Sub ClonedUserTakesTheRolesButNotTheNameOrPassword()
        SelectFreshDatabase()

        Using user As New BrateNo.frmUser
            ' EditUser(1, True) opens user 1 as a copy: the name box starts empty and a new name
            ' and password are needed, while the roles carry over.
            user.EditUser(1, True)
            user.Show()
            Assert.Equal("", Find(Of TextBox)(user, "TextBoxUserName").Text)
            Find(Of TextBox)(user, "TextBoxUserName").Text = "deputy"
            Find(Of TextBox)(user, "TextBoxPassword").Text = "deputy"
            Find(Of TextBox)(user, "TextBoxConfirmPassword").Text = "deputy"
            Find(Of Button)(user, "ButtonOK").PerformClick()
        End Using

        ' doc_edit can reach the new user only through the roles copied from user 1.
        Assert.True(BrateNo.CurrentUserInfo.Login("deputy", "deputy").HasRights("doc_edit"))
    End Sub

    <Fact>
    Public Sub EventLogEntryIsWrittenWithItsTimeAndReadBack()
        SelectFreshDatabase()
        ' The event log takes its user from modMain.CurrentUser; signing in as admin makes that
        ' user 1, the UserID checked below.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")

        ' LogEvents is a module of the program (Friend), so its LogEvent is found by name.
        Dim logEvents = GetType(BrateNo.frmDBUpdate).Assembly.GetType("BrateNo.LogEvents")
        ' GetMethod with the two-String signature picks that overload, and the target is Nothing
        ' because a module's members are Shared.
        logEvents.GetMethod("LogEvent", {GetType(String), GetType(String)}).Invoke(Nothing, {"Options changed", "county_name set"})

        ' Each check reads the single row with this title. The time is compared by date only, so
        ' any time of day passes.
        Assert.Equal(1, CInt(Column("SELECT UserID FROM EventLog WHERE Title = 'Options changed'").Single()))
        Assert.Equal(EventItemTypes.System, CType(Column("SELECT ItemType FROM EventLog WHERE Title = 'Options changed'").Single(), EventItemTypes))
        Assert.Equal(Date.Today, CDate(Column("SELECT EventDateTime FROM EventLog WHERE Title = 'Options changed'").Single()).Date)
    End Sub

    <Fact>
    Public Sub WorkstationReceiptLayoutIsSavedAsItsFileAndShownByItsName()
        SelectFreshDatabase()
        ' An empty Counter.dpr in a Receipts folder under the resource path is enough for the
        ' window to offer a layout named Counter.
        Dim resources = Path.Combine(SqlServer.SqliteFiles.DataFolder, "resources")
        Directory.CreateDirectory(Path.Combine(resources, "Receipts"))
        Dim layoutFile = Path.Combine(resources, "Receipts", "Counter.dpr")
        File.WriteAllText(layoutFile, "")
        modMain.AppOptions.SetOption("resource_path", resources)

        ' The workstation settings window is Friend to the program (the Setup menu opens it).
        Dim settingsForm = GetType(BrateNo.frmDBUpdate).Assembly.GetType("BrateNo.Forms.OptionsHardwareSystemSetup.WorkstationSettingsForm")
        ' The type is Friend, so it is built with Activator.CreateInstance and used as a plain
        ' Form.
        Using settings = CType(Activator.CreateInstance(settingsForm), Form)
            settings.Show()
            ' A receipt type needs a receipt printer.
            settings.Controls.Find("txtReceiptPrinter", True).Single().Text = "Counter Printer"
            CType(settings.Controls.Find("cboReceiptSize", True).Single(), ComboBox).SelectedItem = "Counter"
            CType(settings.Controls.Find("btnOK", True).Single(), Button).PerformClick()
        End Using
        ' The value is kept per workstation and holds the file's full path, not the name shown in
        ' the combo.
        Assert.Equal(layoutFile, modMain.AppOptions.GetOptionByWorkstation("receipt_size"))

        Using reopened = CType(Activator.CreateInstance(settingsForm), Form)
            reopened.Show()
            Assert.Equal("Counter", reopened.Controls.Find("cboReceiptSize", True).Single().Text)
            reopened.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DateWrittenAsCultureTextReadsBackAsADate()
        SelectFreshDatabase()
        Dim written As New Date(2024, 3, 4, 9, 30, 0)

        ' As frmReceipt writes a transaction's time: the date joined into the SQL as text; and as
        ' a form hands a typed date on: culture text in a parameter.
        TestDatabase.Execute("INSERT INTO Transactions (ReceiptID, Amount, CreatedDateStamp) VALUES (1, 5, '" & written & "')")
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = "INSERT INTO Transactions (ReceiptID, Amount, CreatedDateStamp) VALUES (2, 5, ?)"
            ' ToString with no format gives the current culture's date-and-time text. OleDb binds
            ' by position, so the @ name only labels the ?.
            command.Parameters.AddWithValue("@CreatedDateStamp", written.AddDays(1).ToString())
            command.ExecuteNonQuery()
        End Using

        ' Both rows must read back as the Dates written, 9:30 on the 4th and on the 5th. The bound
        ' is midnight on the 4th, joined in as culture text, so both rows pass it; ORDER BY
        ' ReceiptID keeps 1 before 2.
        Assert.Equal({CObj(written), CObj(written.AddDays(1))},
                     Column("SELECT CreatedDateStamp FROM Transactions WHERE CreatedDateStamp >= '" & written.Date & "' ORDER BY ReceiptID"))
    End Sub

    <Fact>
    Public Sub DatabaseUpdateRunsThePendingPatchAndRaisesThePatchLevel()
        SelectFreshDatabase()
        Dim versions As New BrateNo.DatabaseVersion
        Assert.Equal(0, versions.RequiredUpdateCount())

        ' At patch level 8 one patch is pending; after the update the level reads 9 and nothing is
        ' pending.
        modMain.AppOptions.SetOption("db_patch_ver", "8")
        Assert.Equal(1, versions.RequiredUpdateCount())

        ' The update dialog is modal: its OK is pressed once it shows, as the user would.
        Dim pressOk As New Timer With {.Interval = 50}
        AddHandler pressOk.Tick, Sub()
                                     Dim dialog = Application.OpenForms.OfType(Of BrateNo.frmDBUpdate)().FirstOrDefault()
                                     If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                     pressOk.Stop()
                                     CType(dialog.Controls.Find("btnOK", True).Single(), Button).PerformClick()
                                 End Sub
        pressOk.Start()
        Using owner As New Form
            Assert.True(versions.CheckDBVersion(owner))
        End Using

        Assert.Equal("9", modMain.AppOptions.GetOption("db_patch_ver"))
        Assert.Equal(0, versions.RequiredUpdateCount())
    End Sub

    <Fact>
    Public Sub DatabaseUpdateRunsNoLaterVersionAfterAFailedOne()
        SelectFreshDatabase()
        ' Version 1 names a table the schema lacks; version 2 would succeed on its own and runs
        ' outside a transaction.
        Dim commands As New Collection
        commands.Add(New BrateNo.DatabaseVersion.DataCommand With {.Version = 1, .Description = "Fails", .SQL = "UPDATE NoSuchTable SET Missing = 1"})
        commands.Add(New BrateNo.DatabaseVersion.DataCommand With {.Version = 2, .Description = "Later", .SQL = "UPDATE Options SET OptionValue = OptionValue", .NoTransaction = True})
        Using dialog As New BrateNo.frmDBUpdate
            ' colCommands is private, so it is set by reflection before Show, and the dialog then
            ' works through these two commands.
            GetType(BrateNo.frmDBUpdate).GetField("colCommands", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dialog, commands)
            dialog.Show()
            Assert.False(dialog.DoUpdate())
            ' The later version's command stays untouched ("db"), not run ("ok").
            Assert.Equal({"error", "db"}, Find(Of ListView)(dialog, "lvwCommands").Items.Cast(Of ListViewItem).Select(Function(i) i.ImageKey))
        End Using
    End Sub

End Class
