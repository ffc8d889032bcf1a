' Retires the close-tab workflow step. Up removes the step from every existing task template and
' marks it inactive; Down marks it active again.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace Migrations
'2017.4.1.3 RELEASE----------------------------------------------------------

    Partial Public NotInheritable Class _2017_4_3
        Inherits DbMigration
        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2017.4.1.3"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Inactivating workflow step ""Close viewing tab""", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        ''' <summary>
        ''' The = subquery expects at most one step with this Instance. More than one makes the
        ''' delete fail, and none deletes nothing.
        ''' </summary>
        Public Overrides Sub Up()
            'Delete from existing task templates
            Sql("DELETE FROM WorkflowTaskSteps WHERE WorkflowStepID = (SELECT ID FROM WorkflowSteps WHERE Instance = 'ERecordingModule.Workflow.CloseTab')")

            'Update base workflow step for future use
            Sql("UPDATE WorkflowSteps SET Active = 0 WHERE Instance = 'ERecordingModule.Workflow.CloseTab'")
        End Sub

        ''' <summary>
        ''' Only the Active flag is restored; the task template rows that Up deleted are not
        ''' recreated.
        ''' </summary>
        Public Overrides Sub Down()
            'Update base workflow step back to prior value
            Sql("UPDATE WorkflowSteps SET Active = 1 WHERE Instance = 'ERecordingModule.Workflow.CloseTab'")
        End Sub
    End Class
End Namespace
