' Maps one row of dbo.AutoIndexFieldEntries to an entity object that LINQ to SQL can query, track
' and save. Each scalar setter compares the new value with the stored one and, only on a real
' change, raises PropertyChanging before the write and PropertyChanged after it. The entry belongs
' to one Document through the DocumentID key and owns two child sets, entry locations and prompts.
' The set callbacks and the Document setter keep both ends of each link in step.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel


Namespace BrateNo

<Table(Name:="dbo.AutoIndexFieldEntries")>  _
Public Class AutoIndexFieldEntry
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One instance serves every changing event of every entry, and its property name is always
    ''' empty, so PropertyChanging subscribers learn only that something on this object is about to
    ''' change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _FieldEntryID As Integer

    Private _DocumentID As Integer

    Private _FieldName As String

    Private _Confidence As System.Nullable(Of Integer)

    Private _ItemID As System.Nullable(Of Integer)

    Private _AutoIndexEntryLocations As EntitySet(Of AutoIndexEntryLocation)

    Private _AutoIndexPrompts As EntitySet(Of AutoIndexPrompt)

    Private _Document As EntityRef(Of Document)

    Public Sub New()
        MyBase.New

        ' Each child set gets callbacks that run when an item is added or removed, so adding a
        ' location points it back at this entry and removing it clears that reference.
        Me._AutoIndexEntryLocations = New EntitySet(Of AutoIndexEntryLocation)(New Action(Of AutoIndexEntryLocation)(AddressOf Me.attach_AutoIndexEntryLocations), New Action(Of AutoIndexEntryLocation)(AddressOf Me.detach_AutoIndexEntryLocations))

        Me._AutoIndexPrompts = New EntitySet(Of AutoIndexPrompt)(New Action(Of AutoIndexPrompt)(AddressOf Me.attach_AutoIndexPrompts), New Action(Of AutoIndexPrompt)(AddressOf Me.detach_AutoIndexPrompts))

        Me._Document = Nothing

    End Sub

    ''' <summary>
    ''' The database assigns this key on insert and AutoSync reads it back afterwards, so a new
    ''' entry holds 0 until it is first saved.
    ''' </summary>
    <Column(Storage:="_FieldEntryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property FieldEntryID As Integer
        Get
            Return Me._FieldEntryID
        End Get
        Set

            If ((Me._FieldEntryID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._FieldEntryID = value
                Me.SendPropertyChanged("FieldEntryID")
            End If

        End Set

    End Property


    <Column(Storage:="_DocumentID", DbType:="Int NOT NULL")> _
    Public Property DocumentID As Integer
        Get
            Return Me._DocumentID
        End Get
        Set

            If ((Me._DocumentID = value) _
                        = false) Then

                ' Once the Document reference has been loaded or set, the key may only move
                ' through the Document property; changing the raw key here would leave the two
                ' disagreeing, so it throws.
                If Me._Document.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging
                Me._DocumentID = value
                Me.SendPropertyChanged("DocumentID")
            End If

        End Set

    End Property


    <Column(Storage:="_FieldName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property FieldName As String
        Get
            Return Me._FieldName
        End Get
        Set

            ' Shared String.Equals treats two Nothing values as equal and never calls a method on
            ' a Nothing field; the setter itself lets Nothing through despite the NOT NULL
            ' mapping.
            If (String.Equals(Me._FieldName, value) = false) Then
                Me.SendPropertyChanging
                Me._FieldName = value
                Me.SendPropertyChanged("FieldName")
            End If

        End Set

    End Property


    <Column(Storage:="_Confidence", DbType:="Int")> _
    Public Property Confidence As System.Nullable(Of Integer)
        Get
            Return Me._Confidence
        End Get
        Set

            If (Me._Confidence.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Confidence = value
                Me.SendPropertyChanged("Confidence")
            End If

        End Set

    End Property


    <Column(Storage:="_ItemID", DbType:="Int")> _
    Public Property ItemID As System.Nullable(Of Integer)
        Get
            Return Me._ItemID
        End Get
        Set

            If (Me._ItemID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ItemID = value
                Me.SendPropertyChanged("ItemID")
            End If

        End Set

    End Property


    <Association(Name:="AutoIndexFieldEntry_AutoIndexEntryLocation", Storage:="_AutoIndexEntryLocations", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID")> _
    Public Property AutoIndexEntryLocations As EntitySet(Of AutoIndexEntryLocation)
        Get
            Return Me._AutoIndexEntryLocations
        End Get
        Set

            Me._AutoIndexEntryLocations.Assign(value)

        End Set

    End Property


    <Association(Name:="AutoIndexFieldEntry_AutoIndexPrompt", Storage:="_AutoIndexPrompts", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID")> _
    Public Property AutoIndexPrompts As EntitySet(Of AutoIndexPrompt)
        Get
            Return Me._AutoIndexPrompts
        End Get
        Set

            Me._AutoIndexPrompts.Assign(value)

        End Set

    End Property


    <Association(Name:="Document_AutoIndexFieldEntry", Storage:="_Document", ThisKey:="DocumentID", OtherKey:="DocID", IsForeignKey:=true)> _
    Public Property Document As Document
        Get
            Return Me._Document.Entity
        End Get
        Set

            Dim previousValue As Document = Me._Document.Entity

            ' The second condition lets the first assignment through even when it matches the
            ' current value, which is the case while the reference is neither loaded nor set.
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then

                    ' The reference is cleared before this entry leaves the old document's
                    ' collection, and set to the new value before it joins the new one, so a
                    ' collection callback that writes this property back finds nothing to change
                    ' and the calls do not loop.
                    Me._Document.Entity = Nothing
                    previousValue.AutoIndexFieldEntries.Remove(Me)
                End If

                Me._Document.Entity = value

                If ((value Is Nothing) _
                            = false) Then

                    value.AutoIndexFieldEntries.Add(Me)
                    ' The key field is written directly, with no DocumentID event, because the
                    ' DocumentID setter would throw now that the reference is assigned.
                    Me._DocumentID = value.DocID

                Else

                    ' Nothing for an Integer is 0, so detaching from a document leaves DocumentID
                    ' at 0 rather than a database null.
                    Me._DocumentID = Nothing
                End If

                Me.SendPropertyChanged("Document")
            End If

        End Set

    End Property


    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanging()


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

    Private Sub attach_AutoIndexEntryLocations(ByVal entity As AutoIndexEntryLocation)
        ' The entry raises its own changing event before the child's back-reference moves, so a
        ' change tracker notes this entry as part of the change.
        Me.SendPropertyChanging
        entity.AutoIndexFieldEntry = Me
    End Sub

    Private Sub detach_AutoIndexEntryLocations(ByVal entity As AutoIndexEntryLocation)
        Me.SendPropertyChanging
        entity.AutoIndexFieldEntry = Nothing
    End Sub

    Private Sub attach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
        Me.SendPropertyChanging
        entity.AutoIndexFieldEntry = Me
    End Sub

    Private Sub detach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
        Me.SendPropertyChanging
        entity.AutoIndexFieldEntry = Nothing
    End Sub

End Class

End Namespace
