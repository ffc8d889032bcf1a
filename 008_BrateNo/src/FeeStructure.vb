' Maps a row of dbo.FeeStructures and acts as the parent side of two one-to-many links, to FeeItem
' rows and to DeptInstrument rows, both joined on FeeStructureID. Each child collection is an
' EntitySet built with attach and detach callbacks. Adding an entity to a set points that child's
' FeeStructure property at this structure, and removing it sets that property to Nothing. For
' FeeItem, that child setter also rewrites the foreign key column, so editing either end leaves
' both ends and the key agreeing.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports Microsoft.VisualBasic
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FeeStructures")> _
Public Class FeeStructure
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _FeeStructureID As Integer

    Private _Name As String

    ''' <summary>
    ''' Unlike FeeItem.Active, this Bit column allows NULL, so Active can be Nothing as well as True
    ''' or False.
    ''' </summary>
    Private _Active As System.Nullable(Of Boolean)

    Private _FeeItems As EntitySet(Of FeeItem)

    Private _DeptInstruments As EntitySet(Of DeptInstrument)

    Public Sub New()
        MyBase.New()
        ' The sets are created here so FeeItems and DeptInstruments are never Nothing, and so each
        ' Add or Remove on them runs the callbacks defined below.
        Me._FeeItems = New EntitySet(Of FeeItem)(AddressOf Me.attach_FeeItems, AddressOf Me.detach_FeeItems)
        Me._DeptInstruments = New EntitySet(Of DeptInstrument)(AddressOf Me.attach_DeptInstruments, AddressOf Me.detach_DeptInstruments)
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeStructureID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property FeeStructureID() As Integer
        Get
            Return Me._FeeStructureID
        End Get
        Set(ByVal value As Integer)
            If ((Me._FeeStructureID = value) = False) Then
                Me.SendPropertyChanging()
                Me._FeeStructureID = value
                Me.SendPropertyChanged("FeeStructureID")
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

    ''' <summary>
    ''' Only FeeItem holds the foreign key (IsForeignKey is set on its side). This side just lists
    ''' the items whose FeeStructureID matches this structure's key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FeeStructure_FeeItem", Storage:="_FeeItems", ThisKey:="FeeStructureID", OtherKey:="FeeStructureID")> _
    Public Property FeeItems() As EntitySet(Of FeeItem)
        Get
            Return Me._FeeItems
        End Get
        Set(ByVal value As EntitySet(Of FeeItem))
            ' Assign copies the entities of value into the existing set instead of replacing the
            ' reference, so the callbacks wired in the constructor stay in place.
            Me._FeeItems.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FeeStructure_DeptInstrument", Storage:="_DeptInstruments", ThisKey:="FeeStructureID", OtherKey:="FeeStructureID")> _
    Public Property DeptInstruments() As EntitySet(Of DeptInstrument)
        Get
            Return Me._DeptInstruments
        End Get
        Set(ByVal value As EntitySet(Of DeptInstrument))
            Me._DeptInstruments.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangingEvent) Is Nothing)) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangedEvent) Is Nothing)) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Runs when an item is added to FeeItems. PropertyChanging marks this structure as changing.
    ''' Assigning Me moves the item off any previous structure and sets its FeeStructureID to this
    ''' structure's key.
    ''' </summary>
    Private Sub attach_FeeItems(ByVal entity As FeeItem)
        Me.SendPropertyChanging()
        entity.FeeStructure = Me
    End Sub

    ''' <summary>
    ''' Runs when an item is removed. Assigning Nothing empties the item's reference and leaves its
    ''' FeeStructureID as Nothing.
    ''' </summary>
    Private Sub detach_FeeItems(ByVal entity As FeeItem)
        Me.SendPropertyChanging()
        entity.FeeStructure = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern for DeptInstruments: the added entity's FeeStructure property is pointed at
    ''' this structure.
    ''' </summary>
    Private Sub attach_DeptInstruments(ByVal entity As DeptInstrument)
        Me.SendPropertyChanging()
        entity.FeeStructure = Me
    End Sub

    Private Sub detach_DeptInstruments(ByVal entity As DeptInstrument)
        Me.SendPropertyChanging()
        entity.FeeStructure = Nothing
    End Sub
End Class
End Namespace
