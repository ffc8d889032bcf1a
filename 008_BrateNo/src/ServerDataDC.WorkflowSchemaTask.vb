Imports System.Data.Linq

Namespace BrateNo
    ''' <summary>The schema step's workflow task (WorkflowTasks by TaskID), as the workflow queries join them.</summary>
    Partial Public Class WorkflowSchemaTask
        Private _WorkflowTask As EntityRef(Of WorkflowTask)

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_WorkflowSchemaTask", Storage:="_WorkflowTask", ThisKey:="TaskID", OtherKey:="TaskID", IsForeignKey:=True)>
        Public ReadOnly Property WorkflowTask() As WorkflowTask
            Get
                Return Me._WorkflowTask.Entity
            End Get
        End Property
    End Class
End Namespace
