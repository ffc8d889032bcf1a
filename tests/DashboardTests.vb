Imports System.IO
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports Xunit

''' <summary>The start page's dashboards and their widgets, on a fresh database.</summary>
<Collection("modMain")>
Public Class DashboardTests

    ''' <summary>
    ''' Shared so other test classes can start from the same fresh database and admin login.
    ''' </summary>
    Friend Shared Sub SelectFreshDatabase()
        TestDatabase.SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
    End Sub

    ''' <summary>A dashboard saved as the start page's Add New saves it, as NewDashboardForm fills it.</summary>
    Private Shared Function NewDashboard(ByVal name As String, ByVal layout As WidgetLayouts) As DashboardEntity
        ' The layout is stored as its enum name, which is how the dashboard's layout is read back
        ' later.
        Dim dashboard As New DashboardEntity With {.Name = name, .UserId = CurrentUser.UserID, .IsShared = False, .DashboardConfig = layout.ToString()}
        ' An empty result from SaveDashboard is taken as a successful save.
        Assert.Empty(New BrateNo.Services.DashboardService(SqlConnectionString).SaveDashboard(dashboard))
        Return dashboard
    End Function

    <Fact>
    Public Sub WidgetAddedToADashboardIsShownInItsStackWhenTheDashboardIsLoadedAgain()
        SelectFreshDatabase()
        Dim service As New BrateNo.Services.DashboardService(SqlConnectionString)
        ' The widget catalog includes the all-widgets category, and the first category is searched
        ' for the single Contact Information widget.
        Dim contact = service.GetWidgetCategories(New BrateNo.Common.Criteria.DashboardCriteria With {.IncludeAllCategory = True, .UserId = CurrentUser.UserID}) _
                             .First().Widgets.Single(Function(w) w.Name = "Contact Information")
        Dim saved = NewDashboard("Front Counter", WidgetLayouts.WideLeft)

        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            dashboard.LoadDashboard(service.GetDashboardById(saved.Id))
            ' As WidgetSelector's Add: the widget goes last in the first stack and is saved at once.
            dashboard.AddWidget(contact.InternalKey, New UserDashboardWidgetEntity With {.DisplayIndex = -1, .DisplayStack = 1, .DocumentName = "", .UserId = CurrentUser.UserID, .WidgetId = CInt(contact.Id)}, True)
        End Using

        Assert.Contains(service.GetUserDashboardList(CurrentUser.UserID, Nothing, Nothing), Function(d) d.Name = "Front Counter")
        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            dashboard.LoadDashboard(service.GetDashboardById(saved.Id))
            Assert.Equal(WidgetLayouts.WideLeft, dashboard.DashboardLayout)
            ' Loading again rebuilds the widget from its saved row as the ContactInformationWidget
            ' control.
            Dim widget = Assert.IsType(Of BrateNo.Controls.Widgets.ContactInformationWidget)(dashboard.Widgets.Single())
            Assert.Equal("Contact Information", widget.WidgetDocument.Caption)
            ' The widget was added with an empty DocumentName, yet it loads as "Document1", so a
            ' control name was assigned when it was saved.
            Assert.Equal("Document1", widget.WidgetDocument.ControlName)
        End Using
        Dim row = service.GetUserDashboardWidgets(CurrentUser.UserID, CInt(saved.Id)).Single()
        Assert.Equal(1, row.DisplayStack)
        ' The append index of -1 is stored as 0, the first position in an empty stack.
        Assert.Equal(0, row.DisplayIndex)
    End Sub

    <Fact>
    Public Sub WidgetsKeepTheirStacksAcrossALayoutChangeAndAnUnknownWidgetShowsAsNotFound()
        SelectFreshDatabase()
        Dim service As New BrateNo.Services.DashboardService(SqlConnectionString)
        Dim saved = NewDashboard("Vault", WidgetLayouts.ThreeColumn)
        ' A widget of the catalog that this copy of the program does not hold.
        Using command = modMain.SharedConnection.CreateCommand()
            ' Key 10 is a catalog entry that WidgetControls maps to FindIt, which this program has
            ' no control for.
            command.CommandText = "INSERT INTO Widgets (ID, Name, InternalKey) VALUES (10, 'Find It', 10)"
            command.ExecuteNonQuery()
        End Using

        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            dashboard.LoadDashboard(saved)
            dashboard.AddWidget(WidgetControls.ContactInformation, New UserDashboardWidgetEntity With {.DisplayIndex = -1, .DisplayStack = 3, .WidgetId = 1}, True)
            ' Index 0 puts FindIt ahead of the Contact Information widget already appended to
            ' stack 3.
            dashboard.AddWidget(WidgetControls.FindIt, New UserDashboardWidgetEntity With {.DisplayIndex = 0, .DisplayStack = 3, .WidgetId = 10}, True)
            ' Two stacks: the third stack's widgets go into the last one, in their order.
            dashboard.DashboardLayout = WidgetLayouts.DoubleFull
            ' SaveWidgets writes the stacks and order as they stand after the layout change.
            dashboard.SaveWidgets()
        End Using

        Dim rows = service.GetUserDashboardWidgets(CurrentUser.UserID, CInt(saved.Id))
        Assert.Equal({2, 2}, rows.Select(Function(r) r.DisplayStack))
        ' FindIt (Document2) comes before Contact Information (Document1), keeping the order from
        ' stack 3.
        Assert.Equal({"Document2", "Document1"}, rows.Select(Function(r) r.DocumentName))
        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            dashboard.LoadDashboard(saved)
            ' The unknown widget still loads, as a placeholder, in its first position.
            Dim notFound = Assert.IsType(Of BrateNo.Controls.Widgets.WidgetNotFoundWidget)(dashboard.Widgets.First())
            Assert.Equal("Widget Not Found", notFound.Caption)
            ' The tile's menu: only a widget with a configuration right the user holds can be configured.
            Assert.False(notFound.IsConfigurable)
            Assert.True(dashboard.Widgets.Last().IsConfigurable)
            ' Remove is found on the tile's context menu, which belongs to the widget's parent,
            ' and it deletes the saved row at once.
            notFound.Parent.ContextMenuStrip.Items.Cast(Of System.Windows.Forms.ToolStripItem)().Single(Function(i) i.Text = "Remove").PerformClick()
        End Using
        Assert.Equal({"Document1"}, service.GetUserDashboardWidgets(CurrentUser.UserID, CInt(saved.Id)).Select(Function(r) r.DocumentName))
    End Sub

    Private Shared Function AllControls(ByVal parent As System.Windows.Forms.Control) As IEnumerable(Of System.Windows.Forms.Control)
        ' Walks the tree depth first, listing each child before its descendants, so controls
        ' nested at any depth are found.
        Return parent.Controls.Cast(Of System.Windows.Forms.Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    <Fact>
    Public Sub StartPageShowsTheUsersDashboardWithItsWidgetsAndOffersANewOne()
        SelectFreshDatabase()
        Dim service As New BrateNo.Services.DashboardService(SqlConnectionString)
        Dim saved = NewDashboard("Counter", WidgetLayouts.SingleFull)
        ' The widget row is saved straight through the service, without AddWidget, so the start
        ' page must load it from the database alone.
        service.SaveUserDashboardWidgets(New List(Of UserDashboardWidgetEntity) From {
            New UserDashboardWidgetEntity With {.DashboardId = saved.Id, .UserId = CurrentUser.UserID, .DocumentName = "Document1", .DisplayStack = 1, .DisplayIndex = 0, .WidgetId = 1}}, saved.Id, CurrentUser.UserID)

        Using page As New BrateNo.frmStartPage
            page.Show()
            Dim dashboard = AllControls(page).OfType(Of BrateNo.Controls.Dashboards.MainDashboard)().Single()
            Assert.Equal("Counter", dashboard.Dashboard.Name)
            Assert.Equal(WidgetLayouts.SingleFull, dashboard.DashboardLayout)
            Assert.IsType(Of BrateNo.Controls.Widgets.ContactInformationWidget)(dashboard.Widgets.Single())
            Dim choices = AllControls(page).OfType(Of System.Windows.Forms.ToolStrip)().SelectMany(Function(t) t.Items.OfType(Of System.Windows.Forms.ToolStripComboBox)()).Single()
            ' The dashboard chooser lists the user's dashboards followed by an "Add New..." entry.
            Assert.Equal({"Counter", "Add New..."}, choices.Items.Cast(Of BrateNo.Common.POCO.UserDashboard)().Select(Function(d) d.Name))
            Assert.Equal("Counter", CType(choices.SelectedItem, BrateNo.Common.POCO.UserDashboard).Name)
            ' The pane the workflow windows ask for before they refresh the start page's workflow grid.
            Assert.Equal("workflow", page.GetNavBar().SelectedPane.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub StartPageClosedComesBackFromTheFileMenuAndTheMainWindowStillCloses()
        Dim main = ReportWindowsTests.OpenMain()
        Dim page = main.fStart
        ' Closing the start page only hides it: the same instance is brought back later and is not
        ' disposed.
        page.Close()
        Assert.False(page.Visible)
        ' The File menu item brings back that same hidden instance and makes it the active MDI
        ' child.
        SetupTests.MenuItem(main, "&Start Page").PerformClick()
        Assert.Same(page, main.fStart)
        Assert.True(page.Visible AndAlso Not page.IsDisposed)
        Assert.Same(page, main.ActiveMdiChild)
        ' The hidden start page must not stop the main window from closing and disposing.
        main.Close()
        Assert.True(main.IsDisposed)
        modMain.MainForm = Nothing
    End Sub

    ''' <summary>Lets the window messages run (the widget's count and its label's fade) until the condition holds.</summary>
    Private Shared Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        ' Polls every 20 ms while letting messages run, for at most 15 seconds.
        Dim watch = Diagnostics.Stopwatch.StartNew()
        While Not condition() AndAlso watch.Elapsed < TimeSpan.FromSeconds(15)
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' The condition is checked once more after the loop, so a condition met exactly at the
        ' timeout still counts. If it still fails, False goes to the caller's Assert.True.
        Return condition()
    End Function

    <Fact>
    Public Sub DocumentsRecordedWidgetCountsTheDocumentsOfItsRangeAndTheDashboardKeepsTheRange()
        SelectFreshDatabase()
        ' Two documents are recorded today at 9 and 10 o'clock and one a year earlier, so "today"
        ' counts 2 and "last year" counts 1.
        For Each doc In {Tuple.Create(1, Today.AddHours(9)), Tuple.Create(2, Today.AddHours(10)), Tuple.Create(3, Today.AddYears(-1))}
            Using command = modMain.SharedConnection.CreateCommand()
                ' The three "?" markers are filled in the order the parameters are added below.
                command.CommandText = "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (?, ?, ?)"
                command.Parameters.AddWithValue("@DocID", doc.Item1)
                command.Parameters.AddWithValue("@DocNumber", "D-" & doc.Item1)
                command.Parameters.AddWithValue("@Recorded", doc.Item2)
                command.ExecuteNonQuery()
                ' The parameters are cleared because the next statement reuses the command with
                ' its values written inline.
                command.Parameters.Clear()
                command.CommandText = "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (" & doc.Item1 & ", 1, 1)"
                command.ExecuteNonQuery()
            End Using
        Next
        Dim saved = NewDashboard("Recording", WidgetLayouts.DoubleFull)
        ' Searches all of the widget's descendants, and Single asserts the name is unique.
        Dim find = Function(widget As System.Windows.Forms.Control, name As String) widget.Controls.Find(name, True).Single()

        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            dashboard.LoadDashboard(saved)
            dashboard.AddWidget(WidgetControls.DocumentsRecorded, New UserDashboardWidgetEntity With {.DisplayIndex = -1, .DisplayStack = 1, .WidgetId = 4}, True)
            Dim widget = dashboard.Widgets.Single()
            ' Today's documents first; then the user picks Last Year.
            Assert.True(PumpUntil(Function() find(widget, "LabelCount").Text = "2"))
            ' Setting SelectedValue is how the user's pick of Last Year is made.
            CType(find(widget, "ComboBoxDateFilter"), System.Windows.Forms.ComboBox).SelectedValue = CInt(DocumentsRecordedDateFilters.LastYear)
            Assert.True(PumpUntil(Function() find(widget, "LabelCount").Text = "1"))
        End Using

        Using dashboard As New BrateNo.Controls.Dashboards.MainDashboard
            ' The dashboard is reloaded from the database, so the chosen range must have been
            ' saved with the widget.
            dashboard.LoadDashboard(New BrateNo.Services.DashboardService(SqlConnectionString).GetDashboardById(saved.Id))
            Dim widget = dashboard.Widgets.Single()
            Assert.Equal(CInt(DocumentsRecordedDateFilters.LastYear), CType(find(widget, "ComboBoxDateFilter"), System.Windows.Forms.ComboBox).SelectedValue)
            Assert.True(PumpUntil(Function() find(widget, "LabelCount").Text = "1"))
        End Using
    End Sub

    <Fact>
    Public Sub WeatherWidgetSavedWithItsZipCodeUnchangedStillRefreshesOnItsTimer()
        Using host As New System.Windows.Forms.Form, widget As New BrateNo.Controls.Widgets.WeatherWidget(False)
            host.Controls.Add(widget)
            host.Show()
            Dim header = widget.Controls.Find("LabelHeader", True).Single()
            ' Setting the zip code starts a fetch, and its failure shows in the header.
            widget.ZipCode = "49503"
            ' The weather address can't be reached here.
            Assert.True(PumpUntil(Function() header.Text = "Weather data currently unavailable."))

            widget.ShowConfiguration()
            ' Save is pressed with the zip code unchanged, the case where the refresh timer must
            ' keep running.
            CType(widget.Controls.Find("SimpleButtonSave", True).Single(), System.Windows.Forms.Button).PerformClick()
            ' The private refresh timer is read through reflection so it can be ticked.
            Dim timer = GetType(BrateNo.Controls.Widgets.WeatherWidget).GetField("_refreshTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(widget)
            ' Timer.OnTick is called directly to fire the refresh without waiting for the
            ' interval.
            GetType(System.Windows.Forms.Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})

            ' The header changes at once, so the tick starts a new fetch straight away.
            Assert.Equal("Retrieving Weather...", header.Text)
            Assert.True(PumpUntil(Function() header.Text = "Weather data currently unavailable."))
        End Using
    End Sub

End Class
