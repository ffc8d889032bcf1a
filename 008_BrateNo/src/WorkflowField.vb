' Maps one row of dbo.WorkflowFields to a LINQ to SQL entity describing a field with a key, an
' optional minimum auto-index confidence, and the names of a control and its parent control. It is
' the one side of a one-to-many link. It has no foreign key of its own, and its
' WorkflowSchemaFields set points each added row back at this field through the attach callback.
' Every scalar setter follows the same order: compare, raise changing, write, raise changed, so
' unchanged assignments stay silent.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel


Namespace BrateNo

<Table(Name:="dbo.WorkflowFields")>  _
Public Class WorkflowField
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One instance serves all changing events, and these always carry an empty property name.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _FieldID As Integer

    Private _FieldName As String

    Private _FieldKey As String

    Private _MinAutoIndexConfidence As System.Nullable(Of Integer)

    Private _ControlName As String

    Private _IsContainer As System.Nullable(Of Boolean)

    Private _ParentControl As String

    Private _WorkflowSchemaFields As EntitySet(Of WorkflowSchemaField)

    Public Sub New()
        MyBase.New

        ' Items added to this set have their WorkflowField reference set to this object, and
        ' removed items have it cleared, so code may edit either end of the link.
        Me._WorkflowSchemaFields = New EntitySet(Of WorkflowSchemaField)(New Action(Of WorkflowSchemaField)(AddressOf Me.attach_WorkflowSchemaFields), New Action(Of WorkflowSchemaField)(AddressOf Me.detach_WorkflowSchemaFields))

    End Sub

    <Column(Storage:="_FieldID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property FieldID As Integer
        Get
            Return Me._FieldID
        End Get
        Set

            If ((Me._FieldID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._FieldID = value
                Me.SendPropertyChanged("FieldID")
            End If

        End Set

    End Property


    <Column(Storage:="_FieldName", DbType:="VarChar(50)")> _
    Public Property FieldName As String
        Get
            Return Me._FieldName
        End Get
        Set

            ' The comparison is ordinal and case-sensitive, so changing only the letter case
            ' counts as a change and raises both events.
            If (String.Equals(Me._FieldName, value) = false) Then
                Me.SendPropertyChanging
                Me._FieldName = value
                Me.SendPropertyChanged("FieldName")
            End If

        End Set

    End Property


    <Column(Storage:="_FieldKey", DbType:="VarChar(25)", CanBeNull:=false)> _
    Public Property FieldKey As String
        Get
            Return Me._FieldKey
        End Get
        Set

            If (String.Equals(Me._FieldKey, value) = false) Then
                Me.SendPropertyChanging
                Me._FieldKey = value
                Me.SendPropertyChanged("FieldKey")
            End If

        End Set

    End Property


    <Column(Storage:="_MinAutoIndexConfidence", DbType:="Int")> _
    Public Property MinAutoIndexConfidence As System.Nullable(Of Integer)
        Get
            Return Me._MinAutoIndexConfidence
        End Get
        Set

            ' Nullable Equals treats two empty values as equal but an empty value and 0 as
            ' different, so setting Nothing to 0 raises both events.
            If (Me._MinAutoIndexConfidence.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._MinAutoIndexConfidence = value
                Me.SendPropertyChanged("MinAutoIndexConfidence")
            End If

        End Set

    End Property


    <Column(Storage:="_ControlName", DbType:="VarChar(50)")> _
    Public Property ControlName As String
        Get
            Return Me._ControlName
        End Get
        Set

            If (String.Equals(Me._ControlName, value) = false) Then
                Me.SendPropertyChanging
                Me._ControlName = value
                Me.SendPropertyChanged("ControlName")
            End If

        End Set

    End Property


    <Column(Storage:="_IsContainer", DbType:="Bit")> _
    Public Property IsContainer As System.Nullable(Of Boolean)
        Get
            Return Me._IsContainer
        End Get
        Set

            ' The column is a nullable Bit, so this holds three states, Nothing, False and True;
            ' moving between any two of them is a change.
            If (Me._IsContainer.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._IsContainer = value
                Me.SendPropertyChanged("IsContainer")
            End If

        End Set

    End Property


    <Column(Storage:="_ParentControl", DbType:="VarChar(50)")> _
    Public Property ParentControl As String
        Get
            Return Me._ParentControl
        End Get
        Set

            If (String.Equals(Me._ParentControl, value) = false) Then
                Me.SendPropertyChanging
                Me._ParentControl = value
                Me.SendPropertyChanged("ParentControl")
            End If

        End Set

    End Property


    <Association(Name:="WorkflowField_WorkflowSchemaField", Storage:="_WorkflowSchemaFields", ThisKey:="FieldID", OtherKey:="FieldID")> _
    Public Property WorkflowSchemaFields As EntitySet(Of WorkflowSchemaField)
        Get
            Return Me._WorkflowSchemaFields
        End Get
        Set

            ' Assign replaces the contents of the existing set and keeps the attach and detach
            ' callbacks wired in the constructor; the set object itself is never swapped.
            Me._WorkflowSchemaFields.Assign(value)

        End Set

    End Property


    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanging()


        ' PropertyChangingEvent is the hidden delegate field Visual Basic keeps for the event, and
        ' it is Nothing while no handler is attached.
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As string)


        If ((Me.PropertyChangedEvent Is Nothing) _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If


    End Sub

    Private Sub attach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
        ' This field raises its changing event before the child's reference moves, so a change
        ' tracker notes this object as well as the child.
        Me.SendPropertyChanging
        entity.WorkflowField = Me
    End Sub

    Private Sub detach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
        Me.SendPropertyChanging
        entity.WorkflowField = Nothing
    End Sub

End Class

End Namespace
