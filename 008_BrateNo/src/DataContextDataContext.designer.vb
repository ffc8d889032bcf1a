Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace BrateNo
    
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.UserDept")>  _
    Public Class UserDept
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _UserDeptID As Integer
        
        Private _UserID As System.Nullable(Of Integer)
        
        Private _DeptID As System.Nullable(Of Integer)
        
        Private _Default As System.Nullable(Of Boolean)
        
        Private _Department As EntityRef(Of Department)
        
        Private _User As EntityRef(Of User)
        
        Public Sub New()
            MyBase.New
            Me._Department = CType(Nothing,EntityRef(Of Department))
            Me._User = CType(Nothing,EntityRef(Of User))
        End Sub
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserDeptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property UserDeptID() As Integer
            Get
                Return Me._UserDeptID
            End Get
            Set
                If ((Me._UserDeptID = Value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._UserDeptID = value
                    Me.SendPropertyChanged("UserDeptID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
        Public Property UserID() As System.Nullable(Of Integer)
            Get
                Return Me._UserID
            End Get
            Set
                If (Me._UserID.Equals(value) = false) Then
                    If Me._User.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._UserID = value
                    Me.SendPropertyChanged("UserID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int")>  _
        Public Property DeptID() As System.Nullable(Of Integer)
            Get
                Return Me._DeptID
            End Get
            Set
                If (Me._DeptID.Equals(value) = false) Then
                    If Me._Department.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._DeptID = value
                    Me.SendPropertyChanged("DeptID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Default", DbType:="Bit")>  _
        Public Property [Default]() As System.Nullable(Of Boolean)
            Get
                Return Me._Default
            End Get
            Set
                If (Me._Default.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._Default = value
                    Me.SendPropertyChanged("[Default]")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_UserDept", Storage:="_Department", ThisKey:="DeptID", OtherKey:="DeptID", IsForeignKey:=true)>  _
        Public Property Department() As Department
            Get
                Return Me._Department.Entity
            End Get
            Set
                Dim previousValue As Department = Me._Department.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Department.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If ((previousValue Is Nothing)  _
                                = false) Then
                        Me._Department.Entity = Nothing
                        previousValue.UserDepts.Remove(Me)
                    End If
                    Me._Department.Entity = value
                    If ((value Is Nothing)  _
                                = false) Then
                        value.UserDepts.Add(Me)
                        Me._DeptID = CType(value.DeptID,Integer)
                    Else
                        Me._DeptID = CType(Nothing,Nullable(Of Integer))
                    End If
                    Me.SendPropertyChanged("Department")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="User_UserDept", Storage:="_User", ThisKey:="UserID", OtherKey:="UserID", IsForeignKey:=true)>  _
        Public Property User() As User
            Get
                Return Me._User.Entity
            End Get
            Set
                Dim previousValue As User = Me._User.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._User.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If ((previousValue Is Nothing)  _
                                = false) Then
                        Me._User.Entity = Nothing
                        previousValue.UserDepts.Remove(Me)
                    End If
                    Me._User.Entity = value
                    If ((value Is Nothing)  _
                                = false) Then
                        value.UserDepts.Add(Me)
                        Me._UserID = CType(value.UserID,Integer)
                    Else
                        Me._UserID = CType(Nothing,Nullable(Of Integer))
                    End If
                    Me.SendPropertyChanged("User")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''A Linq-to-SQL Database Table Mapping
    '''</summary>
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.UserWorkflowTasks")>  _
    Public Class UserWorkflowTask
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _UserWorkflowTaskID As Integer
        
        Private _UserID As System.Nullable(Of Integer)
        
        Private _TaskID As System.Nullable(Of Integer)
        
        Private _DefaultView As System.Nullable(Of Boolean)
        
        Private _WorkflowTask As EntityRef(Of WorkflowTask)
        
        Public Sub New()
            MyBase.New
            Me._WorkflowTask = CType(Nothing,EntityRef(Of WorkflowTask))
        End Sub
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserWorkflowTaskID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property UserWorkflowTaskID() As Integer
            Get
                Return Me._UserWorkflowTaskID
            End Get
            Set
                If ((Me._UserWorkflowTaskID = Value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._UserWorkflowTaskID = value
                    Me.SendPropertyChanged("UserWorkflowTaskID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
        Public Property UserID() As System.Nullable(Of Integer)
            Get
                Return Me._UserID
            End Get
            Set
                If (Me._UserID.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._UserID = value
                    Me.SendPropertyChanged("UserID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", DbType:="Int")>  _
        Public Property TaskID() As System.Nullable(Of Integer)
            Get
                Return Me._TaskID
            End Get
            Set
                If (Me._TaskID.Equals(value) = false) Then
                    If Me._WorkflowTask.HasLoadedOrAssignedValue Then
                        Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._TaskID = value
                    Me.SendPropertyChanged("TaskID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultView", DbType:="Bit")>  _
        Public Property DefaultView() As System.Nullable(Of Boolean)
            Get
                Return Me._DefaultView
            End Get
            Set
                If (Me._DefaultView.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._DefaultView = value
                    Me.SendPropertyChanged("DefaultView")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_UserWorkflowTask", Storage:="_WorkflowTask", ThisKey:="TaskID", OtherKey:="TaskID", IsForeignKey:=true)>  _
        Public Property WorkflowTask() As WorkflowTask
            Get
                Return Me._WorkflowTask.Entity
            End Get
            Set
                Dim previousValue As WorkflowTask = Me._WorkflowTask.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._WorkflowTask.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If ((previousValue Is Nothing)  _
                                = false) Then
                        Me._WorkflowTask.Entity = Nothing
                        previousValue.UserWorkflowTasks.Remove(Me)
                    End If
                    Me._WorkflowTask.Entity = value
                    If ((value Is Nothing)  _
                                = false) Then
                        value.UserWorkflowTasks.Add(Me)
                        Me._TaskID = CType(value.TaskID,Integer)
                    Else
                        Me._TaskID = CType(Nothing,Nullable(Of Integer))
                    End If
                    Me.SendPropertyChanged("WorkflowTask")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''A Linq-to-SQL Database Table Mapping
    '''</summary>
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Users")>  _
    Public Class User
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _UserID As Integer
        
        Private _UserName As [String]
        
        Private _FullName As [String]
        
        Private _Password As [String]
        
        Private _cashDrawerID As System.Nullable(Of Integer)
        
        Private _Active As System.Nullable(Of Boolean)
        
        Private _Internal As System.Nullable(Of Boolean)
        
        Private _RequireReceiptLogin As System.Nullable(Of Boolean)
        
        Private _WorkflowEnabled As System.Nullable(Of Boolean)
        
        Private _SystemUser As System.Nullable(Of Boolean)
        
        Private _TrackPrinting As System.Nullable(Of Boolean)
        
        Private _UserDepts As EntitySet(Of UserDept)
        
        Private _UserStamps As EntitySet(Of UserStamp)
        
        Private _UserPrints As EntitySet(Of UserPrint)
        
        Public Sub New()
            MyBase.New
            Me._UserDepts = New EntitySet(Of UserDept)(AddressOf Me.attach_UserDepts, AddressOf Me.detach_UserDepts)
            Me._UserStamps = New EntitySet(Of UserStamp)(AddressOf Me.attach_UserStamps, AddressOf Me.detach_UserStamps)
            Me._UserPrints = New EntitySet(Of UserPrint)(AddressOf Me.attach_UserPrints, AddressOf Me.detach_UserPrints)
        End Sub
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property UserID() As Integer
            Get
                Return Me._UserID
            End Get
            Set
                If ((Me._UserID = Value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._UserID = value
                    Me.SendPropertyChanged("UserID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserName", DbType:="VarChar(12)")>  _
        Public Property UserName() As [String]
            Get
                Return Me._UserName
            End Get
            Set
                If (String.Equals(Me._UserName, value) = false) Then
                    Me.SendPropertyChanging
                    Me._UserName = value
                    Me.SendPropertyChanged("UserName")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullName", DbType:="VarChar(70)")>  _
        Public Property FullName() As [String]
            Get
                Return Me._FullName
            End Get
            Set
                If (String.Equals(Me._FullName, value) = false) Then
                    Me.SendPropertyChanging
                    Me._FullName = value
                    Me.SendPropertyChanged("FullName")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Password", DbType:="VarChar(32)")>  _
        Public Property Password() As [String]
            Get
                Return Me._Password
            End Get
            Set
                If (String.Equals(Me._Password, value) = false) Then
                    Me.SendPropertyChanging
                    Me._Password = value
                    Me.SendPropertyChanged("Password")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cashDrawerID", DbType:="Int")>  _
        Public Property cashDrawerID() As System.Nullable(Of Integer)
            Get
                Return Me._cashDrawerID
            End Get
            Set
                If (Me._cashDrawerID.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._cashDrawerID = value
                    Me.SendPropertyChanged("cashDrawerID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
        Public Property Active() As System.Nullable(Of Boolean)
            Get
                Return Me._Active
            End Get
            Set
                If (Me._Active.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._Active = value
                    Me.SendPropertyChanged("Active")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Internal", DbType:="Bit")>  _
        Public Property Internal() As System.Nullable(Of Boolean)
            Get
                Return Me._Internal
            End Get
            Set
                If (Me._Internal.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._Internal = value
                    Me.SendPropertyChanged("Internal")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RequireReceiptLogin", DbType:="Bit")>  _
        Public Property RequireReceiptLogin() As System.Nullable(Of Boolean)
            Get
                Return Me._RequireReceiptLogin
            End Get
            Set
                If (Me._RequireReceiptLogin.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._RequireReceiptLogin = value
                    Me.SendPropertyChanged("RequireReceiptLogin")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowEnabled", DbType:="Bit")>  _
        Public Property WorkflowEnabled() As System.Nullable(Of Boolean)
            Get
                Return Me._WorkflowEnabled
            End Get
            Set
                If (Me._WorkflowEnabled.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._WorkflowEnabled = value
                    Me.SendPropertyChanged("WorkflowEnabled")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SystemUser", DbType:="Bit")>  _
        Public Property SystemUser() As System.Nullable(Of Boolean)
            Get
                Return Me._SystemUser
            End Get
            Set
                If (Me._SystemUser.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._SystemUser = value
                    Me.SendPropertyChanged("SystemUser")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrackPrinting", DbType:="Bit")>  _
        Public Property TrackPrinting() As System.Nullable(Of Boolean)
            Get
                Return Me._TrackPrinting
            End Get
            Set
                If (Me._TrackPrinting.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._TrackPrinting = value
                    Me.SendPropertyChanged("TrackPrinting")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="User_UserDept", Storage:="_UserDepts", ThisKey:="UserID", OtherKey:="UserID")>  _
        Public Property UserDepts() As EntitySet(Of UserDept)
            Get
                Return Me._UserDepts
            End Get
            Set
                Me._UserDepts.Assign(value)
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="User_UserStamp", Storage:="_UserStamps", ThisKey:="UserID", OtherKey:="UserID")>  _
        Public Property UserStamps() As EntitySet(Of UserStamp)
            Get
                Return Me._UserStamps
            End Get
            Set
                Me._UserStamps.Assign(value)
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="User_UserPrint", Storage:="_UserPrints", ThisKey:="UserID", OtherKey:="UserID")>  _
        Public Property UserPrints() As EntitySet(Of UserPrint)
            Get
                Return Me._UserPrints
            End Get
            Set
                Me._UserPrints.Assign(value)
            End Set
        End Property
        
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
        
        Private Sub attach_UserDepts(ByVal entity As UserDept)
            Me.SendPropertyChanging
            entity.User = Me
        End Sub
        
        Private Sub detach_UserDepts(ByVal entity As UserDept)
            Me.SendPropertyChanging
            entity.User = Nothing
        End Sub
        
        Private Sub attach_UserStamps(ByVal entity As UserStamp)
            Me.SendPropertyChanging
            entity.User = Me
        End Sub
        
        Private Sub detach_UserStamps(ByVal entity As UserStamp)
            Me.SendPropertyChanging
            entity.User = Nothing
        End Sub
        
        Private Sub attach_UserPrints(ByVal entity As UserPrint)
            Me.SendPropertyChanging
            entity.User = Me
        End Sub
        
        Private Sub detach_UserPrints(ByVal entity As UserPrint)
            Me.SendPropertyChanging
            entity.User = Nothing
        End Sub
    End Class
    
End Namespace
