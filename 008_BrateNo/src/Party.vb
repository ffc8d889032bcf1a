' Maps one row of dbo.Parties to an object that LINQ to SQL can track, with PartyID as the
' identity primary key. PartyID doubles as a foreign key to a PartyAddress, and DocID as a foreign
' key to a Document. Every property setter raises PropertyChanging before a real change and
' PropertyChanged after it, which lets the change tracker record edits. The two association
' setters move the party out of the old parent's Parties collection and into the new one, then
' copy that parent's key into the matching scalar field. Two read-only helpers derive display text
' from PartyType and PartyName.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo
<Table(Name:="dbo.Parties")> _
Public Class Party
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _PartyID As Integer

    Private _DocID As Nullable(Of Integer)

    Private _PartyName As String

    Private _PartyType As Nullable(Of Integer)

    Private _SortOrder As Nullable(Of Integer)

    Private _PartyAddress As EntityRef(Of PartyAddress)

    Private _Document As EntityRef(Of Document)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#Region "Properties"

    ''' <summary>
    ''' Maps 1 to "Grantor" and 2 to "Grantee". A null PartyType matches neither case, so it falls
    ''' to "Unknown", as does any other number such as 3.
    ''' </summary>
    Public ReadOnly Property PartyTypeString() As Object
        Get
            Select Case PartyType
                Case 1
                    Return "Grantor"
                Case 2
                    Return "Grantee"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' PartyName must be non-null here, or the first Replace throws.
    ''' </summary>
    Public ReadOnly Property NameWithStrippedChars() As String
        Get
            ' Removes eight punctuation characters but keeps spaces. For example, "O'Neil, J.-R."
            ' becomes "ONeil JR".
            Return PartyName.Replace(",", "").Replace("'", "").Replace(";", "").Replace(":", "").Replace("&", "").Replace("-", "").Replace(".", "").Replace("_", "")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' A single shared instance is reused for every changing notification. Its empty name does not
    ''' tie the notification to any one property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        ' Default EntityRef values start with no loaded or assigned entity. The association counts
        ' as unset until LINQ to SQL loads it or a setter assigns it.
        Me._PartyAddress = CType(Nothing, EntityRef(Of PartyAddress))
        Me._Document = CType(Nothing, EntityRef(Of Document))
    End Sub

    <Column(Storage:="_PartyID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property PartyID() As Integer
        Get
            Return Me._PartyID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PartyID = value) = False) Then
                ' Once the PartyAddress reference is loaded or assigned, changing the key directly
                ' would make it disagree with that entity. The key can then only change through
                ' the PartyAddress property.
                If Me._PartyAddress.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._PartyID = value
                Me.SendPropertyChanged("PartyID")
            End If
        End Set
    End Property

    <Column(Storage:="_DocID", DbType:="Int")> _
    Public Property DocID() As Nullable(Of Integer)
        Get
            Return Me._DocID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._DocID.Equals(value) = False) Then
                ' The same rule applies to DocID once a Document reference is present.
                If Me._Document.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    <Column(Storage:="_PartyName", DbType:="VarChar(70)")> _
    Public Property PartyName() As String
        Get
            Return Me._PartyName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PartyName, value) = False) Then
                Me.SendPropertyChanging()
                Me._PartyName = value
                Me.SendPropertyChanged("PartyName")
            End If
        End Set
    End Property

    <Column(Storage:="_PartyType", DbType:="Int")> _
    Public Property PartyType() As Nullable(Of Integer)
        Get
            Return Me._PartyType
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._PartyType.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._PartyType = value
                Me.SendPropertyChanged("PartyType")
            End If
        End Set
    End Property

    <Column(Storage:="_SortOrder", DbType:="Int")> _
    Public Property SortOrder() As Nullable(Of Integer)
        Get
            Return Me._SortOrder
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._SortOrder.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._SortOrder = value
                Me.SendPropertyChanged("SortOrder")
            End If
        End Set
    End Property

    <Association(Name:="PartyAddress_Party", Storage:="_PartyAddress", ThisKey:="PartyID", OtherKey:="PartyID", IsForeignKey:=True)> _
    Public Property PartyAddress() As PartyAddress
        Get
            Return Me._PartyAddress.Entity
        End Get
        Set(ByVal value As PartyAddress)
            Dim previousValue As PartyAddress = Me._PartyAddress.Entity
            ' The setter also proceeds when nothing has been loaded yet. This means assigning
            ' Nothing to an unloaded reference still marks it assigned and resets the key.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._PartyAddress.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    ' Detaches from the old parent's Parties collection, so the party is listed
                    ' under at most one PartyAddress.
                    Me._PartyAddress.Entity = Nothing
                    previousValue.Parties.Remove(Me)
                End If
                Me._PartyAddress.Entity = value
                If ((value Is Nothing) = False) Then
                    value.Parties.Add(Me)
                    ' Writes the field rather than the PartyID property. The property setter would
                    ' throw here because the reference now has an assigned value.
                    Me._PartyID = value.PartyID
                Else
                    ' Clearing the association sets the non-nullable key to 0.
                    Me._PartyID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("PartyAddress")
            End If
        End Set
    End Property

    <Association(Name:="Document_Party", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=True)> _
    Public Property Document() As Document
        Get
            Return Me._Document.Entity
        End Get
        Set(ByVal value As Document)
            Dim previousValue As Document = Me._Document.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Document.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Document.Entity = Nothing
                    ' Detaches from the old Document's Parties collection before attaching to the
                    ' new one.
                    previousValue.Parties.Remove(Me)
                End If
                Me._Document.Entity = value
                If ((value Is Nothing) = False) Then
                    value.Parties.Add(Me)
                    ' Copies the parent key into the field directly, bypassing the DocID setter's
                    ' foreign-key check.
                    Me._DocID = value.DocID
                Else
                    ' Clearing the Document makes DocID null rather than 0, because the column is
                    ' nullable.
                    Me._DocID = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Document")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        ' Raises only when a handler is attached.
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            ' Unlike the changing notification, each call allocates new arguments that carry the
            ' changed property's name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
End Namespace
