' Maps one row of the dbo.FeeInputs table onto a LINQ to SQL entity, with each property wrapping
' the private field named by its Column attribute's Storage. Each setter compares the new value
' with the stored one. Only when they differ does it raise PropertyChanging before the write and
' PropertyChanged after it, so a DataContext tracking the object can keep the old state and mark
' the row dirty. FeeInputID is an identity key that the database fills in. No associations are
' declared, so this entity links to no other objects here.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports Microsoft.VisualBasic
Imports System.ComponentModel

Namespace BrateNo
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FeeInputs")> _
Public Class FeeInput
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared args object with an empty property name is reused for every PropertyChanging
    ''' event, so setters allocate nothing. Listeners therefore cannot tell from the args which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' LINQ to SQL reads and writes this field directly through Storage, bypassing the setter and
    ''' its events, when it loads rows or syncs the identity back.
    ''' </summary>
    Private _FeeInputID As Integer

    Private _Name As String

    Private _Code As String

    Private _Type As String

    Private _InternalType As String

    ''' <summary>
    ''' Nullable because the Int column allows NULL, so Nothing means no value stored, which is
    ''' distinct from 0.
    ''' </summary>
    Private _SortOrder As System.Nullable(Of Integer)

    Private _MaxLength As System.Nullable(Of Integer)

    Private _CustomFieldID As System.Nullable(Of Integer)

    Private _LookupGroup As String

    Private _PRIAName As String

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' With IsDbGenerated and AutoSync.OnInsert, the DataContext reads the IDENTITY value back
    ''' after inserting. A new FeeInput therefore reports 0, the Integer default, until
    ''' SubmitChanges has inserted it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeInputID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property FeeInputID() As Integer
        Get
            Return Me._FeeInputID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value raises no events, so a no-op write is not recorded as a
            ' change.
            If ((Me._FeeInputID = value) = False) Then
                Me.SendPropertyChanging()
                Me._FeeInputID = value
                Me.SendPropertyChanged("FeeInputID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The VarChar length only describes the column. The setter does not truncate, so a longer
    ''' string is accepted here, and any failure would come from the database on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side and compares ordinally.
            ' Nothing to Nothing counts as equal, but Nothing to "" and "abc" to "ABC" both count
            ' as changes and raise events.
            If (String.Equals(Me._Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Code", DbType:="VarChar(20)")> _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="VarChar(2)")> _
    Public Property Type() As String
        Get
            Return Me._Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Type, value) = False) Then
                Me.SendPropertyChanging()
                Me._Type = value
                Me.SendPropertyChanged("Type")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InternalType", DbType:="VarChar(12)")> _
    Public Property InternalType() As String
        Get
            Return Me._InternalType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._InternalType, value) = False) Then
                Me.SendPropertyChanging()
                Me._InternalType = value
                Me.SendPropertyChanged("InternalType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")> _
    Public Property SortOrder() As System.Nullable(Of Integer)
        Get
            Return Me._SortOrder
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals compares HasValue and then the value. Nothing to 5 and 5 to Nothing
            ' are changes, while Nothing to Nothing is not.
            If (Me._SortOrder.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._SortOrder = value
                Me.SendPropertyChanged("SortOrder")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxLength", DbType:="Int")> _
    Public Property MaxLength() As System.Nullable(Of Integer)
        Get
            Return Me._MaxLength
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._MaxLength.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._MaxLength = value
                Me.SendPropertyChanged("MaxLength")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomFieldID", DbType:="Int")> _
    Public Property CustomFieldID() As System.Nullable(Of Integer)
        Get
            Return Me._CustomFieldID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._CustomFieldID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._CustomFieldID = value
                Me.SendPropertyChanged("CustomFieldID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LookupGroup", DbType:="VarChar(50)")> _
    Public Property LookupGroup() As String
        Get
            Return Me._LookupGroup
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LookupGroup, value) = False) Then
                Me.SendPropertyChanging()
                Me._LookupGroup = value
                Me.SendPropertyChanged("LookupGroup")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRIAName", DbType:="VARCHAR(50)")> _
    Public Property PRIAName() As String
        Get
            Return Me._PRIAName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PRIAName, value) = False) Then
                Me.SendPropertyChanging()
                Me._PRIAName = value
                Me.SendPropertyChanged("PRIAName")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter calls this before writing its field. When no handler is attached, nothing is
    ''' raised.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangingEvent) Is Nothing)) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the field is written, carrying the property's name so a listener can re-read
    ''' just that property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    AndAlso (Not (PropertyChangedEvent) Is Nothing)) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
