' Maps a row of dbo.ReceiptInputs, each holding a string Value and linked to a parent ReceiptItem
' through the ReceiptItemID foreign key. As in FeeItem, the key column and the ReceiptItem
' reference are kept in agreement. Assigning ReceiptItem rewrites the key and moves this row
' between the parents' ReceiptInputs sets. Writing the key directly is rejected once the reference
' has been loaded or assigned. FeeInputID is a plain nullable column with no association declared
' here, so no FeeInput object is reached or kept in step through it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports Microsoft.VisualBasic
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReceiptInputs")> _
Public Class ReceiptInput
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _ReceiptInputID As Integer

    Private _ReceiptItemID As System.Nullable(Of Integer)

    Private _FeeInputID As System.Nullable(Of Integer)

    Private _Value As String

    ''' <summary>
    ''' Holds the parent ReceiptItem. The setters below check HasLoadedOrAssignedValue to decide
    ''' whether the raw key may still change.
    ''' </summary>
    Private _ReceiptItem As EntityRef(Of ReceiptItem)

    Public Sub New()
        MyBase.New()
        ' Assigning Nothing resets the EntityRef structure to its default empty state, not yet
        ' loaded or assigned.
        Me._ReceiptItem = Nothing
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptInputID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ReceiptInputID() As Integer
        Get
            Return Me._ReceiptInputID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ReceiptInputID = value) = False) Then
                Me.SendPropertyChanging()
                Me._ReceiptInputID = value
                Me.SendPropertyChanged("ReceiptInputID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", DbType:="Int")> _
    Public Property ReceiptItemID() As System.Nullable(Of Integer)
        Get
            Return Me._ReceiptItemID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._ReceiptItemID.Equals(value) = False) Then
                ' For example, after ReceiptItem has been read or assigned, setting ReceiptItemID
                ' to a different number throws ForeignKeyReferenceAlreadyHasValueException. The
                ' change has to be made by assigning the other ReceiptItem.
                If Me._ReceiptItem.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._ReceiptItemID = value
                Me.SendPropertyChanged("ReceiptItemID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only a number is kept. With no EntityRef, assigning it triggers no lookup, and no reference
    ''' is updated.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeInputID", DbType:="Int")> _
    Public Property FeeInputID() As System.Nullable(Of Integer)
        Get
            Return Me._FeeInputID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FeeInputID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FeeInputID = value
                Me.SendPropertyChanged("FeeInputID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Value", DbType:="VarChar(70)")> _
    Public Property Value() As String
        Get
            Return Me._Value
        End Get
        Set(ByVal value As String)
            ' VB names are case-insensitive, so inside this setter value is the parameter rather
            ' than the Value property. The stored string is reached only through Me._Value.
            If (String.Equals(Me._Value, value) = False) Then
                Me.SendPropertyChanging()
                Me._Value = value
                Me.SendPropertyChanged("Value")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReceiptItem_ReceiptInput", Storage:="_ReceiptItem", ThisKey:="ReceiptItemID", OtherKey:="ReceiptItemID", IsForeignKey:=True)> _
    Public Property ReceiptItem() As ReceiptItem
        Get
            Return Me._ReceiptItem.Entity
        End Get
        Set(ByVal value As ReceiptItem)
            Dim previousValue As ReceiptItem = Me._ReceiptItem.Entity
            ' Runs on a real change, or on first assignment when the reference was never loaded,
            ' so that even assigning Nothing marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._ReceiptItem.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                            AndAlso (Not (previousValue) Is Nothing)) Then
                    ' The reference is emptied before Remove is called. If removal leads back into
                    ' this setter with Nothing, it finds Nothing already stored and makes no
                    ' change.
                    Me._ReceiptItem.Entity = Nothing
                    previousValue.ReceiptInputs.Remove(Me)
                End If
                ' The new parent is stored before ReceiptInputs.Add. If Add leads back into this
                ' setter with the same item, the nested call sees no change.
                Me._ReceiptItem.Entity = value
                If ((Not (value) Is Nothing) _
                            AndAlso (Not (value) Is Nothing)) Then
                    value.ReceiptInputs.Add(Me)
                    ' The key is copied from the new parent so the column matches the reference.
                    ' Assigning Nothing instead leaves ReceiptItemID as Nothing, which is NULL in
                    ' the column.
                    Me._ReceiptItemID = value.ReceiptItemID
                Else
                    Me._ReceiptItemID = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("ReceiptItem")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called before any field changes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangingEvent) Is Nothing)) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the write with the changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangedEvent) Is Nothing)) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
