Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The program's own modules (titles, birth and death, ...) as its forms and controls call them,
''' on a fresh database.
''' </summary>
<Collection("modMain")>
Public Class ModulesTests

    ''' <summary>
    ''' Calls the program's lookup dialog, repositories, search control, notification module and
    ''' report as their screens do, each test on a freshly selected database. The results are read
    ''' back through the repositories. Find searches a form's nested containers for a control by
    ''' name, and Single fails when the name is missing or repeated. Rows are seeded with
    ''' TestDatabase.Execute or through the providers. Tests in the modMain collection share that
    ''' module's state, so they do not run at the same time.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    <Fact>
    Public Sub TitleLookupValueAddedAndEditedInTheLookupDialogIsListedForTheTitleForm()
        SelectFreshDatabase()

        ' DataUpdate names the lookup kind, and UpdateLookup writes the fields without the dialog
        ' being shown.
        Using dialog As New BrateNo.TitleSingleLookup With {.DataUpdate = "Color", .Codes = New List(Of String)}
            Find(Of TextBox)(dialog, "txtCode").Text = "BLK"
            Find(Of TextBox)(dialog, "txtName").Text = "Black"
            Find(Of CheckBox)(dialog, "chkActive").Checked = True
            dialog.UpdateLookup()
        End Using
        ' Single fails unless exactly one active color was saved; CodeNameCombo joins code and
        ' name as "code - name".
        Dim black = New CSA.Titles.Data.Repository().Colors.GetAllActive().Single()
        Assert.Equal("BLK - Black", black.CodeNameCombo)

        ' EditMode with Obj set to the saved color makes UpdateLookup change that row, giving it a
        ' new name and making it inactive.
        Using dialog As New BrateNo.TitleSingleLookup With {.DataUpdate = "Color", .EditMode = True, .Obj = black, .Codes = New List(Of String)}
            Find(Of TextBox)(dialog, "txtCode").Text = "BLK"
            Find(Of TextBox)(dialog, "txtName").Text = "Jet Black"
            Find(Of CheckBox)(dialog, "chkActive").Checked = False
            dialog.UpdateLookup()
        End Using
        ' Refreshes the title colors, as the title form's list needs after an edit.
        BrateNo.UpdateTitlesLookups(CSA.Titles.Domain.LookupType.TitleColors)

        ' The inactive color drops out of GetAllActive, but GetAll still holds the single renamed
        ' row, so the edit updated rather than added.
        Assert.Empty(New CSA.Titles.Data.Repository().Colors.GetAllActive())
        Assert.Equal("Jet Black", New CSA.Titles.Data.Repository().Colors.GetAll().Single().Name)
    End Sub

    <Fact>
    Public Sub BirthRecordSearchMatchesKindNamesAndDocumentDates()
        SelectFreshDatabase()
        ' One birth and one death, recorded two months apart; the surnames differ by one letter,
        ' so a StartsWith "Lars" search catches both and the type decides.
        TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (1, '2026-000001', '2026-03-02 10:00:00')",
                "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (2, '2026-000002', '2026-05-02 10:00:00')",
                "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, LastName, Gender, Mother, BirthDate) VALUES (1, 'Birth', 'Anna', 'Larson', 'female', 'Marie Larson', '2026-02-27')",
                "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, LastName, Gender, DeathDate) VALUES (2, 'Death', 'Carl', 'Larsen', 'male', '2026-04-30')")
        Dim repository As New Tyler.BirthAndDeath.Data.Repository

        Dim births = repository.BirthsAndDeaths.Search(New Tyler.BirthAndDeath.SearchCriteria With {
            .Type = Tyler.BirthAndDeath.Enums.Types.Birth, .LastName = "Lars", .LastNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith})
        ' The stored mother's surname is capitalised, so an EndsWith match on "larson" also shows
        ' that the comparison ignores case.
        Dim byMother = repository.BirthsAndDeaths.Search(New Tyler.BirthAndDeath.SearchCriteria With {
            .Mother = "larson", .MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith})
        ' The record date range and the gender together pick the death record.
        Dim recordedInMay = repository.BirthsAndDeaths.Search(New Tyler.BirthAndDeath.SearchCriteria With {
            .RecDateFrom = #5/1/2026#, .RecDateTo = #5/31/2026#, .Gender = "male"})

        Assert.Equal("2026-000001", births.Single().DocNumber)
        Assert.Equal(#2/27/2026#, births.Single().BirthDate.Value)
        Assert.Equal("Anna", byMother.Single().FirstName)
        Assert.Equal(Tyler.BirthAndDeath.Enums.Types.Death, recordedInMay.Single().Type)
        ' Equals on "Ann" does not match "Anna", so Equals is an exact match, not a prefix.
        Assert.Empty(repository.BirthsAndDeaths.Search(New Tyler.BirthAndDeath.SearchCriteria With {.FirstName = "Ann", .FirstNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Equals}))
    End Sub

    <Fact>
    Public Sub ProtectedVinPromptShowsTheReasonOfTheFlagInForceOnly()
        SelectFreshDatabase()
        Dim provider = New CSA.Titles.Data.Repository().ProtectedVinProvider
        ' Two flags on one VIN: one that expired a year ago and a current one with no expiration
        ' date.
        provider.Add(New CSA.Titles.Domain.ProtectedVin With {.VIN = "1FTSW21P34ED12345", .StartDate = Today.AddYears(-2), .ExpirationDate = Today.AddYears(-1), .Reason = "Old theft report", .UserID = 1, .DateStamp = Now})
        Dim current As New CSA.Titles.Domain.ProtectedVin With {.VIN = "1FTSW21P34ED12345", .StartDate = Today.AddDays(-1), .Reason = "Court hold", .UserID = 1, .DateStamp = Now}
        provider.Add(current)

        Using prompt As New BrateNo.AllowProtectedVinChangeForm With {.HasPermissions = True, .Action = "Transfer", .VIN = "1FTSW21P34ED12345", .TitleNumber = "T100"}
            prompt.Show()
            ' Only the reason of the flag in force is shown, not the expired one.
            Assert.Equal("Reason: Court hold", Find(Of Label)(prompt, "ReasonLabel").Text)
            prompt.Close()
        End Using

        ' Ending the current flag yesterday leaves none in force: GetReason gives an empty string
        ' and GetAll(False) nothing, while GetAll(True) still returns both in the order added.
        current.ExpirationDate = Today.AddDays(-1)
        provider.Update(current)
        Assert.Equal("", provider.GetReason("1FTSW21P34ED12345"))
        Assert.Empty(provider.GetAll(False))
        Assert.Equal({"Old theft report", "Court hold"}, provider.GetAll(True).Select(Function(v) v.Reason))
    End Sub

    <Fact>
    Public Sub DocumentIsRestrictedByTheTypeOfItsInstruments()
        SelectFreshDatabase()
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Restricted) VALUES (1, 'Warranty Deed', 0)",
                "INSERT INTO Instruments (InstrumentID, Name, Restricted) VALUES (2, 'Military Discharge', 1)",
                "INSERT INTO Documents (DocID, DocNumber) VALUES (10, '2026-000010')",
                "INSERT INTO Documents (DocID, DocNumber) VALUES (11, '2026-000011')",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (10, 1, 1)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (11, 1, 1)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (11, 2, 0)")

        Assert.True(BrateNo.DocumentsModule.DocExists(10))
        ' 12 has no row.
        Assert.False(BrateNo.DocumentsModule.DocExists(12))
        Assert.False(BrateNo.DocumentsModule.IsDocRestricted(10))
        ' Document 11's restricted instrument is not primary, yet it restricts the document;
        ' document 10 has only the unrestricted deed.
        Assert.True(BrateNo.DocumentsModule.IsDocRestricted(11))
    End Sub

    <Fact>
    Public Sub PackageStatusNotificationReachesTheListenersOfThisCopyForTheUsersOfTheQueue()
        Dim received As New List(Of BrateNoNotificationModule.INotification)
        Dim broadcasts As New List(Of String)
        ' The handlers are kept in variables so the same delegates can be removed in Finally; the
        ' events are shared, so a handler left attached would keep collecting later tests'
        ' notifications.
        Dim onERecording = Sub(sender As Object, e As BrateNoNotificationModule.NotificationEventArgs) received.Add(e.Notification)
        Dim onBroadcast = Sub(sender As Object, e As BrateNoNotificationModule.NotificationEventArgs) broadcasts.Add(e.Notification.Message)
        AddHandler BrateNoNotificationModule.NotificationEventManager.ERecordingBroadcast, onERecording
        AddHandler BrateNoNotificationModule.NotificationEventManager.BroadcastReceived, onBroadcast
        Try
            Dim notification = BrateNoNotificationModule.MessageFactory.GetContainer(BrateNoNotificationModule.NotifyType.ERecord)
            notification.Message = "eRecord Status Change"
            notification.Data = New BrateNoNotificationModule.ERecordNotificationPackage With {.Id = 7, .Number = "P-7", .CurrentQueueId = 2, .RelatedUserIds = New List(Of Integer) From {1, 4}}
            ' The lists are read right after Notify without any wait.
            BrateNoNotificationModule.NotificationConnector.Notify(notification, "")
            Dim broadcast = BrateNoNotificationModule.MessageFactory.GetContainer(BrateNoNotificationModule.NotifyType.Broadcast)
            broadcast.Message = "Closing at noon"
            BrateNoNotificationModule.NotificationConnector.Notify(broadcast, "")
        Finally
            RemoveHandler BrateNoNotificationModule.NotificationEventManager.ERecordingBroadcast, onERecording
            RemoveHandler BrateNoNotificationModule.NotificationEventManager.BroadcastReceived, onBroadcast
        End Try

        Dim eRecording = Assert.IsType(Of BrateNoNotificationModule.ERecordingNotification)(received.Single())
        ' User 4 is among RelatedUserIds and is notified; 2 is the CurrentQueueId value, not a
        ' related user, and is not.
        Assert.True(eRecording.ShouldBeNotified(4))
        Assert.False(eRecording.ShouldBeNotified(2))
        ' ERecordingBroadcast got only the eRecord item, and BroadcastReceived got the broadcast
        ' message.
        Assert.Equal({"Closing at noon"}, broadcasts)
    End Sub

    <Fact>
    Public Sub DealersTitleReportListsTheTitlesIssuedInTheRangeByNumber()
        SelectFreshDatabase()
        ' Two titles inside the range, inserted out of number order, and one issued just after it.
        TestDatabase.Execute("INSERT INTO Titles (Number, IssueDate, Make1, VIN, OwnerName) VALUES ('T-102', '2026-03-31 16:30:00', 'FORD', '1FAFP40634F172825', 'SMITH JOHN')",
                "INSERT INTO Titles (Number, IssueDate, Make1, VIN, OwnerName) VALUES ('T-101', '2026-03-01 09:00:00', 'CHEV', '1GCEK19T3XE123456', 'DOE JANE')",
                "INSERT INTO Titles (Number, IssueDate, Make1, VIN, OwnerName) VALUES ('T-103', '2026-04-01 08:00:00', 'DODGE', '1B7HF16Y0WS123456', 'ROE RICHARD')")

        Dim report As New BrateNo.DealersTitleReport
        ' The title issued at 16:30 on the range's last day is included, so the end date covers
        ' the whole day.
        report.DataSource = New CSA.Titles.Data.Repository().TitlesReports.GetDealerReport(#3/1/2026#, #3/31/2026#)
        report.Run()

        Dim rows = CType(report.DataSource, DataTable).Rows.Cast(Of DataRow)()
        ' Rows come back in number order, T-101 before T-102, though inserted the other way.
        Assert.Equal({"T-101", "T-102"}, rows.Select(Function(r) CStr(r("Number"))))
        Assert.Equal("SMITH JOHN", rows.Last()("OwnerName"))
    End Sub

    <Fact>
    Public Sub BirthDeathSearchBarFindsTheBirthsByTheNameTyped()
        SelectFreshDatabase()
        ' Both records share one document and one surname, so only the record type tells them
        ' apart.
        TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber) VALUES (1, '2026-000001')",
                "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, LastName) VALUES (1, 'Birth', 'Anna', 'Larson')",
                "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, LastName) VALUES (1, 'Death', 'Carl', 'Larson')")

        Dim found As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath) = Nothing
        Using searchBar As New BrateNo.BirthDeathSearchControl
            ' Only a non-empty result is kept, so an empty callback does not end the wait early.
            AddHandler searchBar.FoundBirthDeath, Sub(records, criteria) If records.Count > 0 Then found = records
            Find(Of TextBox)(searchBar, "LastNameTextBox").Text = "Lars"
            Find(Of ComboBox)(searchBar, "LastNameSearchTypeComboBox").Text = "Starts With"
            Find(Of RadioButton)(searchBar, "BirthRadioButton").Checked = True
            searchBar.StartSearch()
            ' The result arrives through FoundBirthDeath, so the loop pumps messages and sleeps 20
            ' ms a turn, for up to 20 seconds.
            Dim waited = Stopwatch.StartNew()
            While found Is Nothing AndAlso waited.Elapsed.TotalSeconds < 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        End Using

        ' If the wait ran out, found is Nothing and the test fails here.
        Assert.Equal("Anna", found.Single().FirstName)
    End Sub

    <Fact>
    Public Sub ProtectedVinAddedInItsDialogFlagsTheVinUntilItExpires()
        SelectFreshDatabase()
        ' CurrentUser is logged in before the dialog saves.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        Dim repo As New CSA.Titles.Data.Repository()

        ' As the protected VIN list's Add opens it: a VIN with a good check digit and an expiration date.
        Using dialog As New BrateNo.ProtectedVinEditForm With {.MyRepo = repo}
            dialog.Show()
            Find(Of TextBox)(dialog, "VinTextBox").Text = "1M8GDM9AXKP042788"
            Find(Of BrateNo.CustomDatePicker)(dialog, "ExpirationDatePicker").Date = Today.AddMonths(6)
            Find(Of TextBox)(dialog, "ReasonTextBox").Text = "Stolen vehicle report"
            Find(Of Button)(dialog, "btnOK").PerformClick()
        End Using

        ' The new flag is in force until its expiration six months ahead, so GetAll(False) returns
        ' it.
        Dim flag = repo.ProtectedVinProvider.GetAll(False).Single()
        Assert.Equal({"1M8GDM9AXKP042788", "Stolen vehicle report"}, {flag.VIN, flag.Reason})
        ' Only the date part is compared, in case the stored value carries a time.
        Assert.Equal(Today.AddMonths(6), flag.ExpirationDate.Value.Date)
        Assert.Equal("Stolen vehicle report", repo.ProtectedVinProvider.GetReason("1M8GDM9AXKP042788"))
    End Sub

End Class
