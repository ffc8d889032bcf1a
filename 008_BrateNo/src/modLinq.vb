' Maps three SQL Server tables (dbo.TitlesEventLog, dbo.ePackageHistory,
' dbo.AutoIndexEntryLocations) to LINQ to SQL entity classes, whose attributes tell a DataContext
' which field stores each column and which keys link rows. Every property setter follows one path:
' compare the new value with the field, and only when they differ raise PropertyChanging, write
' the field, then raise PropertyChanged with the property's name. ePackageHistory and
' AutoIndexEntryLocation also hold an EntityRef to a parent row. Their association setter keeps
' that reference, the parent's child collection and the integer foreign-key field in step, and the
' raw foreign-key setter refuses changes once the reference is loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Namespace BrateNo

''' <summary>
''' Row of dbo.TitlesEventLog with no associations, so every property is a plain column with change
''' notification, and a DataContext can track edits made after the row is attached.
''' </summary>
<Table(Name:="dbo.TitlesEventLog")> _
Public Class TitlesEventLog
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Identity key filled by the database; a new instance holds 0 until insert, when
    ''' AutoSync.OnInsert copies the generated value back into this field.
    ''' </summary>
    Private _EntryID As Integer

    Private _Title As String

    Private _UserID As System.Nullable(Of Integer)

    Private _EventDateTime As System.Nullable(Of Date)

    Private _Details As String

    Private _TitleID As Integer

    Private _Workstation As String

    Private _EntryDateTime As System.Nullable(Of Date)

    Private _ActionType As String

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Because Storage names the field, LINQ to SQL writes loaded values straight into _EntryID
    ''' without calling this setter, so materializing a row raises no change events; only code that
    ''' sets the property does.
    ''' </summary>
    <Column(Storage:="_EntryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property EntryID() As Integer
        Get
            Return Me._EntryID
        End Get
        Set(ByVal value As Integer)
            ' The equality test comes first, so assigning the same number again raises neither
            ' event.
            If ((Me._EntryID = value) _
                        = False) Then
                ' PropertyChanging fires before the field is written, so a listening change
                ' tracker can still read the old value at that moment.
                Me.SendPropertyChanging()
                Me._EntryID = value
                Me.SendPropertyChanged("EntryID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The VarChar(50) length is not checked here; the setter accepts a longer string, and the
    ''' column limit only applies when changes are submitted.
    ''' </summary>
    <Column(Storage:="_Title", DbType:="VarChar(50)")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals accepts Nothing on either side and compares case-sensitively.
            ' Nothing to Nothing is no change, while Nothing to an empty string, or "abc" to
            ' "ABC", raises both events.
            If (String.Equals(Me._Title, value) = False) Then
                Me.SendPropertyChanging()
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable column; Nothing stands for SQL NULL.
    ''' </summary>
    <Column(Storage:="_UserID", DbType:="Int")> _
    Public Property UserID() As System.Nullable(Of Integer)
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats two empty values as equal and an empty value as unequal to
            ' any number. Nothing to Nothing is skipped, while Nothing to 0 raises both events.
            If (Me._UserID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._UserID = value
                Me.SendPropertyChanged("UserID")
            End If
        End Set
    End Property

    <Column(Storage:="_EventDateTime", DbType:="DateTime")> _
    Public Property EventDateTime() As System.Nullable(Of Date)
        Get
            Return Me._EventDateTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._EventDateTime.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._EventDateTime = value
                Me.SendPropertyChanged("EventDateTime")
            End If
        End Set
    End Property

    <Column(Storage:="_Details", DbType:="VarChar(255)")> _
    Public Property Details() As String
        Get
            Return Me._Details
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Details, value) = False) Then
                Me.SendPropertyChanging()
                Me._Details = value
                Me.SendPropertyChanged("Details")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared NOT NULL but carries no association attribute, so TitleID can be set freely and no
    ''' related object is kept in step with it.
    ''' </summary>
    <Column(Storage:="_TitleID", DbType:="Int NOT NULL")> _
    Public Property TitleID() As Integer
        Get
            Return Me._TitleID
        End Get
        Set(ByVal value As Integer)
            If ((Me._TitleID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._TitleID = value
                Me.SendPropertyChanged("TitleID")
            End If
        End Set
    End Property

    <Column(Storage:="_Workstation", DbType:="VarChar(50)")> _
    Public Property Workstation() As String
        Get
            Return Me._Workstation
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Workstation, value) = False) Then
                Me.SendPropertyChanging()
                Me._Workstation = value
                Me.SendPropertyChanged("Workstation")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class fills EntryDateTime or EventDateTime; both stay Nothing until the
    ''' caller sets them.
    ''' </summary>
    <Column(Storage:="_EntryDateTime", DbType:="DateTime")> _
    Public Property EntryDateTime() As System.Nullable(Of Date)
        Get
            Return Me._EntryDateTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._EntryDateTime.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._EntryDateTime = value
                Me.SendPropertyChanged("EntryDateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(25) is the narrowest text column in this class; its limit is likewise only met on
    ''' submit.
    ''' </summary>
    <Column(Storage:="_ActionType", DbType:="VarChar(25)")> _
    Public Property ActionType() As String
        Get
            Return Me._ActionType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ActionType, value) = False) Then
                Me.SendPropertyChanging()
                Me._ActionType = value
                Me.SendPropertyChanged("ActionType")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The hidden PropertyChangingEvent field is Nothing when no handler is attached, so the raise
    ''' is skipped for instances nobody listens to.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing event, this builds a new argument carrying the property name on each
    ''' call, so listeners can tell which property moved.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' One instance is shared by every object of the class and every PropertyChanging raise; its
    ''' empty name tells listeners nothing about which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
End Class

''' <summary>
''' Row of dbo.ePackageHistory linked to a parent ePackage through ePackageID; the ePackage setter
''' keeps this row's reference and the parent's ePackageHistories collection pointing at each other.
''' </summary>
<Table(Name:="dbo.ePackageHistory")> _
Public Class ePackageHistory
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private _ID As Integer

    Private _StatusID As Integer

    Private _ePackageID As Integer

    Private _DateTime As System.Nullable(Of Date)

    Private _UserID As Integer

    Private _Title As String

    Private _Details As String

    Private _Workstation As String

    ''' <summary>
    ''' Holds the parent ePackage; its HasLoadedOrAssignedValue flag decides whether ePackageID may
    ''' still be set directly.
    ''' </summary>
    Private _ePackage As EntityRef(Of ePackage)

    Public Sub New()
        MyBase.New()
        ' A fresh EntityRef has no loaded or assigned value, so a new history row accepts a raw
        ' ePackageID until a parent object is assigned.
        Me._ePackage = New EntityRef(Of ePackage)
    End Sub

    <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    <Column(Storage:="_StatusID", DbType:="Int NOT NULL")> _
    Public Property StatusID() As Integer
        Get
            Return Me._StatusID
        End Get
        Set(ByVal value As Integer)
            If ((Me._StatusID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._StatusID = value
                Me.SendPropertyChanged("StatusID")
            End If
        End Set
    End Property

    <Column(Storage:="_ePackageID", DbType:="Int NOT NULL")> _
    Public Property ePackageID() As Integer
        Get
            Return Me._ePackageID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ePackageID = value) _
                        = False) Then
                ' Once the parent is loaded or assigned, a differing ID would contradict it, so
                ' the change is refused. For example, after ePackage is set to a package whose
                ' ePackageID is 7, setting ePackageID to 8 throws, while setting 7 again is
                ' skipped by the equality test above.
                If ((Me._ePackage.HasLoadedOrAssignedValue = True) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._ePackageID = value
                    Me.SendPropertyChanged("ePackageID")
                Else
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The brackets escape the name DateTime, which is also a type name; the change event still
    ''' reports "DateTime".
    ''' </summary>
    <Column(Storage:="_DateTime", DbType:="DateTime")> _
    Public Property [DateTime]() As System.Nullable(Of Date)
        Get
            Return Me._DateTime
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._DateTime.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DateTime = value
                Me.SendPropertyChanged("DateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike TitlesEventLog.UserID, this column is NOT NULL, so it is a plain Integer that
    ''' defaults to 0.
    ''' </summary>
    <Column(Storage:="_UserID", DbType:="Int NOT NULL")> _
    Public Property UserID() As Integer
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As Integer)
            If ((Me._UserID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._UserID = value
                Me.SendPropertyChanged("UserID")
            End If
        End Set
    End Property

    <Column(Storage:="_Title", DbType:="VarChar(255)")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Title, value) = False) Then
                Me.SendPropertyChanging()
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateCheck.Never keeps this Text column out of the optimistic-concurrency comparison on
    ''' update, because SQL Server cannot compare text values for equality. A concurrent change to
    ''' Details alone therefore raises no conflict.
    ''' </summary>
    <Column(Storage:="_Details", UpdateCheck:=UpdateCheck.Never, DbType:="Text")> _
    Public Property Details() As String
        Get
            Return Me._Details
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Details, value) = False) Then
                Me.SendPropertyChanging()
                Me._Details = value
                Me.SendPropertyChanged("Details")
            End If
        End Set
    End Property

    <Column(Storage:="_Workstation", DbType:="VarChar(50)")> _
    Public Property Workstation() As String
        Get
            Return Me._Workstation
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Workstation, value) = False) Then
                Me.SendPropertyChanging()
                Me._Workstation = value
                Me.SendPropertyChanged("Workstation")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ThisKey and OtherKey pair this row's ePackageID with the parent's ePackageID; IsForeignKey
    ''' marks this side as the child that stores the key.
    ''' </summary>
    <Association(Name:="ePackage_ePackageHistory", Storage:="_ePackage", ThisKey:="ePackageID", OtherKey:="ePackageID", IsForeignKey:=True)> _
    Public Property ePackage() As ePackage
        Get
            Return Me._ePackage.Entity
        End Get
        Set(ByVal value As ePackage)
            ' The current parent is read first, because it is needed both for the equality test
            ' and to detach this row from it.
            Dim previousValue As ePackage = Me._ePackage.Entity
            ' The OrElse branch lets an assignment through even when it equals the current value,
            ' provided the reference was never loaded or assigned. For example, a new row with
            ' ePackageID 5 and an unloaded reference, given ePackage = Nothing, enters the block,
            ' marks the reference assigned and resets ePackageID to 0.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._ePackage.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The reference is cleared before this row is removed from the old parent's
                ' collection, so the row never points at a parent that has already dropped it.
                If (Not (previousValue) Is Nothing) Then
                    Me._ePackage.Entity = Nothing
                    previousValue.ePackageHistories.Remove(Me)
                End If
                ' Assigning Entity sets HasLoadedOrAssignedValue; from then on the ePackageID
                ' setter throws on any differing value.
                Me._ePackage.Entity = value
                If (Not (value) Is Nothing) Then
                    value.ePackageHistories.Add(Me)
                    ' The key field is written directly rather than through ePackageID, whose
                    ' setter would now throw. No separate ePackageID change event is raised, only
                    ' the ePackage one below.
                    Me._ePackageID = value.ePackageID
                Else
                    ' With no parent, the key becomes 0 rather than a null, since the field is a
                    ' non-nullable Integer.
                    Me._ePackageID = 0
                End If
                Me.SendPropertyChanged("ePackage")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Same pattern as in TitlesEventLog: skipped when no handler is attached, and sent with the
    ''' shared empty argument below.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
End Class


''' <summary>
''' Row of dbo.AutoIndexEntryLocations tied to a parent AutoIndexFieldEntry through FieldEntryID,
''' with the same reference and key syncing as ePackageHistory.
''' </summary>
<Table(Name:="dbo.AutoIndexEntryLocations")> _
Public Class AutoIndexEntryLocation
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private _EntryLocationID As Integer

    Private _FieldEntryID As Integer

    ''' <summary>
    ''' FoundTop, FoundLeft, FoundRight, FoundBottom and FoundPage are independent nullable columns;
    ''' no setter checks that they are set together or relates one value to another.
    ''' </summary>
    Private _FoundTop As System.Nullable(Of Integer)

    Private _FoundLeft As System.Nullable(Of Integer)

    Private _FoundRight As System.Nullable(Of Integer)

    Private _FoundBottom As System.Nullable(Of Integer)

    Private _FoundPage As System.Nullable(Of Integer)

    ''' <summary>
    ''' Parent reference; whether it is loaded or assigned decides if FieldEntryID can still be
    ''' changed directly.
    ''' </summary>
    Private _AutoIndexFieldEntry As EntityRef(Of AutoIndexFieldEntry)

    Public Sub New()
        MyBase.New()
        Me._AutoIndexFieldEntry = New EntityRef(Of AutoIndexFieldEntry)
    End Sub

    <Column(Storage:="_EntryLocationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property EntryLocationID() As Integer
        Get
            Return Me._EntryLocationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EntryLocationID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._EntryLocationID = value
                Me.SendPropertyChanged("EntryLocationID")
            End If
        End Set
    End Property

    <Column(Storage:="_FieldEntryID", DbType:="Int NOT NULL")> _
    Public Property FieldEntryID() As Integer
        Get
            Return Me._FieldEntryID
        End Get
        Set(ByVal value As Integer)
            If ((Me._FieldEntryID = value) _
                        = False) Then
                ' Same guard as ePackageHistory.ePackageID: a differing FieldEntryID is refused
                ' once the parent reference is loaded or assigned.
                If ((Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue = True) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._FieldEntryID = value
                    Me.SendPropertyChanged("FieldEntryID")
                Else
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
            End If
        End Set
    End Property

    <Column(Storage:="_FoundTop", DbType:="Int")> _
    Public Property FoundTop() As System.Nullable(Of Integer)
        Get
            Return Me._FoundTop
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FoundTop.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FoundTop = value
                Me.SendPropertyChanged("FoundTop")
            End If
        End Set
    End Property

    <Column(Storage:="_FoundLeft", DbType:="Int")> _
    Public Property FoundLeft() As System.Nullable(Of Integer)
        Get
            Return Me._FoundLeft
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FoundLeft.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FoundLeft = value
                Me.SendPropertyChanged("FoundLeft")
            End If
        End Set
    End Property

    <Column(Storage:="_FoundRight", DbType:="Int")> _
    Public Property FoundRight() As System.Nullable(Of Integer)
        Get
            Return Me._FoundRight
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FoundRight.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FoundRight = value
                Me.SendPropertyChanged("FoundRight")
            End If
        End Set
    End Property

    <Column(Storage:="_FoundBottom", DbType:="Int")> _
    Public Property FoundBottom() As System.Nullable(Of Integer)
        Get
            Return Me._FoundBottom
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FoundBottom.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FoundBottom = value
                Me.SendPropertyChanged("FoundBottom")
            End If
        End Set
    End Property

    <Column(Storage:="_FoundPage", DbType:="Int")> _
    Public Property FoundPage() As System.Nullable(Of Integer)
        Get
            Return Me._FoundPage
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._FoundPage.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._FoundPage = value
                Me.SendPropertyChanged("FoundPage")
            End If
        End Set
    End Property

    <Association(Name:="AutoIndexFieldEntry_AutoIndexEntryLocation", Storage:="_AutoIndexFieldEntry", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID", IsForeignKey:=True)> _
    Public Property AutoIndexFieldEntry() As AutoIndexFieldEntry
        Get
            Return Me._AutoIndexFieldEntry.Entity
        End Get
        Set(ByVal value As AutoIndexFieldEntry)
            Dim previousValue As AutoIndexFieldEntry = Me._AutoIndexFieldEntry.Entity
            ' Passes when the parent differs or the reference has never been loaded or assigned,
            ' so even assigning Nothing over an unloaded Nothing sets FieldEntryID to 0.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._AutoIndexFieldEntry.Entity = Nothing
                    previousValue.AutoIndexEntryLocations.Remove(Me)
                End If
                ' After this line HasLoadedOrAssignedValue is set, so later direct FieldEntryID
                ' changes throw.
                Me._AutoIndexFieldEntry.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AutoIndexEntryLocations.Add(Me)
                    ' Copies the parent's key straight into the field, bypassing the guarded
                    ' FieldEntryID setter; a parent whose FieldEntryID is 12 leaves this row's
                    ' FieldEntryID at 12.
                    Me._FieldEntryID = value.FieldEntryID
                Else
                    Me._FieldEntryID = 0
                End If
                Me.SendPropertyChanged("AutoIndexFieldEntry")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh argument per call, so listeners receive "AutoIndexFieldEntry" or the column's
    ''' name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Shared across all AutoIndexEntryLocation objects, like the matching fields in the other two
    ''' classes.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
End Class


End Namespace
