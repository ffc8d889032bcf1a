' The eRecording workflow: a package's run through the steps of the queue it waits in (the
' WorkflowSteps rows, each naming its step class by Instance, e.g. ERecordingModule.Workflow.MovePackage,
' as ERecordingQueueDatabaseUpdate installs them), and its reset to the first queue.
Imports ERecordingModule.TypeDefinition

Namespace ERecordingModule

    ''' <summary>Runs a package through its queue's workflow steps, in their sort order.</summary>
    Public Class ERecordingStateController

        ''' <summary>Creates the package's receipt (the Create eRecording Receipt step).</summary>
        Public Property CreateReceiptCallback As Action(Of IRequestPackage)
        ''' <summary>Closes the tab that shows the package (the Close viewing tab step).</summary>
        Public Property CloseTabCallback As Action
        ''' <summary>Tells the queue's users that the package changed.</summary>
        Public Property SendStatusCallback As Action(Of Utilities.Contracts.TypeEventArgs(Of IRequestPackage))
        ''' <summary>Why a step failed, one entry a step.</summary>
        Public ReadOnly Property Messages As New List(Of String)

        ''' <summary>
        ''' Runs the steps of the package's current queue; a step that fails stops the run and its
        ''' message is kept. A completed run tells the queue's users of the package's new state.
        ''' </summary>
        Public Function Process(ByVal package As IRequestPackage) As StepStatus
            For Each stepClass In Repository.Workflows.GetStepInstances(package.CurrentQueueId)
                Dim stepType = Type.GetType(stepClass, False, True)
                If stepType Is Nothing OrElse Not GetType(Workflow.IWorkflowStep).IsAssignableFrom(stepType) Then
                    Messages.Add(String.Format("The workflow step {0} is not known.", stepClass))
                    Return StepStatus.Failed
                End If
                Dim workflowStep = CType(Activator.CreateInstance(stepType), Workflow.IWorkflowStep)
                If workflowStep.Run(package, Me) = StepStatus.Failed Then
                    Messages.Add(workflowStep.Message)
                    Return StepStatus.Failed
                End If
            Next
            SendStatus(package)
            Return StepStatus.Complete
        End Function

        ''' <summary>
        ''' Puts the package back in its starting queue, still received, and stores it; returns that queue.
        ''' </summary>
        Public Function Reset(ByVal package As IRequestPackage) As Integer
            Dim service As New BrateNo.Services.ERecordingService(modMain.SqlConnectionString)
            Dim startingQueue = service.GetStartingQueueForPackage(package.ePackageId)
            If startingQueue = 0 Then
                Throw New InvalidOperationException("There is no eRecording queue to reset the package to.")
            End If
            package.CurrentQueueId = startingQueue
            package.Status = PackageStatus.Received
            Repository.Packages.SavePackage(package)
            Repository.Packages.PostHistory(package, "Reset", "Package reset to its starting queue.")
            SendStatus(package)
            If CloseTabCallback IsNot Nothing Then CloseTabCallback.Invoke()
            Return startingQueue
        End Function

        Friend Sub SendStatus(ByVal package As IRequestPackage)
            If SendStatusCallback IsNot Nothing Then
                SendStatusCallback.Invoke(New Utilities.Contracts.TypeEventArgs(Of IRequestPackage)(package))
            End If
        End Sub

    End Class

End Namespace

Namespace ERecordingModule.Workflow

    ''' <summary>One step of an eRecording queue's workflow.</summary>
    Public Interface IWorkflowStep
        ''' <summary>Why the step failed, when it did.</summary>
        ReadOnly Property Message As String
        Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus
    End Interface

    ''' <summary>Creates a receipt using the current package information.</summary>
    Public Class CreateReceipt
        Implements IWorkflowStep

        Public ReadOnly Property Message As String Implements IWorkflowStep.Message

        Public Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus Implements IWorkflowStep.Run
            If package.Status = PackageStatus.Rejected Then Return StepStatus.Complete
            If controller.CreateReceiptCallback Is Nothing Then
                _Message = "No receipt can be created for the package here."
                Return StepStatus.Failed
            End If
            controller.CreateReceiptCallback.Invoke(package)
            Return StepStatus.Complete
        End Function
    End Class

    ''' <summary>
    ''' Sets the package Rejected when it has rejection reasons and Accepted when it has none, and
    ''' records who did so.
    ''' </summary>
    Public Class ChangeStatus
        Implements IWorkflowStep

        Public ReadOnly Property Message As String Implements IWorkflowStep.Message

        Public Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus Implements IWorkflowStep.Run
            If Repository.Packages.GetRejectionCount(package.ePackageId) > 0 Then
                package.Status = PackageStatus.Rejected
                Repository.Packages.PostHistory(package, "Rejected", "Package rejected.")
            Else
                package.Status = PackageStatus.Accepted
                Repository.Packages.PostHistory(package, "Accepted", "Package accepted.")
            End If
            Return StepStatus.Complete
        End Function
    End Class

    ''' <summary>Sets the package Rejected at this queue when it has rejection reasons.</summary>
    Public Class RejectPackage
        Implements IWorkflowStep

        Public ReadOnly Property Message As String Implements IWorkflowStep.Message

        Public Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus Implements IWorkflowStep.Run
            If Repository.Packages.GetRejectionCount(package.ePackageId) > 0 Then
                package.Status = PackageStatus.Rejected
                Repository.Packages.PostHistory(package, "Rejected", "Package rejected.")
            End If
            Return StepStatus.Complete
        End Function
    End Class

    ''' <summary>Moves the package to the next queue by sort order while it is still received.</summary>
    Public Class MovePackage
        Implements IWorkflowStep

        Public ReadOnly Property Message As String Implements IWorkflowStep.Message

        Public Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus Implements IWorkflowStep.Run
            If package.Status <> PackageStatus.Received Then Return StepStatus.Complete
            Dim nextQueue = Repository.Workflows.GetNextQueue(package.CurrentQueueId)
            If nextQueue = 0 Then
                _Message = "There is no queue after this one to move the package to."
                Return StepStatus.Failed
            End If
            package.CurrentQueueId = nextQueue
            Return StepStatus.Complete
        End Function
    End Class

    ''' <summary>Closes the tab that the package information is displayed in.</summary>
    Public Class CloseTab
        Implements IWorkflowStep

        Public ReadOnly Property Message As String Implements IWorkflowStep.Message

        Public Function Run(ByVal package As IRequestPackage, ByVal controller As ERecordingStateController) As StepStatus Implements IWorkflowStep.Run
            If controller.CloseTabCallback IsNot Nothing Then controller.CloseTabCallback.Invoke()
            Return StepStatus.Complete
        End Function
    End Class

End Namespace

Namespace ERecordingModule

    ''' <summary>A document of a received package, with the amounts its taxes are figured from.</summary>
    Public Interface IERecordDocument
        ''' <summary>The sale price of a deed; Nothing when the document is no deed.</summary>
        Property Consideration As Decimal?
        ''' <summary>The amount a mortgage secures; Nothing when the document is no mortgage.</summary>
        Property MortgageConsideration As Decimal?
    End Interface

End Namespace

Namespace ERecordingModule

    ''' <summary>A reason a package's document can be rejected with (eRejectionReasons).</summary>
    Public Interface IRecordingError
        ReadOnly Property RejectionReasonId As Integer
        ReadOnly Property Message As String
        ReadOnly Property IsActive As Boolean
    End Interface

End Namespace
