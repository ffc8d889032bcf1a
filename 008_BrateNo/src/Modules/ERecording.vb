' The eRecording module: the packages that eRecording vendors send in and the workflow queues
' that they pass through, as the eRecording controllers and forms call them, on the program's
' database (ePackage, UserWorkflowTasks).
Namespace ERecordingModule

    ''' <summary>A package received from an eRecording vendor, as the workflow carries it.</summary>
    Public Interface IRequestPackage
        ReadOnly Property ePackageId As Integer
        Property PackageNumber As String
        ''' <summary>The workflow queue (WorkflowTasks.TaskID) the package waits in.</summary>
        Property CurrentQueueId As Integer
        Property Status As TypeDefinition.PackageStatus
    End Interface

    Public NotInheritable Class Repository

        Public NotInheritable Class Packages

            ''' <summary>True while the stored package is still received (pending), not yet accepted or rejected.</summary>
            Public Shared Function IsPackageStatusReceived(ByVal ePackageId As Integer) As Boolean
                Using dc As New BrateNo.ServerDataDC
                    Return (From p In dc.ePackages
                            Where p.ePackageID = ePackageId And p.StatusID = CInt(TypeDefinition.PackageStatus.Received)).Any
                End Using
            End Function

            ''' <summary>Stores the package's number, status and queue as the workflow left them.</summary>
            Public Shared Sub SavePackage(ByVal package As IRequestPackage)
                Using dc As New BrateNo.ServerDataDC
                    Dim stored = (From p In dc.ePackages Where p.ePackageID = package.ePackageId).Single
                    stored.PackageNumber = package.PackageNumber
                    stored.StatusID = CInt(package.Status)
                    stored.WorkflowTaskID = package.CurrentQueueId
                    dc.SubmitChanges()
                End Using
            End Sub

            ''' <summary>How many rejection reasons the package's documents were given (ePackageRejections).</summary>
            Public Shared Function GetRejectionCount(ByVal ePackageId As Integer) As Integer
                Using cn As New OleDb.OleDbConnection(modMain.DBConStr), cmd As New OleDb.OleDbCommand("SELECT COUNT(*) FROM ePackageRejections WHERE ePackageID = ?", cn)
                    cmd.Parameters.AddWithValue("@ePackageID", ePackageId)
                    cn.Open()
                    Return CInt(cmd.ExecuteScalar())
                End Using
            End Function

            ''' <summary>Records the package's status in its history, with the user and workstation.</summary>
            Public Shared Sub PostHistory(ByVal package As IRequestPackage, ByVal title As String, ByVal details As String)
                Dim service As New BrateNo.Services.ERecordingService(modMain.SqlConnectionString)
                service.PostEPackageHistoryEntity(New BrateNo.Common.Entities.EPackageHistoryEntity With {
                    .ePackageID = package.ePackageId, .StatusID = CInt(package.Status), .DateTime = Now,
                    .UserID = modMain.CurrentUser.UserID, .Title = title, .Details = details,
                    .Workstation = Environment.MachineName})
            End Sub

            ''' <summary>True while a received package waits in one of the user's queues.</summary>
            Public Shared Function UserHasUncheckedPackages(ByVal userId As Integer) As Boolean
                Using dc As New BrateNo.ServerDataDC
                    Dim queues = (From uwt In dc.UserWorkflowTasks Where uwt.UserID = userId Select uwt.TaskID).ToList()
                    Return (From p In dc.ePackages
                            Where p.StatusID = CInt(TypeDefinition.PackageStatus.Received) And queues.Contains(p.WorkflowTaskID)).Any
                End Using
            End Function

        End Class

        Public NotInheritable Class Workflows

            ''' <summary>The users assigned to the queue, who are told when a package in it changes.</summary>
            Public Shared Function GetUsersAllowedAccessToQueue(ByVal queueId As Integer) As List(Of Integer)
                Using dc As New BrateNo.ServerDataDC
                    Return (From uwt In dc.UserWorkflowTasks
                            Where uwt.TaskID = queueId And uwt.UserID IsNot Nothing
                            Select CInt(uwt.UserID) Distinct).ToList
                End Using
            End Function

            ''' <summary>The step classes (WorkflowSteps.Instance) of the queue's active steps, in their sort order.</summary>
            Public Shared Function GetStepInstances(ByVal queueId As Integer) As List(Of String)
                Using dc As New BrateNo.ServerDataDC
                    Return (From wts In dc.WorkflowTaskSteps
                            Join ws In dc.WorkflowSteps On wts.WorkflowStepID Equals ws.ID
                            Where wts.WorkflowTaskID = queueId And ws.Active = True
                            Order By ws.Sort
                            Select ws.Instance).ToList
                End Using
            End Function

            ''' <summary>The eRecording queue that follows the queue by sort order; 0 after the last.</summary>
            Public Shared Function GetNextQueue(ByVal queueId As Integer) As Integer
                Using dc As New BrateNo.ServerDataDC
                    Dim sort = (From t In dc.WorkflowTasks Where t.TaskID = queueId Select t.ReportSort).SingleOrDefault
                    Return (From t In dc.WorkflowTasks
                            Where t.Type = BrateNo.Common.Enums.WorkflowTaskTypes.eQueues And t.ReportSort > sort
                            Order By t.ReportSort
                            Select t.TaskID).FirstOrDefault
                End Using
            End Function

        End Class

    End Class

End Namespace

Namespace ERecordingModule.TypeDefinition

    ''' <summary>ePackage.StatusID: a package is received (pending) until the workflow accepts or rejects it.</summary>
    Public Enum PackageStatus
        <System.ComponentModel.Description("Received")>
        Received = 1
        <System.ComponentModel.Description("Accepted")>
        Accepted = 2
        <System.ComponentModel.Description("Rejected")>
        Rejected = 4
    End Enum

    ''' <summary>How a package's run through its queue's workflow steps ended.</summary>
    Public Enum StepStatus
        Failed
        Complete
    End Enum

End Namespace
