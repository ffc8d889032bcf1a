' Maps a row of dbo.WorkflowSteps to a LINQ to SQL entity and exposes its one-to-many link to
' WorkflowTaskStep rows. Scalar columns follow the same sequence: compare, raise PropertyChanging,
' write, then raise PropertyChanged. The constructor creates the WorkflowTaskSteps set with attach
' and detach callbacks. Adding or removing a child through the set therefore rewrites that child's
' WorkflowStep reference, and the child's setter updates this set in turn, so the two sides stay
' consistent whichever one the caller edits.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSteps")>  _
Public Class WorkflowStep
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ID As Integer
	
	Private _Name As String
	
	Private _Instance As String
	
	Private _Description As String
	
	Private _Active As System.Nullable(Of Boolean)
	
	Private _Sort As System.Nullable(Of Integer)
	
	Private _IsUserDefined As Boolean
	
	''' <summary>
	''' Holds the child rows whose WorkflowStepID equals this ID; the set object is created once,
	''' and the property setter only copies items into it.
	''' </summary>
	Private _WorkflowTaskSteps As EntitySet(Of WorkflowTaskStep)
	
	Public Sub New()
		MyBase.New
		' Binding the callbacks here makes each Add or Remove on the set run attach_ or detach_
		' for the affected child.
		Me._WorkflowTaskSteps = New EntitySet(Of WorkflowTaskStep)(AddressOf Me.attach_WorkflowTaskSteps, AddressOf Me.detach_WorkflowTaskSteps)
    End Sub

    ''' <summary>
    ''' Identity key, written back after insert by AutoSync; children point at it through their
    ''' WorkflowStepID.
    ''' </summary>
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

    ''' <summary>
    ''' CanBeNull:=False tells LINQ to SQL the column rejects NULL, but this setter itself accepts
    ''' Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(250) NOT NULL", CanBeNull:=false)> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Instance", DbType:="VarChar(1000)")> _
    Public Property Instance() As String
        Get
            Return Me._Instance
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Instance, value) = false) Then
                Me.SendPropertyChanging()
                Me._Instance = value
                Me.SendPropertyChanged("Instance")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(1000)")> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = false) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")> _
    Public Property Active() As System.Nullable(Of Boolean)
        Get
            Return Me._Active
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            If (Me._Active.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort", DbType:="Int")> _
    Public Property Sort() As System.Nullable(Of Integer)
        Get
            Return Me._Sort
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._Sort.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Sort = value
                Me.SendPropertyChanged("Sort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A non-nullable Boolean, so a new object starts as False and the NOT NULL column always
    ''' receives a value.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsUserDefined", DbType:="Bit NOT NULL")> _
    Public Property IsUserDefined() As Boolean
        Get
            Return Me._IsUserDefined
        End Get
        Set(ByVal value As Boolean)
            If ((Me._IsUserDefined = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._IsUserDefined = value
                Me.SendPropertyChanged("IsUserDefined")
            End If
        End Set
    End Property


	''' <summary>
	''' LINQ to SQL fills this set by joining ThisKey ID to the child's WorkflowStepID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowStep_WorkflowTaskStep", Storage:="_WorkflowTaskSteps", ThisKey:="ID", OtherKey:="WorkflowStepID")>  _
	Public Property WorkflowTaskSteps() As EntitySet(Of WorkflowTaskStep)
		Get
			Return Me._WorkflowTaskSteps
		End Get
		Set
			' Assign replaces the contents of the existing set with value's items instead of
			' swapping the set object, so the attach and detach callbacks stay wired in.
			Me._WorkflowTaskSteps.Assign(value)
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
	
    ''' <summary>
    ''' Runs when a child is added to the set. PropertyChanging marks this parent as changing for
    ''' the tracker, then setting the child's reference records the link and copies this ID into its
    ''' key. An assignment of the same parent again finds it already set and does nothing.
    ''' </summary>
    Private Sub attach_WorkflowTaskSteps(ByVal entity As WorkflowTaskStep)
		Me.SendPropertyChanging
		entity.WorkflowStep = Me
	End Sub
	
    ''' <summary>
    ''' Runs when a child leaves the set; clearing its reference also sets the child's
    ''' WorkflowStepID to 0. If the removal started in the child's own setter, its reference is
    ''' already Nothing and this assignment does nothing.
    ''' </summary>
    Private Sub detach_WorkflowTaskSteps(ByVal entity As WorkflowTaskStep)
		Me.SendPropertyChanging
		entity.WorkflowStep = Nothing
	End Sub
End Class

End Namespace
