Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

''' <summary>
''' The workflow task key lookups and the workflow fields of an instrument that WorkflowService
''' hands on.
''' </summary>
Partial Public Class WorkflowProcessor

    ''' <summary>
    ''' 0 when no task carries the key.
    ''' </summary>
    Public Function GetWorkflowTaskIdFromKey(taskKey As WorkflowTaskKeys) As Integer
        Dim key As Integer = CInt(taskKey)
        Using context = _NewDataContext()
            Return context.WorkflowTaskEntities.Where(Function(t) t.TaskKey = key).Select(Function(t) t.TaskId).ToList.FirstOrDefault
        End Using
    End Function

    ''' <summary>
    ''' A task without a key is a custom task.
    ''' </summary>
    Public Function GetWorkflowTaskKeyFromTaskId(taskId As Integer) As WorkflowTaskKeys
        Using context = _NewDataContext()
            Dim key As Integer? = context.WorkflowTaskEntities.Where(Function(t) t.TaskId = taskId).Select(Function(t) t.TaskKey).ToList.FirstOrDefault
            Return If(key.HasValue, CType(key.Value, WorkflowTaskKeys), WorkflowTaskKeys.Custom)
        End Using
    End Function

    ''' <summary>
    ''' The fields of the workflow schema the instrument uses.
    ''' </summary>
    Public Function GetWorkflowFieldsForInstrument(instrumentId As Integer) As List(Of WorkflowFieldEntity)
        Using context = _NewDataContext()
            Return (From i In context.InstrumentEntities
                    Join sf In context.WorkflowSchemaFieldEntities On i.WorkflowSchemaId Equals sf.SchemaId
                    Join f In context.WorkflowFieldEntities On sf.FieldId Equals f.FieldId
                    Where i.InstrumentId = instrumentId
                    Select f).ToList
        End Using
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
