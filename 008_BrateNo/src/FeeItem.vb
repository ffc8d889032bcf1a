' Maps a row of dbo.FeeItems and ties it to its owning FeeStructure through the FeeStructureID
' foreign key. The key is held twice, as the plain FeeStructureID column and as the FeeStructure
' reference, and the setters keep the two in step. Assigning FeeStructure rewrites the key and
' moves this item between the structures' FeeItems sets. Writing the key directly is refused once
' the reference has been loaded or assigned. FeeStructure's attach and detach callbacks call back
' into the FeeStructure setter, so the relationship stays consistent whichever side is edited.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports Microsoft.VisualBasic
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FeeItems")> _
Public Class FeeItem
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _FeeItemID As Integer

    Private _FeeStructureID As System.Nullable(Of Integer)

    Private _AccountID As System.Nullable(Of Integer)

    Private _Name As String

    Private _Formula As String

    ''' <summary>
    ''' Bit NOT NULL maps to a plain Boolean, so a new item starts as False.
    ''' </summary>
    Private _Active As Boolean

    Private _LabelCode As String

    ''' <summary>
    ''' Holds the parent FeeStructure, which EntityRef can load lazily on first read.
    ''' HasLoadedOrAssignedValue reports whether it has been loaded or set yet.
    ''' </summary>
    Private _FeeStructure As EntityRef(Of FeeStructure)

    Public Sub New()
        MyBase.New()
        ' EntityRef is a structure, so assigning Nothing resets it to its default state, empty and
        ' not yet loaded or assigned.
        Me._FeeStructure = Nothing
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property FeeItemID() As Integer
        Get
            Return Me._FeeItemID
        End Get
        Set(ByVal value As Integer)
            If ((Me._FeeItemID = value) = False) Then
                Me.SendPropertyChanging()
                Me._FeeItemID = value
                Me.SendPropertyChanged("FeeItemID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeStructureID", DbType:="Int")> _
    Public Property FeeStructureID() As System.Nullable(Of Integer)
        Get
            Return Me._FeeStructureID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FeeStructureID.Equals(value) = False) Then
                ' Once the reference is loaded or assigned, a raw key change would disagree with
                ' the referenced FeeStructure, so it throws. Callers must assign the FeeStructure
                ' property instead. On a fresh item whose reference was never touched, the key can
                ' still be set freely.
                If Me._FeeStructure.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._FeeStructureID = value
                Me.SendPropertyChanged("FeeStructureID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountID", DbType:="Int")> _
    Public Property AccountID() As System.Nullable(Of Integer)
        Get
            Return Me._AccountID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._AccountID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._AccountID = value
                Me.SendPropertyChanged("AccountID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Formula", DbType:="VarChar(200)")> _
    Public Property Formula() As String
        Get
            Return Me._Formula
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Formula, value) = False) Then
                Me.SendPropertyChanging()
                Me._Formula = value
                Me.SendPropertyChanged("Formula")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabelCode", DbType:="VarChar(10)")> _
    Public Property LabelCode() As String
        Get
            Return Me._LabelCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LabelCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._LabelCode = value
                Me.SendPropertyChanged("LabelCode")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FeeStructure_FeeItem", Storage:="_FeeStructure", ThisKey:="FeeStructureID", OtherKey:="FeeStructureID", IsForeignKey:=True)> _
    Public Property FeeStructure() As FeeStructure
        Get
            Return Me._FeeStructure.Entity
        End Get
        Set(ByVal value As FeeStructure)
            Dim previousValue As FeeStructure = Me._FeeStructure.Entity
            ' The body runs when the target differs, and also when the reference was never loaded
            ' or assigned. Assigning Nothing to an untouched reference therefore still runs it and
            ' clears FeeStructureID.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._FeeStructure.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                            AndAlso (Not (previousValue) Is Nothing)) Then
                    ' The reference is emptied before Remove runs. Remove fires
                    ' FeeStructure.detach_FeeItems, which assigns Nothing back into this property,
                    ' and that nested call then finds Nothing already stored and changes nothing.
                    Me._FeeStructure.Entity = Nothing
                    previousValue.FeeItems.Remove(Me)
                End If
                ' The new entity is stored before Add. When Add fires attach_FeeItems, which
                ' assigns the same structure back here, the nested call finds that structure
                ' already held and makes no change.
                Me._FeeStructure.Entity = value
                If ((Not (value) Is Nothing) _
                            AndAlso (Not (value) Is Nothing)) Then
                    value.FeeItems.Add(Me)
                    ' Copying the parent's key keeps the column equal to the reference. For
                    ' example, assigning a structure whose FeeStructureID is 7 leaves this item's
                    ' FeeStructureID at 7.
                    Me._FeeStructureID = value.FeeStructureID
                Else
                    ' Detaching from any parent leaves the key Nothing, stored as NULL in the
                    ' nullable Int column.
                    Me._FeeStructureID = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("FeeStructure")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called by each setter, and by FeeStructure's callbacks through the FeeStructure property,
    ''' before a field changes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangingEvent) Is Nothing)) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raised after the write with the property's name. Setting FeeStructure reports "FeeStructure"
    ''' only, even though FeeStructureID changes too.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangedEvent) Is Nothing)) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
