' Maps rows of the dbo.WorkflowSchemas table to objects for LINQ to SQL and reports every field
' change to listeners such as the DataContext's change tracker. Each scalar setter raises
' PropertyChanging before it writes and PropertyChanged after it writes. The three child
' collections are EntitySets joined on SchemaID. Their attach and detach callbacks keep each
' child's WorkflowSchema reference in step with the collection it is in.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo
<TableAttribute(Name:="dbo.WorkflowSchemas")>  _
Public Class WorkflowSchema
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance is reused for every PropertyChanging raise, so no new argument object is
    ''' allocated per change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _SchemaID As Integer

    Private _SchemaName As String

    Private _WorkflowSchemaTasks As EntitySet(Of WorkflowSchemaTask)

    Private _Instruments As EntitySet(Of Instrument)

    Private _WorkflowSchemaFields As EntitySet(Of WorkflowSchemaField)

    Public Sub New()
        MyBase.New()
        ' The EntitySet calls the first delegate when an entity is added and the second when one
        ' is removed, so collection edits reach the back-reference code below.
        Me._WorkflowSchemaTasks = New EntitySet(Of WorkflowSchemaTask)(AddressOf Me.attach_WorkflowSchemaTasks, AddressOf Me.detach_WorkflowSchemaTasks)
        Me._Instruments = New EntitySet(Of Instrument)(AddressOf Me.attach_Instruments, AddressOf Me.detach_Instruments)
        Me._WorkflowSchemaFields = New EntitySet(Of WorkflowSchemaField)(AddressOf Me.attach_WorkflowSchemaFields, AddressOf Me.detach_WorkflowSchemaFields)
    End Sub

    ''' <summary>
    ''' The database generates this identity key, and AutoSync.OnInsert reads the new value back
    ''' into _SchemaID after an insert.
    ''' </summary>
    <Column(Storage:="_SchemaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>  _
    Public Property SchemaID() As Integer
        Get
            Return Me._SchemaID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value, for example 5 over 5, raises no events and leaves the
            ' entity unmarked.
            If ((Me._SchemaID = value) = False) Then
                Me.SendPropertyChanging()
                Me._SchemaID = value
                Me.SendPropertyChanged("SchemaID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter does not enforce the VarChar(20) limit, so the database rejects longer values
    ''' only when changes are submitted.
    ''' </summary>
    <Column(Storage:="_SchemaName", DbType:="VarChar(20)")>  _
    Public Property SchemaName() As String
        Get
            Return Me._SchemaName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats two Nothing values as equal and does not throw on
            ' Nothing.
            If (String.Equals(Me._SchemaName, value) = False) Then
                Me.SendPropertyChanging()
                Me._SchemaName = value
                Me.SendPropertyChanged("SchemaName")
            End If
        End Set
    End Property

    <Association(Name:="WorkflowSchema_WorkflowSchemaTask", Storage:="_WorkflowSchemaTasks", ThisKey:="SchemaID", OtherKey:="SchemaID")>  _
    Public Property WorkflowSchemaTasks() As EntitySet(Of WorkflowSchemaTask)
        Get
            Return Me._WorkflowSchemaTasks
        End Get
        Set(ByVal value As EntitySet(Of WorkflowSchemaTask))
            ' Assign copies the given items into the existing set rather than swapping the
            ' reference, so the attach and detach callbacks run for the affected items.
            Me._WorkflowSchemaTasks.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' The child side of this join is the Instrument's WorkflowSchemaID column, not a column named
    ''' SchemaID.
    ''' </summary>
    <Association(Name:="WorkflowSchema_Instrument", Storage:="_Instruments", ThisKey:="SchemaID", OtherKey:="WorkflowSchemaID")>  _
    Public Property Instruments() As EntitySet(Of Instrument)
        Get
            Return Me._Instruments
        End Get
        Set(ByVal value As EntitySet(Of Instrument))
            Me._Instruments.Assign(value)
        End Set
    End Property

    <Association(Name:="WorkflowSchema_WorkflowSchemaField", Storage:="_WorkflowSchemaFields", ThisKey:="SchemaID", OtherKey:="SchemaID")>  _
    Public Property WorkflowSchemaFields() As EntitySet(Of WorkflowSchemaField)
        Get
            Return Me._WorkflowSchemaFields
        End Get
        Set(ByVal value As EntitySet(Of WorkflowSchemaField))
            Me._WorkflowSchemaFields.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent) Is Nothing) = False Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent) Is Nothing) = False Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The changing notice is sent before the child's back-reference is pointed at this schema.
    ''' </summary>
    Private Sub attach_WorkflowSchemaTasks(ByVal entity As WorkflowSchemaTask)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Me
    End Sub

    ''' <summary>
    ''' Removing a task from the set clears its parent reference rather than leaving it pointing
    ''' here.
    ''' </summary>
    Private Sub detach_WorkflowSchemaTasks(ByVal entity As WorkflowSchemaTask)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Nothing
    End Sub

    Private Sub attach_Instruments(ByVal entity As Instrument)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Me
    End Sub

    Private Sub detach_Instruments(ByVal entity As Instrument)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Nothing
    End Sub

    Private Sub attach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Me
    End Sub

    Private Sub detach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
        Me.SendPropertyChanging()
        entity.WorkflowSchema = Nothing
    End Sub
End Class
End Namespace
