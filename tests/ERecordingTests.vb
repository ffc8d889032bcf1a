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

End Class
