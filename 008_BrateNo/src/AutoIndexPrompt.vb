' Maps one row of dbo.AutoIndexPrompts to a LINQ to SQL entity. The row links a document key, a
' field key, an optional found value and a handled flag to a prompt type and, optionally, to a
' field entry. Every property setter raises PropertyChanging before it writes and PropertyChanged
' after, so a DataContext's change tracker can record the old state first. The two foreign-key
' columns are kept in step with their EntityRef associations. Setting a reference copies the
' parent's key into the column, and writing the column directly is refused once the reference has
' been loaded or assigned.
Imports System.Data.Linq.Mapping

Namespace BrateNo
<Table(Name:="dbo.AutoIndexPrompts")> _
Public Class AutoIndexPrompt
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance serves every PropertyChanging event because that event never names the
    ''' property; listeners only learn that the object is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _PromptID As Integer
    
    Private _PromptTypeID As Integer
    
    Private _FieldKey As String
    
    Private _ValueFound As String
    
    Private _FieldEntryID As System.Nullable(Of Integer)
    
    Private _DocID As Integer
    
    Private _Handled As System.Nullable(Of Boolean)
    
    ''' <summary>
    ''' HasLoadedOrAssignedValue on this reference decides whether FieldEntryID may still be written
    ''' directly.
    ''' </summary>
    Private _AutoIndexFieldEntry As System.Data.Linq.EntityRef(Of AutoIndexFieldEntry)
    
    Private _AutoIndexPromptType As System.Data.Linq.EntityRef(Of AutoIndexPromptType)
    
    Public Sub New()
        MyBase.New
        ' Both references start empty and unloaded, so until one is read or assigned its raw key
        ' column can change freely.
        Me._AutoIndexFieldEntry = New System.Data.Linq.EntityRef(Of AutoIndexFieldEntry)()
        Me._AutoIndexPromptType = New System.Data.Linq.EntityRef(Of AutoIndexPromptType)()
    End Sub
    
    ''' <summary>
    ''' Identity key generated by the database; AutoSync OnInsert reads the new value back into this
    ''' field after insert, so a new object holds 0 until then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property PromptID() As Integer
        Get
            Return Me._PromptID
        End Get
        Set
            ' Equal values return without events, so assigning the same key twice marks nothing as
            ' changed.
            If ((Me._PromptID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PromptID = value
                Me.SendPropertyChanged("PromptID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptTypeID", DbType:="Int NOT NULL")>  _
    Public Property PromptTypeID() As Integer
        Get
            Return Me._PromptTypeID
        End Get
        Set
            If ((Me._PromptTypeID = value)  _
                        = false) Then
                ' Once the reference is loaded or assigned, the key must change through
                ' AutoIndexPromptType. For example, after reading AutoIndexPromptType, setting
                ' PromptTypeID to a different number throws rather than leaving key and reference
                ' pointing at different rows.
                If Me._AutoIndexPromptType.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._PromptTypeID = value
                Me.SendPropertyChanged("PromptTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldKey", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property FieldKey() As String
        Get
            Return Me._FieldKey
        End Get
        Set
            ' Shared String.Equals accepts Nothing on either side and compares ordinally, so
            ' changing only letter case still counts as a change.
            If (String.Equals(Me._FieldKey, value) = false) Then
                Me.SendPropertyChanging
                Me._FieldKey = value
                Me.SendPropertyChanged("FieldKey")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValueFound", DbType:="VarChar(250)")>  _
    Public Property ValueFound() As String
        Get
            Return Me._ValueFound
        End Get
        Set
            If (String.Equals(Me._ValueFound, value) = false) Then
                Me.SendPropertyChanging
                Me._ValueFound = value
                Me.SendPropertyChanged("ValueFound")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldEntryID", DbType:="Int")>  _
    Public Property FieldEntryID() As System.Nullable(Of Integer)
        Get
            Return Me._FieldEntryID
        End Get
        Set
            ' Nullable Equals treats two empty values as equal, so assigning Nothing to an already
            ' empty key raises no events.
            If (Me._FieldEntryID.Equals(value) = false) Then
                If Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._FieldEntryID = value
                Me.SendPropertyChanged("FieldEntryID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
    Public Property DocID() As Integer
        Get
            Return Me._DocID
        End Get
        Set
            If ((Me._DocID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Handled", DbType:="Bit")>  _
    Public Property Handled() As System.Nullable(Of Boolean)
        Get
            Return Me._Handled
        End Get
        Set
            ' Three states, Nothing, True or False; moving from Nothing to False counts as a
            ' change.
            If (Me._Handled.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Handled = value
                Me.SendPropertyChanged("Handled")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexFieldEntry_AutoIndexPrompt", Storage:="_AutoIndexFieldEntry", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID", IsForeignKey:=true)>  _
    Public Property AutoIndexFieldEntry() As AutoIndexFieldEntry
        Get
            Return Me._AutoIndexFieldEntry.Entity
        End Get
        Set
            Dim previousValue As AutoIndexFieldEntry = Me._AutoIndexFieldEntry.Entity
            ' The body also runs when the values match but the reference was never loaded, so
            ' assigning Nothing to an unloaded reference still marks it as assigned and clears the
            ' key.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' The reference is cleared before the old parent drops this prompt from its
                    ' collection, so any back-assignment that removal triggers finds nothing left
                    ' to undo.
                    Me._AutoIndexFieldEntry.Entity = Nothing
                    previousValue.AutoIndexPrompts.Remove(Me)
                End If
                Me._AutoIndexFieldEntry.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.AutoIndexPrompts.Add(Me)
                    ' The key is nullable, so clearing the reference below leaves FieldEntryID
                    ' empty rather than 0.
                    Me._FieldEntryID = value.FieldEntryID
                Else
                    Me._FieldEntryID = Nothing
                End If
                Me.SendPropertyChanged("AutoIndexFieldEntry")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexPromptType_AutoIndexPrompt", Storage:="_AutoIndexPromptType", ThisKey:="PromptTypeID", OtherKey:="PromptTypeID", IsForeignKey:=true)>  _
    Public Property AutoIndexPromptType() As AutoIndexPromptType
        Get
            Return Me._AutoIndexPromptType.Entity
        End Get
        Set
            Dim previousValue As AutoIndexPromptType = Me._AutoIndexPromptType.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._AutoIndexPromptType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' Clearing Entity first matters: Remove fires detach_AutoIndexPrompts on the
                    ' old type, which assigns Nothing back to this property. Because Entity is
                    ' already Nothing and the reference is marked assigned, that nested call
                    ' matches and does nothing.
                    Me._AutoIndexPromptType.Entity = Nothing
                    previousValue.AutoIndexPrompts.Remove(Me)
                End If
                Me._AutoIndexPromptType.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    ' Entity is set before Add, so when the attach callback assigns the same type
                    ' back to this property, it finds the values equal and stops instead of
                    ' recursing.
                    value.AutoIndexPrompts.Add(Me)
                    Me._PromptTypeID = value.PromptTypeID
                Else
                    ' PromptTypeID is a non-nullable Integer, so Nothing stores 0. Clearing a
                    ' prompt's type therefore leaves PromptTypeID at 0 even though the column is
                    ' NOT NULL.
                    Me._PromptTypeID = Nothing
                End If
                Me.SendPropertyChanged("AutoIndexPromptType")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            ' A fresh args object carries each property name, unlike the shared one used for
            ' PropertyChanging.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
