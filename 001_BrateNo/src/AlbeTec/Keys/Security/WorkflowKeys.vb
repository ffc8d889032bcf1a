Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class WorkflowKeys
    ''' <summary>
    ''' Every value uses the wf_ prefix. Changing a value changes the right that is checked.
    ''' </summary>
    Public Const AccessWorkflow As String = "wf_access"
    Public Const AssignBatchToWorkflow As String = "wf_assignbatch"
    Public Const RemoveDocumentsFromWorkflow As String = "wf_removedocuments"
End Class
End Namespace
