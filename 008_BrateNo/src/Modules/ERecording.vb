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

        End Class

    End Class

End Namespace

Namespace ERecordingModule.TypeDefinition

    ''' <summary>ePackage.StatusID: a package is received (pending) until the workflow accepts or rejects it.</summary>
    Public Enum PackageStatus
        <System.ComponentModel.Description("Received")>
        Received = 1
        <System.ComponentModel.Description("Rejected")>
        Rejected = 4
    End Enum

    ''' <summary>How a package's run through its queue's workflow steps ended.</summary>
    Public Enum StepStatus
        Failed
        Complete
    End Enum

End Namespace
