Imports System.Xml.Linq
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' eRecording management: the packages in their workflow queues as the eRecording controllers
''' read and save them (ERecordingModule), and the queues, users and action items of the
''' eRecording workflow management window, on a fresh database.
''' </summary>
<Collection("modMain")>
Public Class ERecordingTests

    <Fact>
    Public Sub RejectedPackageIsNoLongerPendingAndItsQueueUsersAreTheOnesToNotify()
        ' Every test in this class inserts rows with fixed IDs, so each one starts on a fresh
        ' database.
        SelectFreshDatabase()
        ' Two queues of type 2 are created. Review (15) is linked to users 11 and 12, and Receipt
        ' (16) only to user 13. Package 20 starts in Review with StatusID 1, so at first the users
        ' to notify are those of Review.
        TestDatabase.Execute("INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (15, 'Review', 2, 1, 1)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (16, 'Receipt', 2, 99, 1)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (11, 15, 1)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (12, 15, 0)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (13, 16, 1)",
                "INSERT INTO ePackage (ePackageID, StatusID, PackageNumber, WorkflowTaskID) VALUES (20, 1, 'PKG-20', 15)")

        ' StatusID 1 counts as received. The queue's users are sorted before comparing with {11,
        ' 12}, so the check does not depend on the order the query returns them in.
        Assert.True(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))
        Assert.Equal({11, 12}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(15).OrderBy(Function(id) id))

        ' Only the ID, number, target queue and status are set, and SavePackage stores the new
        ' queue and the Rejected status together.
        ERecordingModule.Repository.Packages.SavePackage(New ERecordingModule.RequestPackage With {
            .ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 16, .Status = ERecordingModule.TypeDefinition.PackageStatus.Rejected})

        ' A Rejected package is no longer received, and its stored StatusID becomes 4. Its queue
        ' moves to 16, so the users with access are now Receipt's (only 13), not Review's 11 and
        ' 12.
        Assert.False(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))
        Assert.Equal(4L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal(16L, CLng(TestDatabase.Scalar("SELECT WorkflowTaskID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal({13}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(16))
    End Sub

    ''' <summary>
    ''' Searches the whole control tree by name. Single throws when the name is missing or found
    ''' twice, and CType throws on the wrong control type, so a renamed or retyped control fails the
    ''' test at this point.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Ticks the one item whose text matches exactly. Single throws if no item or more than one
    ''' item has that text.
    ''' </summary>
    Private Shared Sub Check(ByVal list As ListView, ByVal text As String)
        list.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = text).Checked = True
    End Sub

    <Fact>
    Public Sub QueueAddedInTheWorkflowManagementWindowGivesItsUserAccessToThePackagesInIt()
        SelectFreshDatabase()
        ' The form is given a new temporary resource_path holding an empty Labels folder. The
        ' later user test shows that files in Labels are offered as stamps, so here none are
        ' offered.
        Dim resources = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(resources, "Labels"))
        modMain.AppOptions.SetOption("resource_path", resources)
        ' User 11 holds the er_access key through role 5. With one active action item and the
        ' existing Receipt queue, the form has a user, an action item and a queue to offer.
        TestDatabase.Execute("INSERT INTO Users (UserID, UserName, Active, SystemUser) VALUES (11, 'clerk', 1, 0)",
                "INSERT INTO UserRoles (UserID, RoleID) VALUES (11, 5)",
                "INSERT INTO RoleKeys (RoleID, KeyID) VALUES (5, 'er_access')",
                "INSERT INTO ActionItems (ID, Title, Active, Sort, Type) VALUES (1, 'Check legal description', 1, 1, 1)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (16, 'Receipt', 2, 99, 1)")

        ' The form is shown before any control is touched, so its load has filled the lists and
        ' the tree that the checks below look up by text.
        Using form As New BrateNo.eRecordingManagementForm
            form.Show()
            ' These values describe a new queue: Review, with sort 2 and group 1, one action item,
            ' the move-on step and the clerk. The step text must match a step that a new database
            ' already holds.
            Find(Of TextBox)(form, "TaskNameTextBox").Text = "Review"
            Find(Of TextBox)(form, "TaskSortTextBox").Text = "2"
            Find(Of TextBox)(form, "TaskGroupTextBox").Text = "1"
            Check(Find(Of ListView)(form, "TaskActionItemsListView"), "Check legal description")
            Check(Find(Of ListView)(form, "TaskStepsListView"), "Move To Next Queue")
            Check(Find(Of ListView)(form, "TaskUsersListView"), "clerk")
            Find(Of Button)(form, "TaskSaveButton").PerformClick()

            ' The status label reports the save. Review, with sort 2, is listed ahead of Receipt,
            ' with sort 99, even though Receipt was stored first.
            Assert.Equal("Queue Saved.", Find(Of Label)(form, "StatusLabel").Text)
            Assert.Equal({"Review", "Receipt"}, Find(Of TreeView)(form, "ItemTreeView").Nodes("TaskNode").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            form.Close()
        End Using

        ' The form assigns the new queue's ID, so the test reads it back by name and type. The
        ' ticked step is stored as WorkflowStepID 4 (move on), and only the ticked user gets
        ' access to the queue.
        Dim queueId = CInt(TestDatabase.Scalar("SELECT TaskID FROM WorkflowTasks WHERE TaskName = 'Review' AND Type = 2"))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM WorkflowTaskActionItems WHERE TaskID = " & queueId & " AND ActionItemID = 1")))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM WorkflowTaskSteps WHERE WorkflowTaskID = " & queueId & " AND WorkflowStepID = 4")))
        Assert.Equal({11}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(queueId))
    End Sub

    <Fact>
    Public Sub VendorsAreListedAndAKnownVendorAlreadySetUpIsNotOfferedAgain()
        SelectFreshDatabase()
        ' A vendor with code SIMP is set up in advance. It must appear in the list and must be
        ' missing from the editor's choices.
        TestDatabase.Execute("INSERT INTO eVendors (eVendorID, VendorName, VendorCode, PaymentType, Username) VALUES (1, 'Simpifile', 'SIMP', 'Charge', 'simp')")

        Using list As New BrateNo.eRecordingManageVendorsForm
            ' LoadVendors is called directly, without showing the form. The single row's columns
            ' read name, code, payment type and username, in that order.
            list.LoadVendors()
            Dim row = Find(Of ListView)(list, "VendorListView").Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"Simpifile", "SIMP", "Charge", "simp"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        End Using

        ' The editor is opened with no vendor, so its title reads "Add eVendor". Its name choices
        ' are key/value pairs whose Value is the vendor code. The code already in eVendors is left
        ' out, while another known code stays.
        Using editor As New BrateNo.eRecordingVendorEditorForm
            Dim offered = Find(Of ComboBox)(editor, "NameComboBox").Items.Cast(Of KeyValuePair(Of String, String)).Select(Function(v) v.Value).ToList()
            Assert.DoesNotContain("SIMP", offered)
            Assert.Contains("INGEO", offered)
            Assert.Equal("Add eVendor", editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VendorSavedThroughTheServiceIsListedWithItsCustomer()
        ' TestDatabase.Create returns the connection string of a new database, and the service
        ' works only through that string.
        Dim connectionString = TestDatabase.Create()
        Dim service As New BrateNo.Services.ERecordingService(connectionString)
        Dim vendor As New BrateNo.Common.POCO.EVendor With {
            .VendorName = "Simplifile", .VendorCode = "SIMP", .CustomerID = 7, .PaymentType = "ACH",
            .Username = "simp", .Password = "secret", .RetypePassword = "secret"}

        ' SaveEVendor returns a list of validation items, and an empty list means the vendor was
        ' stored.
        Assert.Empty(service.SaveEVendor(vendor, True))

        ' Saving writes the generated ID back into the same EVendor object.
        Assert.NotEqual(0, vendor.EVendorID)
        ' A lookup by code returns the stored name, payment type, username and customer.
        ' GetEVendorName maps the same code to the name alone.
        Dim stored = service.GetEVendorFromCode("SIMP")
        Assert.Equal({"Simplifile", "ACH", "simp"}, {stored.VendorName, stored.PaymentType, stored.Username})
        Assert.Equal(7, stored.CustomerID)
        Assert.Equal("Simplifile", service.GetEVendorName("SIMP"))
    End Sub

    <Fact>
    Public Sub VendorWithATakenCodeOrNoCustomerOrUnmatchedPasswordsIsNotSaved()
        Dim connectionString = TestDatabase.Create()
        Dim service As New BrateNo.Services.ERecordingService(connectionString)
        ' A first vendor is saved so that code SIMP is already taken.
        Assert.Empty(service.SaveEVendor(New BrateNo.Common.POCO.EVendor With {
            .VendorName = "Simplifile", .VendorCode = "SIMP", .CustomerID = 7, .Username = "simp", .Password = "a", .RetypePassword = "a"}, True))

        ' This vendor breaks three rules at once: its code is taken, its CustomerID is 0, and its
        ' two passwords differ.
        Dim clash As New BrateNo.Common.POCO.EVendor With {
            .VendorName = "Other", .VendorCode = "SIMP", .CustomerID = 0, .Username = "other", .Password = "a", .RetypePassword = "b"}
        Dim messages = service.SaveEVendor(clash, True).Select(Function(item) item.Message).ToList()

        ' All three messages come back, in this order, so validation does not stop at the first
        ' failure. Nothing is saved: the ID stays 0 and SIMP still names the first vendor.
        Assert.Equal({"A vendor already exists with this code. Please enter a different code.",
                      "Customer is required. Please select a customer.",
                      "Passwords do not match."}, messages)
        Assert.Equal(0, clash.EVendorID)
        Assert.Equal("Simplifile", service.GetEVendorName("SIMP"))
    End Sub

    <Fact>
    Public Sub RejectedPackageKeepsItsReasonAndIsListedAsThePriorOfItsResubmission()
        Dim connectionString = TestDatabase.Create()
        Dim service As New BrateNo.Services.ERecordingService(connectionString)
        ' This database is reached only through its connection string, so the rows go in through
        ' one command, with the statements joined by semicolons. Package 21 names PKG-20 as its
        ' prior package.
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                command.CommandText = "INSERT INTO Users (UserID, UserName, Active, SystemUser) VALUES (11, 'clerk', 1, 0);" &
                    "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (16, 'Receipt', 2, 99, 1);" &
                    "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (15, 'Review', 2, 1, 1);" &
                    "INSERT INTO ePackage (ePackageID, StatusID, PackageNumber, WorkflowTaskID, GovToGovePackageFileName) VALUES (20, 1, 'PKG-20', 15, '');" &
                    "INSERT INTO ePackage (ePackageID, StatusID, PackageNumber, WorkflowTaskID, GovToGovePackageFileName, PriorPackageNumber) VALUES (21, 1, 'PKG-21', 15, '', 'PKG-20')"
                command.ExecuteNonQuery()
            End Using
        End Using

        ' The rejection reason, the status change and the history entry are three separate calls.
        ' The history row's user and time are what the rejected-by and prior-listing queries
        ' report.
        service.AddEPackageRejection(New BrateNo.Common.Entities.EPackageRejectionEntity With {
            .EPackageId = 20, .DocumentSequence = 1, .ERejectionReasonId = 2, .ERejectionText = "Legal description missing"})
        service.UpdatePackageStatus(20, BrateNo.Common.Enums.ePackageStatus.Rejected)
        service.PostEPackageHistoryEntity(New BrateNo.Common.Entities.EPackageHistoryEntity With {
            .ePackageID = 20, .StatusID = BrateNo.Common.Enums.ePackageStatus.Rejected, .UserID = 11,
            .DateTime = New Date(2026, 3, 2, 10, 0, 0), .Title = "Rejected", .Details = "Returned to submitter"})

        ' The rejecting user's name comes from history user 11. Package 21's starting queue is its
        ' queue 15. PKG-20 has one rejection.
        Assert.Equal("clerk", service.GetRejectedByUser(20))
        Assert.Equal(15, service.GetStartingQueueForPackage(21))
        Assert.Equal(1, service.GetRejectionCount("PKG-20"))
        ' The prior listing for PKG-20 has one entry, carrying the history row's time and details
        ' plus the per-document reason with its sequence. PKG-21 yields no entry.
        Dim prior = service.GetPriorPackageListing("PKG-20").Single()
        Assert.Equal(New Date(2026, 3, 2, 10, 0, 0), prior.RejectedOn)
        Assert.Equal("Returned to submitter", prior.Details)
        Dim reason = prior.DocumentRejections.Single()
        Assert.Equal(1, reason.DocumentSequence)
        Assert.Equal("Legal description missing", reason.RejectedReason)
        Assert.Empty(service.GetPriorPackageListing("PKG-21"))
    End Sub

    ''' <summary>
    ''' The eRecording queues Review (sort 1: reject, move on) and Receipt (sort 99: finalize, close the tab), of the
    ''' workflow steps a new database holds (2 finalize, 3 reject, 4 move on, 5 close the tab).
    ''' </summary>
    Private Shared Sub AddWorkflowQueues()
        ' Package 20 starts in Review with status 1 and an empty file name. User 1 has Review as
        ' its default view, so user 1 has an unchecked package there.
        TestDatabase.Execute("INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (15, 'Review', 2, 1, 1)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (16, 'Receipt', 2, 99, 1)",
                "INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (15, 4)",
                "INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (15, 3)",
                "INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (16, 5)",
                "INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (16, 2)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (1, 15, 1)",
                "INSERT INTO ePackage (ePackageID, StatusID, PackageNumber, WorkflowTaskID, GovToGovePackageFileName) VALUES (20, 1, 'PKG-20', 15, '')")
        ' Logging in as admin sets the current user. The later asserts show this is user 1 and
        ' that rejections are recorded under its name.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
    End Sub

    <Fact>
    Public Sub PackageWithoutRejectionsMovesOnFromReviewAndIsAcceptedAtTheReceiptQueue()
        SelectFreshDatabase()
        AddWorkflowQueues()
        ' Before any run, the current user has a package in its queue that is still unchecked.
        Assert.True(ERecordingModule.Repository.Packages.UserHasUncheckedPackages(CInt(modMain.CurrentUser.UserID)))
        Dim package As New ERecordingModule.RequestPackage With {.ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 15, .Status = ERecordingModule.TypeDefinition.PackageStatus.Received}
        ' The status callback receives the package after each step, and its queue ID is collected.
        ' The close-tab callback records whether it was called.
        Dim told As New List(Of Integer)
        Dim tabClosed As Boolean = False
        Dim controller As New ERecordingModule.ERecordingStateController With {
            .SendStatusCallback = Sub(e) told.Add(e.Value.CurrentQueueId), .CloseTabCallback = Sub() tabClosed = True}

        ' In Review there are no rejection reasons, so the move-on step runs. After saving, the
        ' queue is 16, the package is still received, and the tab is not closed yet.
        Assert.Equal(ERecordingModule.TypeDefinition.StepStatus.Complete, controller.Process(package))
        ERecordingModule.Repository.Packages.SavePackage(package)
        Assert.Equal(16, package.CurrentQueueId)
        Assert.True(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))
        Assert.False(tabClosed)

        ' In Receipt, the finalize step stores StatusID 2 with an "Accepted" history row, and the
        ' close-tab step calls its callback. Both status notifications carried queue 16, and no
        ' unchecked package is left for the user.
        Assert.Equal(ERecordingModule.TypeDefinition.StepStatus.Complete, controller.Process(package))
        ERecordingModule.Repository.Packages.SavePackage(package)
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal("Accepted", CStr(TestDatabase.Scalar("SELECT Title FROM ePackageHistory WHERE ePackageID = 20 AND StatusID = 2")))
        Assert.True(tabClosed)
        Assert.Equal({16, 16}, told)
        Assert.False(ERecordingModule.Repository.Packages.UserHasUncheckedPackages(CInt(modMain.CurrentUser.UserID)))
    End Sub

    <Fact>
    Public Sub PackageWithARejectionReasonIsRejectedAtReviewByTheUserAndStaysThere()
        SelectFreshDatabase()
        AddWorkflowQueues()
        ' One stored rejection reason for document 1 makes the Review run reject the package
        ' instead of moving it on.
        TestDatabase.Execute("INSERT INTO ePackageRejections (ePackageID, DocumentSequence, eRejectionReasonID, eRejectionText) VALUES (20, 1, 2, 'Missing signature')")
        Dim package As New ERecordingModule.RequestPackage With {.ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 15, .Status = ERecordingModule.TypeDefinition.PackageStatus.Received}

        ' A controller built without callbacks still completes the run.
        Assert.Equal(ERecordingModule.TypeDefinition.StepStatus.Complete, New ERecordingModule.ERecordingStateController().Process(package))
        ERecordingModule.Repository.Packages.SavePackage(package)

        ' The package is Rejected, stays in queue 15, and is stored with StatusID 4. The service
        ' reads the same database through modMain's connection string and names admin as the
        ' rejecting user.
        Assert.Equal(ERecordingModule.TypeDefinition.PackageStatus.Rejected, package.Status)
        Assert.Equal(15, package.CurrentQueueId)
        Assert.Equal(4L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal("admin", New BrateNo.Services.ERecordingService(modMain.SqlConnectionString).GetRejectedByUser(20))
    End Sub

    <Fact>
    Public Sub ResetPutsThePackageBackInTheFirstQueueAndAStepThatCannotRunFailsTheRun()
        SelectFreshDatabase()
        AddWorkflowQueues()
        ' Receipt's finalize step becomes a move-on step, so the last queue has nowhere to move
        ' to. Step 9 is registered with an Instance naming a type that does not exist.
        TestDatabase.Execute("UPDATE WorkflowTaskSteps SET WorkflowStepID = 4 WHERE WorkflowTaskID = 16 AND WorkflowStepID = 2",
                "INSERT INTO WorkflowSteps (ID, Name, Instance, Active, Sort) VALUES (9, 'Custom', 'ERecordingModule.Workflow.NoSuchStep', 1, 9)")
        Dim package As New ERecordingModule.RequestPackage With {.ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 16, .Status = ERecordingModule.TypeDefinition.PackageStatus.Received}
        Dim controller As New ERecordingModule.ERecordingStateController

        ' A step that cannot run makes Process return Failed, with the reason in Messages, rather
        ' than throwing.
        Assert.Equal(ERecordingModule.TypeDefinition.StepStatus.Failed, controller.Process(package))
        Assert.Equal({"There is no queue after this one to move the package to."}, controller.Messages)

        ' Reset returns the first queue, Review (sort 1), and also stores it on the package row
        ' with a received status.
        Assert.Equal(15, controller.Reset(package))
        Assert.Equal(15L, CLng(TestDatabase.Scalar("SELECT WorkflowTaskID FROM ePackage WHERE ePackageID = 20")))
        Assert.True(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))

        ' Step 9 is attached to Review, and a new controller is used. The unknown Instance name
        ' fails the run, and the message names it.
        TestDatabase.Execute("INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (15, 9)")
        Dim custom As New ERecordingModule.ERecordingStateController
        Assert.Equal(ERecordingModule.TypeDefinition.StepStatus.Failed, custom.Process(package))
        Assert.Equal({"The workflow step ERecordingModule.Workflow.NoSuchStep is not known."}, custom.Messages)
    End Sub

    <Fact>
    Public Sub PriaDocumentsSentAsPdfAreEmbeddedAsTiffImages()
        ' The resource folder is only named in the Options table, never created. The final
        ' GetFiles would throw if the folder were missing, so the conversion creates its
        ' Images\pdfconvert_working folder itself.
        Dim resources = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim connectionString = TestDatabase.Create()
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                command.CommandText = "INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resources & "')"
                command.ExecuteNonQuery()
            End Using
        End Using
        ' A one-page PDF is built in memory: a 170 by 220 white page with a black 60 by 30
        ' rectangle at (10, 10).
        Dim pdf As New MemoryStream()
        Using page As New System.Drawing.Bitmap(170, 220)
            Using g = System.Drawing.Graphics.FromImage(page)
                g.Clear(System.Drawing.Color.White)
                g.FillRectangle(System.Drawing.Brushes.Black, 10, 10, 60, 30)
            End Using
            Dim pages As New Atalasoft.Imaging.ImageCollection
            pages.Add(Atalasoft.Imaging.AtalaImage.FromBitmap(page))
            Call New Atalasoft.Imaging.Codec.Pdf.PdfEncoder().Save(pdf, pages, Nothing)
        End Using
        ' The PDF travels base64-encoded in the DOCUMENT child of an EMBEDDED_FILE element, the
        ' same shape the conversion receives.
        Dim embedded = New XElement("EMBEDDED_FILE", New XElement("DOCUMENT", Convert.ToBase64String(pdf.ToArray())))

        ' The conversion replaces DOCUMENT's text in place, so the same element is read back
        ' below.
        Call New BrateNo.Services.ERecordingService(connectionString).ConvertPDFPriaImagesToTIffPriaImages(embedded)

        ' The result decodes as a TIFF of the same size. Pixel (30, 20) lies inside the rectangle
        ' (x 10 to 70, y 10 to 40), so it must still be black.
        Using tiff As New System.Drawing.Bitmap(New MemoryStream(Convert.FromBase64String(embedded.Element("DOCUMENT").Value)))
            Assert.Equal(System.Drawing.Imaging.ImageFormat.Tiff.Guid, tiff.RawFormat.Guid)
            Assert.Equal(New System.Drawing.Size(170, 220), tiff.Size)
            Assert.Equal(System.Drawing.Color.Black.ToArgb(), tiff.GetPixel(30, 20).ToArgb())
        End Using
        ' The working folder is left empty after the conversion.
        Assert.Empty(Directory.GetFiles(Path.Combine(resources, "Images", "pdfconvert_working")))
    End Sub

    ''' <summary>
    ''' A user given a queue and a stamp in the management window and saved keeps them, the queue
    ''' chosen as the default view, and loses the queue left unchecked; the start page then offers the
    ''' queue with the documents waiting in it.
    ''' </summary>
    <Fact>
    Public Sub UserSavedInTheManagementWindowWorksTheQueuesAndStampsCheckedThere()
        SelectFreshDatabase()
        ' Admin is user 1, the user whose queue rows are checked at the end.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        Dim resources = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(resources, "Labels"))
        ' One stamp file, Received.xml, is placed in Labels. The user panel lists it by its file
        ' name.
        File.WriteAllText(Path.Combine(resources, "Labels", "Received.xml"), "<stamp />")
        modMain.AppOptions.SetOption("resource_path", resources)
        ' User 1 starts with only Receipt, as its default. The EventLog row ties document 10 to
        ' queue 15 with no EventDateTime, and the start page later lists it under Review.
        TestDatabase.Execute("INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (15, 'Review', 2, 1, 1)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (16, 'Receipt', 2, 99, 1)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (1, 16, 1)",
                "INSERT INTO Documents (DocID, DocNumber) VALUES (10, 'D10')",
                "INSERT INTO EventLog (EntryID, ItemType, ItemID, WorkflowTaskID, EventDateTime) VALUES (1, 2, 10, 15, NULL)")

        Using form As New BrateNo.eRecordingManagementForm
            form.Show()
            Dim tree = Find(Of TreeView)(form, "ItemTreeView")
            Dim admin = tree.Nodes("UserNode").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "admin")
            ' OnNodeMouseClick is protected, so it is invoked by reflection. That raises
            ' NodeMouseClick as a left click on the admin node would, which fills the user panel
            ' for admin.
            GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, {New TreeNodeMouseClickEventArgs(admin, MouseButtons.Left, 1, 0, 0)})
            Dim queues = Find(Of ListView)(form, "UserTasksListView")
            ' Review is ticked and Receipt is unticked. The default view is chosen by queue ID
            ' through SelectedValue, and the stamp is ticked, before saving.
            Check(queues, "Review")
            queues.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = "Receipt").Checked = False
            Find(Of ComboBox)(form, "UserDefaultViewComboBox").SelectedValue = 15
            Check(Find(Of ListView)(form, "UserStampsListView"), "Received.xml")
            Find(Of Button)(form, "UserSaveButton").PerformClick()

            Assert.Equal("User Saved.", Find(Of Label)(form, "StatusLabel").Text)
            form.Close()
        End Using

        ' The concatenated TaskID:DefaultView pairs show that only Review remains, now as the
        ' default. Receipt's row is gone, and the stamp is stored by its file name.
        Assert.Equal("15:1", TestDatabase.Scalar("SELECT GROUP_CONCAT(TaskID || ':' || DefaultView) FROM UserWorkflowTasks WHERE UserID = 1"))
        Assert.Equal("Received.xml", TestDatabase.Scalar("SELECT GROUP_CONCAT(Filename) FROM UserStamps WHERE UserID = 1"))
        ' Selecting the Review node on the start page fills the workflow grid. Its rows are read
        ' as DataRows, and D10 is the only document number.
        Using start As New BrateNo.frmStartPage
            start.Show()
            Dim tasks = Find(Of TreeView)(start, "tvwWorkflowTasks")
            tasks.SelectedNode = tasks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Review")
            Dim grid = CType(Find(Of DevExpress.XtraGrid.GridControl)(start, "WorkflowGrid").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"D10"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetDataRow(i)("DocNumber").ToString()))
        End Using
    End Sub

    ''' <summary>
    ''' A package run through its receipt queue by the eRecording controller is receipted: its
    ''' document with its instrument's fees, for the vendor's customer, in the eRecording cash drawer,
    ''' paid by the vendor's payment type; then accepted.
    ''' </summary>
    <Fact>
    Public Sub PackageProcessedAtTheReceiptQueueIsReceiptedForItsVendorWithItsDocumentsFees()
        SelectFreshDatabase()
        AddWorkflowQueues()
        ' Step 1 is added to Receipt, and the package is moved there for vendor 1, whose customer
        ' is 7 and payment type ACH. Document 30's primary instrument 5 in department 1 maps to
        ' fee structure 3, whose fee item formula gives 40 + 6 = 46.
        TestDatabase.Execute("INSERT INTO WorkflowTaskSteps (WorkflowTaskID, WorkflowStepID) VALUES (16, 1)",
                "UPDATE ePackage SET WorkflowTaskID = 16, eVendorID = 1 WHERE ePackageID = 20",
                "INSERT INTO eVendors (eVendorID, VendorName, VendorCode, CustomerID, PaymentType) VALUES (1, 'Simplifile', 'SIMP', 7, 'ACH')",
                "INSERT INTO Customers (CustomerID, Name, Address1, City, State, Zip) VALUES (7, 'North Title', '1 Main St', 'Lake City', 'MN', '55041')",
                "INSERT INTO Instruments (InstrumentID, Name, Code, Active) VALUES (5, 'Warranty Deed', 'WD', 1)",
                "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Deeds', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Recording', '40 + 6', 1)",
                "INSERT INTO DeptInstruments (DeptID, InstrumentID, FeeStructureID) VALUES (1, 5, 3)",
                "INSERT INTO Documents (DocID, DocNumber, DepartmentID, Pages) VALUES (30, 'D30', 1, 2)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (30, 5, 1)",
                "INSERT INTO ePackageDocuments (ePackageID, DocID, DocumentSequence) VALUES (20, 30, 1)")
        ' Cash drawer 2 becomes the receipt's drawer. Department 1 is the department whose
        ' instrument mapping supplies the fee structure.
        modMain.AppOptions.SetOption("erecording_cash_drawer", "2")
        modMain.AppOptions.SetOption("erecording_department", "1")
        Dim package As New ERecordingModule.RequestPackage With {.ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 16, .Status = ERecordingModule.TypeDefinition.PackageStatus.Received}
        ' This controller takes the package and a list of document bindings, here empty. Its
        ' Process returns a Boolean, and on failure the Errors list becomes the assert message.
        Dim controller As New BrateNo.ERecordingController(package, New List(Of BrateNo.eRecording.UI.DocumentBinding))

        Assert.True(controller.Process(package, New List(Of BrateNo.eRecording.UI.DocumentBinding)), String.Join(" ", controller.Errors))

        ' One receipt is written: drawer 2, customer 7 with its name, and flagged as eRecorded
        ' (1). Its item charges document 30 the 46, the payment row is ACH for 46, and the package
        ' ends at StatusID 2.
        Assert.Equal("2|7|North Title|1", TestDatabase.Scalar("SELECT CashDrawerID || '|' || CustomerID || '|' || CustomerName || '|' || eRecorded FROM Receipts"))
        Assert.Equal("30|46", TestDatabase.Scalar("SELECT DocID || '|' || CAST(ChargeTotal AS INTEGER) FROM ReceiptItems"))
        Assert.Equal("ACH|46", TestDatabase.Scalar("SELECT PaymentType || '|' || CAST(Amount AS INTEGER) FROM Transactions WHERE TransactionType = 'Payment'"))
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = 20")))
    End Sub

End Class
