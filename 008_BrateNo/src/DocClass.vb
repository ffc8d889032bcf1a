' Maps four database tables onto LINQ to SQL entity classes. Every mapped property follows one
' pattern: compare the new value with the stored field, raise PropertyChanging, write the field,
' then raise PropertyChanged. This lets a DataContext's change tracker and any data binding see
' each real edit exactly once. DocClass keeps its DocID key in step with an EntityRef to a
' Document and with that Document's DocClasses collection. Jurisdiction owns an EntitySet of
' Subdivision objects whose add and remove callbacks set each child's Jurisdiction back-reference.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo
''' <summary>
''' Maps dbo.PartyLookup as a flat entity with only columns and no associations, so each setter only
''' compares, notifies and stores.
''' </summary>
<Table(Name:="dbo.PartyLookup")> _
Public Class PartyLookup
    Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region "Private Fields"
    ''' <summary>
    ''' The Storage names in the Column attributes point at these fields, so LINQ to SQL fills them
    ''' directly when it materializes a row, and no change events fire during a load.
    ''' </summary>
    Dim _PartyLookupID As Integer
    Dim _PartyName As String
    Dim _Address1 As String
    Dim _Address2 As String
    Dim _City As String
    Dim _State As String
    Dim _Zip As String
    Dim _PartyCode As String
