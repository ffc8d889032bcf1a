Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class ERecordingDal

        ''' <summary>
        ''' The queue a package starts in, and goes back to when reset: the first eRecording queue
        ''' (a workflow task of Type 2) by its sort order, as the workflow management window lists
        ''' them. Returns 0 when the package or the queues are missing.
        ''' </summary>
        Public Function GetStartingQueueForPackage(packageId As Integer) As Integer
            Using context = New BrateNoDataContext(_connectionString)
                If Not context.EPackageEntities.Any(Function(p) p.EPackageID = packageId) Then
                    Return 0
                End If
                Return (From task In context.WorkflowTaskEntities
                        Where task.Type = Common.Enums.WorkflowTaskTypes.eQueues
                        Order By task.ReportSort
                        Select task.TaskId).FirstOrDefault()
            End Using
        End Function

    End Class
End Namespace
