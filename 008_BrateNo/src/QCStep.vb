Imports System.Data.Linq.Mapping

Namespace BrateNo
''' <summary>
''' The quality-control rows of a workflow step's action items that the eRecording workflow
''' management window keeps per queue (dbo.WorkflowStepActionItems, dbo.QCSteps, dbo.QCTasks), as
''' its queue code reads and writes them.
''' </summary>
<Table(Name:="dbo.WorkflowStepActionItems")>
Public Class WorkflowStepActionItem
    ''' <summary>
    ''' AutoSync.OnInsert reads the database-generated key back into ID during SubmitChanges, so a
    ''' new row's ID stays 0 until it is submitted.
    ''' </summary>
    <Column(IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
    Public Property ID As Integer
    <Column()>
    Public Property WorkflowStepID As Integer
End Class

<Table(Name:="dbo.QCSteps")>
Public Class QCStep
    <Column(IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
    Public Property ID As Integer
    ''' <summary>
    ''' A plain integer with no Association attribute, so there is no navigation property and any
    ''' join on this value is written in the query.
    ''' </summary>
    <Column()>
    Public Property WorkflowStepActionItemID As Integer
End Class

<Table(Name:="dbo.QCTasks")>
Public Class QCTask
    <Column(IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
    Public Property ID As Integer
    ''' <summary>
    ''' The QCTask columns are non-nullable value types, so a NULL stored in any of them fails when
    ''' the row is read.
    ''' </summary>
    <Column()>
    Public Property Completed As Boolean
    <Column()>
    Public Property InvoiceID As Integer
    <Column()>
    Public Property QCStepID As Integer
    <Column()>
    Public Property WorkflowTaskID As Integer
End Class

Partial Class ServerDataDC
    Public ReadOnly Property WorkflowStepActionItems() As System.Data.Linq.Table(Of WorkflowStepActionItem)
        Get
            ' Rows fetched through this table are tracked by this ServerDataDC and are saved only
            ' by its own SubmitChanges.
            Return Me.GetTable(Of WorkflowStepActionItem)
        End Get
    End Property

    Public ReadOnly Property QCSteps() As System.Data.Linq.Table(Of QCStep)
        Get
            Return Me.GetTable(Of QCStep)
        End Get
    End Property

    Public ReadOnly Property QCTasks() As System.Data.Linq.Table(Of QCTask)
        Get
            Return Me.GetTable(Of QCTask)
        End Get
    End Property
End Class
End Namespace