#End Region


    ''' <summary>
    ''' The database assigns this identity key (IsDbGenerated), and AutoSync.OnInsert copies it back
    ''' after an insert is submitted. On a new object it stays 0 until then, so code should not rely
    ''' on it before SubmitChanges.
    ''' </summary>
    <Column(Storage:="_PartyLookupID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property PartyLookupID() As Integer
        Get
            Return Me._PartyLookupID
        End Get
        Set(ByVal value As Integer)
            ' Only a different value raises the events, so assigning the same number leaves the
            ' entity unmarked as changed.
            If ((Me._PartyLookupID = value) = False) Then
                ' Changing is raised before the field is overwritten so that a listener such as
                ' the change tracker can still see the entity in its old state.
                Me.SendPropertyChanging()
                Me._PartyLookupID = value
                Me.SendPropertyChanged("PartyLookupID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The 70-character limit exists only in the mapping; the setter accepts any length.
    ''' </summary>
    <Column(Storage:="_PartyName", DbType:="VarChar(70)")> _
    Public Property PartyName() As String
        Get
            Return Me._PartyName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side. Nothing and an empty string
            ' count as different, so switching between them raises both events.
            If (String.Equals(Me._PartyName, value) = False) Then
                Me.SendPropertyChanging()
                Me._PartyName = value
                Me.SendPropertyChanged("PartyName")
            End If
        End Set
    End Property

    <Column(Storage:="_Address1", DbType:="VarChar(50)")> _
    Public Property Address1() As String
        Get
            Return Me._Address1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Address1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Address1 = value
                Me.SendPropertyChanged("Address1")
            End If
        End Set
    End Property

    <Column(Storage:="_Address2", DbType:="VarChar(50)")> _
    Public Property Address2() As String
        Get
            Return Me._Address2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Address2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Address2 = value
                Me.SendPropertyChanged("Address2")
            End If
        End Set
    End Property

    <Column(Storage:="_City", DbType:="VarChar(50)")> _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._City, value) = False) Then
                Me.SendPropertyChanging()
                Me._City = value
                Me.SendPropertyChanged("City")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The mapped column holds at most two characters; nothing here checks that.
    ''' </summary>
    <Column(Storage:="_State", DbType:="VarChar(2)")> _
    Public Property State() As String
        Get
            Return Me._State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._State, value) = False) Then
                Me.SendPropertyChanging()
                Me._State = value
                Me.SendPropertyChanged("State")
            End If
        End Set
    End Property

    <Column(Storage:="_Zip", DbType:="VarChar(10)")> _
    Public Property Zip() As String
        Get
            Return Me._Zip
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Zip, value) = False) Then
                Me.SendPropertyChanging()
                Me._Zip = value
                Me.SendPropertyChanged("Zip")
            End If
        End Set
    End Property

    <Column(Storage:="_PartyCode", DbType:="VarChar(6)")> _
    Public Property PartyCode() As String
        Get
            Return Me._PartyCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PartyCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._PartyCode = value
                Me.SendPropertyChanged("PartyCode")
            End If
        End Set
    End Property

   
#Region "INotifyPropertyChanging Members"

    ''' <summary>
    ''' Carries no property name (see the shared args below), so a handler learns only that this
    ''' object is about to change.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    ''' <summary>
    ''' One args instance with an empty name is shared by every PartyLookup and reused on each set,
    ''' so no object is allocated per change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "INotifyPropertyChanged Members"

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region

#Region "Change Event Handlers"
    ''' <summary>
    ''' Overridable so a derived class can add work before each change. The check on the hidden
    ''' event field skips raising when no one is subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing event, this one names the property, so bound controls can refresh just
    ''' that value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region
End Class

''' <summary>
''' Maps dbo.DocClasses, which pairs a nullable DocID and a nullable ClassID. DocID also backs a
''' navigable Document reference.
''' </summary>
<Table(Name:="dbo.DocClasses")> _
Public Class DocClass
    Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region "Private Fields"
    Dim _DocClassID As Integer
    Dim _DocID As Nullable(Of Integer)
    Dim _ClassID As Nullable(Of Integer)
    ''' <summary>
    ''' Holds the Document loaded for DocID or assigned through the Document property. It reports
    ''' whether either has happened through HasLoadedOrAssignedValue.
    ''' </summary>
    Dim _Document As EntityRef(Of Document)
#End Region


    Public Sub New()
        MyBase.New()
        ' Starts as an empty reference, so HasLoadedOrAssignedValue is False until a Document is
        ' loaded or assigned, and DocID can be set directly until then.
        Me._Document = New EntityRef(Of Document)()
    End Sub

    <Column(Storage:="_DocClassID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property DocClassID() As Integer
        Get
            Return Me._DocClassID
        End Get
        Set(ByVal value As Integer)
            If ((Me._DocClassID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DocClassID = value
                Me.SendPropertyChanged("DocClassID")
            End If
        End Set
    End Property

    <Column(Storage:="_DocID", DbType:="Int")> _
    Public Property DocID() As Nullable(Of Integer)
        Get
            Return Me._DocID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Nullable Equals treats two Nothing values as equal and Nothing versus 5 as
            ' different, so only a real change continues.
            If (Me._DocID.Equals(value) = False) Then
                ' Once a Document is loaded or assigned, the key can no longer change on its own
                ' because it would disagree with the reference. Change the Document property
                ' instead, which updates both.
                If Me._Document.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ClassID has no association mapped here, so unlike DocID it can be set at any time.
    ''' </summary>
    <Column(Storage:="_ClassID", DbType:="Int")> _
    Public Property ClassID() As Nullable(Of Integer)
        Get
            Return Me._ClassID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._ClassID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ClassID = value
                Me.SendPropertyChanged("ClassID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Joins this DocID to Document.DocID. IsForeignKey marks this side as the one holding the key
    ''' column.
    ''' </summary>
    <Association(Name:="Document_DocClass", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=True)> _
    Public Property Document() As Document
        Get
            Return Me._Document.Entity
        End Get
        Set(ByVal value As Document)
            Dim previousValue As Document = Me._Document.Entity
            ' The setter also runs when the values are equal but the reference was never loaded.
            ' For example, setting Nothing on a new DocClass finds previousValue Nothing, passes
            ' through the second test, marks the reference assigned and clears _DocID.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Document.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' Entity is cleared before removing this object from the old parent's DocClasses.
                ' If that removal calls back into this setter with Nothing, the test above finds
                ' Nothing equal to Nothing on an assigned reference and returns, which prevents an
                ' endless loop.
                If (Not (previousValue) Is Nothing) Then
                    Me._Document.Entity = Nothing
                    previousValue.DocClasses.Remove(Me)
                End If
                ' Entity is set before the Add for the same reason: a callback that assigns this
                ' Document again sees an equal, assigned value and does nothing.
                Me._Document.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DocClasses.Add(Me)
                    ' Writes the field directly, not through the DocID setter, because that setter
                    ' would now throw since the reference has just been assigned. A Document with
                    ' DocID 12 leaves _DocID at 12.
                    Me._DocID = value.DocID
                Else
                    ' Clearing the reference also clears the key, so the row is saved with a NULL
                    ' DocID. Only "Document" is announced as changed.
                    Me._DocID = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Document")
            End If
        End Set
    End Property

#Region "INotifyPropertyChanging Members"

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "INotifyPropertyChanged Members"

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region

#Region "Change Event Handlers"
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
#End Region
End Class

''' <summary>
''' Maps dbo.Jurisdictions as the parent side of a one-to-many link to Subdivision rows that share
''' its JurisdictionID.
''' </summary>
<Table(Name:="dbo.Jurisdictions")> _
Public Class Jurisdiction
    Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region "Private Fields"
    Dim _JurisdictionID As Integer
    Dim _JurisdictionName As String
    Dim _JurisdictionCode As String
    Dim _Subdivisions As EntitySet(Of Subdivision)
#End Region


    Public Sub New()
        MyBase.New()
        ' The two callbacks run when items enter or leave the set, which keeps each child's
        ' Jurisdiction reference matching the collection it sits in.
        Me._Subdivisions = New EntitySet(Of Subdivision)(AddressOf Me.attach_Subdivisions, AddressOf Me.detach_Subdivisions)
    End Sub

    <Column(Storage:="_JurisdictionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property JurisdictionID() As Integer
        Get
            Return Me._JurisdictionID
        End Get
        Set(ByVal value As Integer)
            If ((Me._JurisdictionID = value) = False) Then
                Me.SendPropertyChanging()
                Me._JurisdictionID = value
                Me.SendPropertyChanged("JurisdictionID")
            End If
        End Set
    End Property

    <Column(Storage:="_JurisdictionName", DbType:="VarChar(50)")> _
    Public Property JurisdictionName() As String
        Get
            Return Me._JurisdictionName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._JurisdictionName, value) = False) Then
                Me.SendPropertyChanging()
                Me._JurisdictionName = value
                Me.SendPropertyChanged("JurisdictionName")
            End If
        End Set
    End Property

    <Column(Storage:="_JurisdictionCode", DbType:="VarChar(10)")> _
    Public Property JurisdictionCode() As String
        Get
            Return Me._JurisdictionCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._JurisdictionCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._JurisdictionCode = value
                Me.SendPropertyChanged("JurisdictionCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' There is no IsForeignKey here: Subdivision holds the JurisdictionID key, and this set lists
    ''' the rows pointing back at this jurisdiction.
    ''' </summary>
    <Association(Name:="Jurisdiction_Subdivision", Storage:="_Subdivisions", ThisKey:="JurisdictionID", OtherKey:="JurisdictionID")> _
    Public Property Subdivisions() As EntitySet(Of Subdivision)
        Get
            Return Me._Subdivisions
        End Get
        Set(ByVal value As EntitySet(Of Subdivision))
            ' Assign copies the given items into the existing set instead of replacing the
            ' instance, so the attach and detach callbacks stay wired. Each item added or removed
            ' passes through them.
            Me._Subdivisions.Assign(value)
        End Set
    End Property

#Region "INotifyPropertyChanging Members"

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "INotifyPropertyChanged Members"

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region

#Region "Change Event Handlers"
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
#End Region


    ''' <summary>
    ''' Raises Changing on the parent, then points the added child at this jurisdiction so both
    ''' sides agree.
    ''' </summary>
    Private Sub attach_Subdivisions(ByVal entity As Subdivision)
        Me.SendPropertyChanging()
        entity.Jurisdiction = Me
    End Sub

    ''' <summary>
    ''' Clears the removed child's back-reference so it no longer refers to this jurisdiction.
    ''' </summary>
    Private Sub detach_Subdivisions(ByVal entity As Subdivision)
        Me.SendPropertyChanging()
        entity.Jurisdiction = Nothing
    End Sub
End Class

''' <summary>
''' Maps dbo.BookVault as a standalone entity. ParentID is a plain nullable column with no mapped
''' association, so no parent object can be navigated from here.
''' </summary>
<Table(Name:="dbo.BookVault")> _
Public Class BookVault
    Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region "Private Fields"
    Dim _BookVaultID As Integer
    Dim _Name As String
    Dim _Restricted As Boolean
    Dim _ParentID As Nullable(Of Integer)
    ''' <summary>
    ''' Three states are possible: True, False, or Nothing when the column is NULL.
    ''' </summary>
    Dim _Active As Nullable(Of Boolean)
    Dim _Removed As Boolean
#End Region


    <Column(Storage:="_BookVaultID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property BookVaultID() As Integer
        Get
            Return Me._BookVaultID
        End Get
        Set(ByVal value As Integer)
            If ((Me._BookVaultID = value) = False) Then
                Me.SendPropertyChanging()
                Me._BookVaultID = value
                Me.SendPropertyChanged("BookVaultID")
            End If
        End Set
    End Property

    <Column(Storage:="_Name", DbType:="VARCHAR(100)")> _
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

    <Column(Storage:="_Restricted", DbType:="Bit")> _
    Public Property Restricted() As Boolean
        Get
            Return Me._Restricted
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Restricted = value) = False) Then
                Me.SendPropertyChanging()
                Me._Restricted = value
                Me.SendPropertyChanged("Restricted")
            End If
        End Set
    End Property

    <Column(Storage:="_ParentID", DbType:="Int")> _
    Public Property ParentID() As Nullable(Of Integer)
        Get
            Return Me._ParentID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' A change from Nothing to a number, or back again, counts as a change and raises both
            ' events.
            If (Me._ParentID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ParentID = value
                Me.SendPropertyChanged("ParentID")
            End If
        End Set
    End Property

    <Column(Storage:="_Active", DbType:="Bit")> _
    Public Property Active() As Nullable(Of Boolean)
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            ' Nothing and False are different values, so clearing Active from False still raises
            ' both events.
            If (Me._Active.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    <Column(Storage:="_Removed", DbType:="Bit")> _
    Public Property Removed() As Boolean
        Get
            Return Me._Removed
        End Get
        Set(ByVal value As Boolean)
            ' As with Restricted, this plain Boolean raises events only when the value actually
            ' flips.
            If ((Me._Removed = value) = False) Then
                Me.SendPropertyChanging()
                Me._Removed = value
                Me.SendPropertyChanged("Removed")
            End If
        End Set
    End Property

#Region "INotifyPropertyChanging Members"

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "INotifyPropertyChanged Members"

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region

#Region "Change Event Handlers"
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
#End Region
End Class

End Namespace
