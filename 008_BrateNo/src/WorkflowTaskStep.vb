' Maps a row of dbo.WorkflowTaskSteps, a link row that ties one WorkflowTask to one WorkflowStep
' through two integer foreign keys. Each link is held twice, as a plain Integer column and as an
' EntityRef to the parent object. The reference setters keep the two in step and move this object
' between the parents' child collections. Once a reference has been loaded or assigned, the bare
' key setters refuse a different number, so from then on links must change through WorkflowTask or
' WorkflowStep.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowTaskSteps")>  _
Public Class WorkflowTaskStep
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Integer
	
	Private _WorkflowTaskID As Integer
	
	Private _WorkflowStepID As Integer
	
	Private _WorkflowTask As EntityRef(Of WorkflowTask)
	
	Private _WorkflowStep As EntityRef(Of WorkflowStep)
	
	Public Sub New()
		MyBase.New
		' Until a parent is assigned or loaded, the getters return Nothing and
		' HasLoadedOrAssignedValue stays False.
		Me._WorkflowTask = New EntityRef(Of WorkflowTask)()
		Me._WorkflowStep = New EntityRef(Of WorkflowStep)()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskID", DbType:="Int NOT NULL")> _
    Public Property WorkflowTaskID() As Integer
        Get
            Return Me._WorkflowTaskID
        End Get
        Set(ByVal value As Integer)
            If ((Me._WorkflowTaskID = value) _
                        = False) Then
                ' Changing only the number would leave the loaded parent object and the key
                ' disagreeing, so the exception is thrown instead; assigning the same number is
                ' still allowed because the outer test skips it.
                If Me._WorkflowTask.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._WorkflowTaskID = value
                Me.SendPropertyChanged("WorkflowTaskID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowStepID", DbType:="Int NOT NULL")> _
    Public Property WorkflowStepID() As Integer
        Get
            Return Me._WorkflowStepID
        End Get
        Set(ByVal value As Integer)
            If ((Me._WorkflowStepID = value) _
                        = False) Then
                ' Same guard as WorkflowTaskID: once the WorkflowStep reference is in play, only
                ' that property may change this key.
                If Me._WorkflowStep.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._WorkflowStepID = value
                Me.SendPropertyChanged("WorkflowStepID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_WorkflowTaskStep", Storage:="_WorkflowTask", ThisKey:="WorkflowTaskID", OtherKey:="TaskID", IsForeignKey:=true)> _
	Public Property WorkflowTask() As WorkflowTask
		Get
			Return Me._WorkflowTask.Entity
		End Get
		Set(ByVal value As WorkflowTask)
			Dim previousValue As WorkflowTask = Me._WorkflowTask.Entity
			' The second test lets a first assignment run even when both values are Nothing. On a
			' fresh object, setting Nothing stores key 0 and marks the reference as assigned;
			' after that, assigning the same object again does nothing.
			If (Object.Equals(previousValue, value) = false)  _
						OrElse (Me._WorkflowTask.HasLoadedOrAssignedValue = false) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' Clearing the reference before leaving the old parent's set follows the same
					' order as the WorkflowStep setter below.
					Me._WorkflowTask.Entity = Nothing
					previousValue.WorkflowTaskSteps.Remove(Me)
				End If
				Me._WorkflowTask.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.WorkflowTaskSteps.Add(Me)
					Me._WorkflowTaskID = value.TaskID
				Else
					' The key is a non-nullable Integer, so clearing the link stores 0, not NULL.
					Me._WorkflowTaskID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowTask")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowStep_WorkflowTaskStep", Storage:="_WorkflowStep", ThisKey:="WorkflowStepID", OtherKey:="ID", IsForeignKey:=true)> _
    Public Property WorkflowStep() As WorkflowStep
        Get
            Return Me._WorkflowStep.Entity
        End Get
        Set(ByVal value As WorkflowStep)
            Dim previousValue As WorkflowStep = Me._WorkflowStep.Entity
            ' Once the reference is assigned, assigning the current parent again is a no-op, which
            ' ends the loop between this setter and WorkflowStep's attach_WorkflowTaskSteps.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._WorkflowStep.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._WorkflowStep.Entity = Nothing
                    ' Removing from the old parent's set runs its detach callback, which assigns
                    ' Nothing here. Because Entity was cleared just above, that nested call sees
                    ' Nothing on both sides and returns at once.
                    previousValue.WorkflowTaskSteps.Remove(Me)
                End If
                Me._WorkflowStep.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    ' If adding to the new parent's set runs its attach callback, that callback
                    ' assigns Me back to this property; Entity already equals value, so the nested
                    ' call does nothing.
                    value.WorkflowTaskSteps.Add(Me)
                    ' The ID is read as it is at this moment, for example the Integer default 0
                    ' for a new WorkflowStep whose ID has been neither set nor generated.
                    Me._WorkflowStepID = value.ID
                Else
                    Me._WorkflowStepID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("WorkflowStep")
            End If
        End Set
    End Property

	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
	End Sub
End Class

End Namespace
