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

    Private Shared Sub SelectFreshDatabase()
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = TestDatabase.Create()}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        Assert.True(modMain.SetDatabase("(local)", "BrateNo"))
    End Sub

    Private Shared Sub Execute(ParamArray statements As String())
        For Each statement In statements
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = sql
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A package as the workflow carries it.</summary>
    Private Class Package
        Implements ERecordingModule.IRequestPackage
        Public Property ePackageId As Integer Implements ERecordingModule.IRequestPackage.ePackageId
        Public Property PackageNumber As String Implements ERecordingModule.IRequestPackage.PackageNumber
        Public Property CurrentQueueId As Integer Implements ERecordingModule.IRequestPackage.CurrentQueueId
        Public Property Status As ERecordingModule.TypeDefinition.PackageStatus Implements ERecordingModule.IRequestPackage.Status
    End Class

    <Fact>
    Public Sub RejectedPackageIsNoLongerPendingAndItsQueueUsersAreTheOnesToNotify()
        SelectFreshDatabase()
        Execute("INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (3, 'Review', 2, 1, 1)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (4, 'Receipt', 2, 99, 1)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (11, 3, 1)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (12, 3, 0)",
                "INSERT INTO UserWorkflowTasks (UserID, TaskID, DefaultView) VALUES (13, 4, 1)",
                "INSERT INTO ePackage (ePackageID, StatusID, PackageNumber, WorkflowTaskID) VALUES (20, 1, 'PKG-20', 3)")

        Assert.True(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))
        Assert.Equal({11, 12}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(3).OrderBy(Function(id) id))

        ERecordingModule.Repository.Packages.SavePackage(New Package With {
            .ePackageId = 20, .PackageNumber = "PKG-20", .CurrentQueueId = 4, .Status = ERecordingModule.TypeDefinition.PackageStatus.Rejected})

        Assert.False(ERecordingModule.Repository.Packages.IsPackageStatusReceived(20))
        Assert.Equal(4L, CLng(Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal(4L, CLng(Scalar("SELECT WorkflowTaskID FROM ePackage WHERE ePackageID = 20")))
        Assert.Equal({13}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(4))
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Sub Check(ByVal list As ListView, ByVal text As String)
        list.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = text).Checked = True
    End Sub

    <Fact>
    Public Sub QueueAddedInTheWorkflowManagementWindowGivesItsUserAccessToThePackagesInIt()
        SelectFreshDatabase()
        Dim resources = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(resources, "Labels"))
        modMain.AppOptions.SetOption("resource_path", resources)
        Execute("INSERT INTO Users (UserID, UserName, Active, SystemUser) VALUES (11, 'clerk', 1, 0)",
                "INSERT INTO UserRoles (UserID, RoleID) VALUES (11, 5)",
                "INSERT INTO RoleKeys (RoleID, KeyID) VALUES (5, 'er_access')",
                "INSERT INTO ActionItems (ID, Title, Active, Sort, Type) VALUES (1, 'Check legal description', 1, 1, 1)",
                "INSERT INTO WorkflowSteps (ID, Name, Active, Sort) VALUES (4, 'Move To Next Queue', 1, 4)",
                "INSERT INTO WorkflowTasks (TaskID, TaskName, Type, ReportSort, [Group]) VALUES (3, 'Receipt', 2, 99, 1)")

        Using form As New BrateNo.eRecordingManagementForm
            form.Show()
            Find(Of TextBox)(form, "TaskNameTextBox").Text = "Review"
            Find(Of TextBox)(form, "TaskSortTextBox").Text = "2"
            Find(Of TextBox)(form, "TaskGroupTextBox").Text = "1"
            Check(Find(Of ListView)(form, "TaskActionItemsListView"), "Check legal description")
            Check(Find(Of ListView)(form, "TaskStepsListView"), "Move To Next Queue")
            Check(Find(Of ListView)(form, "TaskUsersListView"), "clerk")
            Find(Of Button)(form, "TaskSaveButton").PerformClick()

            Assert.Equal("Queue Saved.", Find(Of Label)(form, "StatusLabel").Text)
            Assert.Equal({"Review", "Receipt"}, Find(Of TreeView)(form, "ItemTreeView").Nodes("TaskNode").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            form.Close()
        End Using

        Dim queueId = CInt(Scalar("SELECT TaskID FROM WorkflowTasks WHERE TaskName = 'Review' AND Type = 2"))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM WorkflowTaskActionItems WHERE TaskID = " & queueId & " AND ActionItemID = 1")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM WorkflowTaskSteps WHERE WorkflowTaskID = " & queueId & " AND WorkflowStepID = 4")))
        Assert.Equal({11}, ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(queueId))
    End Sub

    <Fact>
    Public Sub VendorsAreListedAndAKnownVendorAlreadySetUpIsNotOfferedAgain()
        SelectFreshDatabase()
        Execute("INSERT INTO eVendors (eVendorID, VendorName, VendorCode, PaymentType, Username) VALUES (1, 'Simpifile', 'SIMP', 'Charge', 'simp')")

        Using list As New BrateNo.eRecordingManageVendorsForm
            list.LoadVendors()
            Dim row = Find(Of ListView)(list, "VendorListView").Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"Simpifile", "SIMP", "Charge", "simp"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        End Using

        Using editor As New BrateNo.eRecordingVendorEditorForm
            Dim offered = Find(Of ComboBox)(editor, "NameComboBox").Items.Cast(Of KeyValuePair(Of String, String)).Select(Function(v) v.Value).ToList()
            Assert.DoesNotContain("SIMP", offered)
            Assert.Contains("INGEO", offered)
            Assert.Equal("Add eVendor", editor.Text)
        End Using
    End Sub

End Class
