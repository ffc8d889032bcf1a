' Maps five database tables to entity classes that LINQ to SQL can read and write through its
' attribute mapping. Each class pairs private fields with properties whose Column attributes point
' LINQ to SQL at those fields, so rows load straight into the fields. Each property setter follows
' one sequence: compare the old and new values, raise PropertyChanging, store the value, then
' raise PropertyChanged with the property name. A change tracker listening to both events can
' therefore capture state just before each edit and learn which member changed just after it. The
' classes share no state with one another; each keeps its own shared empty
' PropertyChangingEventArgs instance.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping

Namespace BrateNo
    ''' <summary>
    ''' The Table name binds this class to the ActionItems table in the dbo schema; LINQ to SQL
    ''' builds its SQL from this name and from the Column attributes below.
    ''' </summary>
    <Table(Name:="dbo.ActionItems")> _
    Public Class ActionItem
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' One read-only-in-practice instance is reused for every PropertyChanging notification, so
        ''' no object is allocated per edit; its empty property name means the event does not say
        ''' which member is about to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Definition"
        ''' <summary>
        ''' Backing fields are the storage named in each Column attribute, so LINQ to SQL fills them
        ''' directly when it materializes a row, and loading a row raises no change events.
        ''' </summary>
        Private _ID As Integer

        Private _Title As String

        Private _Active As System.Nullable(Of Boolean)

        Private _Sort As System.Nullable(Of Integer)

        Private _Type As System.Nullable(Of Integer)

        ''' <summary>
        ''' Calls only the base constructor, so every field starts at its default value: 0 for
        ''' Integer, Nothing for String and Nullable.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' IsDbGenerated leaves this column out of INSERT statements so the database assigns the
        ''' identity, and AutoSync.OnInsert copies that generated value back into _ID once the
        ''' insert completes; a new ActionItem therefore reads 0 until it is submitted.
        ''' </summary>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                ' Assigning the value the field already holds is a no-op, so setting ID to 7 twice
                ' raises the change events only once.
                If ((Me._ID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull False together with the NOT NULL DbType tells LINQ to SQL that this column
        ''' holds no nulls; VarChar(250) is the column width the database enforces.
        ''' </summary>
        <Column(Storage:="_Title", DbType:="VarChar(250) NOT NULL", CanBeNull:=False)> _
        Public Property Title() As String
            Get
                Return Me._Title
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals copes with Nothing on either side, so Nothing to
                ' Nothing raises no events, while Nothing to an empty string does; the comparison
                ' is case-sensitive, so "abc" to "ABC" counts as a change.
                If (String.Equals(Me._Title, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Title = value
                    Me.SendPropertyChanged("Title")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Bit maps to a nullable Boolean, so a row can hold True, False or no value, and the
        ''' property can stand for all three.
        ''' </summary>
        <Column(Storage:="_Active", DbType:="Bit")> _
        Public Property Active() As System.Nullable(Of Boolean)
            Get
                Return Me._Active
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                ' Nullable.Equals treats two empty values as equal and an empty value as unequal
                ' to any actual value, so clearing an already-empty Active raises nothing, but
                ' going from Nothing to False raises both events.
                If (Me._Active.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Active = value
                    Me.SendPropertyChanged("Active")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Int column; setting it to the value it already holds, or to Nothing when it is
        ''' already empty, raises no events.
        ''' </summary>
        <Column(Storage:="_Sort", DbType:="Int")> _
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
        ''' Same nullable Int mapping and change check as Sort; the property name is passed as the
        ''' string "Type", which is the name the PropertyChanged handlers receive.
        ''' </summary>
        <Column(Storage:="_Type", DbType:="Int")> _
        Public Property Type() As System.Nullable(Of Integer)
            Get
                Return Me._Type
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (Me._Type.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Type = value
                    Me.SendPropertyChanged("Type")
                End If
            End Set
        End Property
#End Region

#Region "IPropertyChangingMembers"
        ''' <summary>
        ''' Raised before a field is overwritten, which lets a listener such as the LINQ to SQL
        ''' change tracker record the entity's original values while they still hold.
        ''' </summary>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        ''' <summary>
        ''' Overridable, so a derived entity can add work around the notification; every setter in
        ''' this class calls it before assigning its field.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            ' The event's hidden backing delegate is Nothing when no handler is attached, so an
            ' entity that no DataContext or UI is watching skips the notification entirely.
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
#End Region

#Region "IPropertyChangedMembers"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Called after the field is assigned, so handlers that read the property see the new
        ''' value.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                ' A new args object is built per call because each one carries the name of the
                ' property that changed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' Maps the WorkflowTaskActionItems table; each row holds one TaskID and ActionItemID pair
    ''' under its own identity key.
    ''' </summary>
    <Table(Name:="dbo.WorkflowTaskActionItems")> _
    Public Class WorkflowTaskActionItem
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Definition"
        Private _ID As Integer

        Private _TaskID As Integer

        Private _ActionItemID As Integer


        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Identity key handled like ActionItem.ID: the database assigns it on insert and AutoSync
        ''' writes it back into _ID.
        ''' </summary>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                ' Integer comparison with no Nothing case, so only a different number triggers the
                ' events.
                If ((Me._ID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' NOT NULL Int with a non-nullable Integer property, so an unset TaskID is sent to the
        ''' database as 0 rather than null.
        ''' </summary>
        <Column(Storage:="_TaskID", DbType:="Int NOT NULL")> _
        Public Property TaskID() As Integer
            Get
                Return Me._TaskID
            End Get
            Set(ByVal value As Integer)
                If ((Me._TaskID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._TaskID = value
                    Me.SendPropertyChanged("TaskID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same non-null Int mapping as TaskID; a new row keeps 0 here unless the property is
        ''' assigned before submit.
        ''' </summary>
        <Column(Storage:="_ActionItemID", DbType:="Int NOT NULL")> _
        Public Property ActionItemID() As Integer
            Get
                Return Me._ActionItemID
            End Get
            Set(ByVal value As Integer)
                If ((Me._ActionItemID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._ActionItemID = value
                    Me.SendPropertyChanged("ActionItemID")
                End If
            End Set
        End Property

#End Region

#Region "IPropertyChangingMembers"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
#End Region

#Region "IPropertyChangedMembers"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Mirrors ActionItem.SendPropertyChanged; the name passed in is the exact property name
        ''' string each setter supplies.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Maps the RoleKeys table; RoleID here is nullable, so a row can exist with no role value.
    ''' </summary>
    <Table(Name:="dbo.RoleKeys")> _
    Public Class RoleKey
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Definition"
        Private _RoleKeyID As Integer

        Private _RoleID As System.Nullable(Of Integer)

        Private _KeyID As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' RoleKeyID is the generated primary key, filled in from the database after insert through
        ''' AutoSync.OnInsert.
        ''' </summary>
        <Column(Storage:="_RoleKeyID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property RoleKeyID() As Integer
            Get
                Return Me._RoleKeyID
            End Get
            Set(ByVal value As Integer)
                If ((Me._RoleKeyID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._RoleKeyID = value
                    Me.SendPropertyChanged("RoleKeyID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Int: Nothing maps to a database null, and a value of 0 is kept distinct from
        ''' it.
        ''' </summary>
        <Column(Storage:="_RoleID", DbType:="Int")> _
        Public Property RoleID() As System.Nullable(Of Integer)
            Get
                Return Me._RoleID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (Me._RoleID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RoleID = value
                    Me.SendPropertyChanged("RoleID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' VarChar(50) with no CanBeNull setting, so LINQ to SQL treats the column as nullable and
        ''' KeyID may be Nothing.
        ''' </summary>
        <Column(Storage:="_KeyID", DbType:="VarChar(50)")> _
        Public Property KeyID() As String
            Get
                Return Me._KeyID
            End Get
            Set(ByVal value As String)
                ' Case-sensitive, Nothing-aware comparison; only an actual difference raises
                ' PropertyChanging and PropertyChanged.
                If (String.Equals(Me._KeyID, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._KeyID = value
                    Me.SendPropertyChanged("KeyID")
                End If
            End Set
        End Property

#End Region

#Region "IPropertyChangingMembers"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
#End Region

#Region "IPropertyChangedMembers"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Maps the Roles table, whose generated RoleID is the key the RoleID columns in RoleKeys and
    ''' UserRoles store.
    ''' </summary>
    <Table(Name:="dbo.Roles")> _
    Public Class Role
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Definition"
        Private _RoleID As Integer

        Private _RoleName As String

        Private _Description As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' RoleID is generated by the database; assigning it in code before an insert does not put
        ''' it into the INSERT statement, because IsDbGenerated leaves the column out.
        ''' </summary>
        <Column(Storage:="_RoleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property RoleID() As Integer
            Get
                Return Me._RoleID
            End Get
            Set(ByVal value As Integer)
                If ((Me._RoleID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._RoleID = value
                    Me.SendPropertyChanged("RoleID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' VarChar(20) nullable column; the setter does not check length, so the database sees
        ''' whatever string is assigned.
        ''' </summary>
        <Column(Storage:="_RoleName", DbType:="VarChar(20)")> _
        Public Property RoleName() As String
            Get
                Return Me._RoleName
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._RoleName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RoleName = value
                    Me.SendPropertyChanged("RoleName")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable VarChar(125); the setter follows the same compare, notify, assign, notify order
        ''' as RoleName.
        ''' </summary>
        <Column(Storage:="_Description", DbType:="VarChar(125)")> _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Description, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Description = value
                    Me.SendPropertyChanged("Description")
                End If
            End Set
        End Property

#End Region

#Region "IPropertyChangingMembers"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
#End Region

#Region "IPropertyChangedMembers"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class


    ''' <summary>
    ''' Maps the UserRoles table; each row pairs a nullable UserID with a nullable RoleID under its
    ''' own identity key.
    ''' </summary>
    <Table(Name:="dbo.UserRoles")> _
    Public Class UserRole
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Definition"
        Private _UserRoleID As Integer

        Private _UserID As System.Nullable(Of Integer)

        Private _RoleID As System.Nullable(Of Integer)

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' UserRoleID is assigned by the database and copied back after insert, so it reads 0 on an
        ''' entity that has not yet been submitted.
        ''' </summary>
        <Column(Storage:="_UserRoleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property UserRoleID() As Integer
            Get
                Return Me._UserRoleID
            End Get
            Set(ByVal value As Integer)
                If ((Me._UserRoleID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._UserRoleID = value
                    Me.SendPropertyChanged("UserRoleID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Int, so a row can carry a role with no user value; Nothing and 0 are different
        ''' values here.
        ''' </summary>
        <Column(Storage:="_UserID", DbType:="Int")> _
        Public Property UserID() As System.Nullable(Of Integer)
            Get
                Return Me._UserID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Nullable.Equals handles the empty case, so moving from Nothing to 3 raises both
                ' events while moving from 3 to 3 raises none.
                If (Me._UserID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._UserID = value
                    Me.SendPropertyChanged("UserID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same nullable mapping as UserID; this value is not checked against the Roles table in
        ''' code.
        ''' </summary>
        <Column(Storage:="_RoleID", DbType:="Int")> _
        Public Property RoleID() As System.Nullable(Of Integer)
            Get
                Return Me._RoleID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (Me._RoleID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RoleID = value
                    Me.SendPropertyChanged("RoleID")
                End If
            End Set
        End Property


#End Region

#Region "IPropertyChangingMembers"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            ' Skips the shared args notification when nothing is subscribed; the same args object
            ' is reused by every setter in this class.
            If ((Me.PropertyChangingEvent Is Nothing) _
                        = False) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
#End Region

#Region "IPropertyChangedMembers"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If ((Me.PropertyChangedEvent Is Nothing) _
                        = False) Then
                ' Handlers receive the property name, such as "UserID" or "RoleID", telling them
                ' which column value has just changed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

End Namespace
