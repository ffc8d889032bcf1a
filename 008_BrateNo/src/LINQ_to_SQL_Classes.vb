' Maps four database tables (CachedArticles, UserStamps, States, Collateral) to classes through
' System.Data.Linq attributes, so a DataContext can query, track and save them. Each property
' setter checks whether the value really changed, raises PropertyChanging, writes the backing
' field, then raises PropertyChanged; that is how change tracking learns which rows are dirty.
' UserStamp and Collateral also hold a foreign key beside an EntityRef to the parent row. Their
' setters keep the key, the reference and the parent's child collection in step, so code should
' change the reference rather than the raw key once a parent is attached.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

Namespace BrateNo
<Table(Name:="dbo.CachedArticles")> _
Partial Public Class CachedArticle
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	''' <summary>
	''' Each Column attribute names its field as Storage, so when rows are loaded the values go
	''' straight into these fields without passing through the setters or raising events.
	''' </summary>
	Private _ArticleID As Integer

	Private _Title As String

	Private _Content As String

	Private _BeginDate As Nullable(Of Date)

	Private _EndDate As Nullable(Of Date)

	Private _URL As String

    ''' <summary>
    ''' A DataContext that tracks this object can listen to PropertyChanging to note that it is
    ''' about to be modified; PropertyChanged serves data-bound listeners.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging, so a
    ''' set allocates nothing; as a result, listeners cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The database assigns this identity value, and AutoSync.OnInsert copies the generated number
    ''' back into _ArticleID after the insert, so a new object reads 0 until it is saved.
    ''' </summary>
    <Column(Storage:="_ArticleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ArticleID() As Integer
        Get
            Return Me._ArticleID
        End Get
        Set(ByVal value As Integer)
            ' Events fire only on a real change, so assigning the current value again does not
            ' mark the row as modified.
            If (Me._ArticleID <> value) Then
                ' Changing is raised before the field is written and Changed after it, so a
                ' listener sees the old value first and the new one second.
                Me.SendPropertyChanging()
                Me._ArticleID = value
                Me.SendPropertyChanged("ArticleID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The setter does not check length; the VarChar(70) limit comes into play only when the value
    ''' is written to the database.
    ''' </summary>
    <Column(Storage:="_Title", DbType:="VarChar(70)")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats two Nothing values as equal, but Nothing and "" as
            ' different, so changing Nothing to "" counts as a change.
            If (String.Equals(Me._Title, value) = False) Then
                Me.SendPropertyChanging()
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property

    <Column(Storage:="_Content", DbType:="VarChar(MAX)")>
    Public Property Content() As String
        Get
            Return Me._Content
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Content, value) = False) Then
                Me.SendPropertyChanging()
                Me._Content = value
                Me.SendPropertyChanged("Content")
            End If
        End Set
    End Property

    <Column(Storage:="_BeginDate", DbType:="DateTime")> _
    Public Property BeginDate() As Nullable(Of Date)
        Get
            Return Me._BeginDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            ' Nullable Equals returns True when both sides are empty, so setting Nothing on an
            ' already empty date raises no events, while empty versus any date does.
            If (Me._BeginDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._BeginDate = value
                Me.SendPropertyChanged("BeginDate")
            End If
        End Set
    End Property

    <Column(Storage:="_EndDate", DbType:="DateTime")> _
    Public Property EndDate() As Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If (Me._EndDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property

    <Column(Storage:="_URL", DbType:="VarChar(1024)")> _
    Public Property URL() As String
        Get
            Return Me._URL
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._URL, value) = False) Then
                Me.SendPropertyChanging()
                Me._URL = value
                Me.SendPropertyChanged("URL")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Overridable, so a subclass can add behaviour; with no subscribers, nothing is raised.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike PropertyChanging, a new args object is built for each call so it can carry the
    ''' property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.UserStamps")> _
Partial Public Class UserStamp
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	Private _ID As Integer

	Private _UserID As Nullable(Of Integer)

	Private _Filename As String

	''' <summary>
	''' Holds the related User row, which may be loaded on first access; it is kept in step with
	''' _UserID by the User setter.
	''' </summary>
	Private _User As EntityRef(Of User)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        ' The EntityRef must exist before the User or UserID setters run, because both read
        ' HasLoadedOrAssignedValue.
        Me._User = New EntityRef(Of User)
    End Sub

    <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If (Me._ID <> value) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Nullable, so a stamp may have no user; the column then holds NULL.
    ''' </summary>
    <Column(Storage:="_UserID", DbType:="Int")> _
    Public Property UserID() As Nullable(Of Integer)
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._UserID.Equals(value) = False) Then
                ' Once the User reference is loaded or assigned, changing the raw key would make
                ' it disagree with the reference, so this throws; assign User instead, which sets
                ' the key itself.
                If (Me._User.HasLoadedOrAssignedValue) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._UserID = value
                Me.SendPropertyChanged("UserID")
            End If
        End Set
    End Property

    <Column(Storage:="_Filename", DbType:="VarChar(150)")> _
    Public Property Filename() As String
        Get
            Return Me._Filename
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Filename, value) = False) Then
                Me.SendPropertyChanging()
                Me._Filename = value
                Me.SendPropertyChanged("Filename")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Joins UserStamp.UserID to User.UserID; IsForeignKey marks this side as the one holding the
    ''' key.
    ''' </summary>
    <Association(Name:="User_UserStamp", Storage:="_User", ThisKey:="UserID", OtherKey:="UserID", IsForeignKey:=True)> _
    Public Property User() As User
        Get
            Return Me._User.Entity
        End Get
        Set(ByVal value As User)
            Dim previousValue As User = Me._User.Entity
            ' The body also runs when the reference has never been loaded or assigned, so even
            ' assigning Nothing to a fresh object records the assignment and updates the key.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._User.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The reference is cleared before the old user's collection is updated, so any
                ' callback from that collection into this setter finds the link already removed.
                If ((previousValue Is Nothing) = False) Then
                    Me._User.Entity = Nothing
                    previousValue.UserStamps.Remove(Me)
                End If
                Me._User.Entity = value
                If ((value Is Nothing) = False) Then
                    ' Adds this stamp to the new user's UserStamps collection, so both sides of
                    ' the link agree without a second call.
                    value.UserStamps.Add(Me)
                    ' The key is written to the field, not through UserID, whose setter would
                    ' throw now that the reference is assigned; for a user with UserID 7, _UserID
                    ' becomes 7.
                    Me._UserID = value.UserID
                Else
                    ' Detaching sets the key to an empty Nullable, so the column is saved as NULL.
                    Me._UserID = New Nullable(Of Integer)
                End If
                ' Only "User" is reported, even though _UserID changed as well.
                Me.SendPropertyChanged("User")
            End If
        End Set
    End Property


    Protected Overridable Sub SendPropertyChanging()
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.States")> _
Partial Public Class State
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A field assigned only from data that is loaded or set in code; no database default is
    ''' mapped.
    ''' </summary>
    Private _StateID As Integer

    Private _Abbreviation As String

    Private _Name As String

    Private _Entry As String

    Private _Code As Nullable(Of Integer)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Not marked IsDbGenerated, so callers must set a unique StateID before inserting; 0 is an
    ''' ordinary key value here.
    ''' </summary>
    <Column(Storage:="_StateID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property StateID() As Integer
        Get
            Return Me._StateID
        End Get
        Set(ByVal value As Integer)
            If (Me._StateID <> value) Then
                Me.SendPropertyChanging()
                Me._StateID = value
                Me.SendPropertyChanged("StateID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Sized for two characters; as with the other columns, longer strings are accepted here and
    ''' meet the limit only in the database.
    ''' </summary>
    <Column(Storage:="_Abbreviation", DbType:="VarChar(2)")> _
    Public Property Abbreviation() As String
        Get
            Return Me._Abbreviation
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Abbreviation, value) = False) Then
                Me.SendPropertyChanging()
                Me._Abbreviation = value
                Me.SendPropertyChanged("Abbreviation")
            End If
        End Set
    End Property


    <Column(Storage:="_Name", DbType:="VarChar(50)")> _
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


    <Column(Storage:="_Entry", DbType:="VarChar(50)")> _
    Public Property Entry() As String
        Get
            Return Me._Entry
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Entry, value) = False) Then
                Me.SendPropertyChanging()
                Me._Entry = value
                Me.SendPropertyChanged("Entry")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Nullable, so a missing code is Nothing and not 0.
    ''' </summary>
    <Column(Storage:="_Code", DbType:="Int")> _
    Public Property Code() As Nullable(Of Integer)
        Get
            Return Me._Code
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Same comparison as the date setters: Nothing to Nothing is no change, while Nothing
            ' to 0 is one.
            If (Me._Code.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property


    Protected Overridable Sub SendPropertyChanging()
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

<Table(Name:="dbo.Collateral")> _
Partial Public Class Collateral
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	Private _CollateralID As Integer

	''' <summary>
	''' Foreign key to the parent Document; it is kept in step with _Document by the Document
	''' setter.
	''' </summary>
	Private _DocID As Nullable(Of Integer)

	Private _Year As String

	Private _Make As String

	Private _VIN As String

	Private _Notes As String

	''' <summary>
	''' Lazily loaded or assigned reference to the owning Document row.
	''' </summary>
	Private _Document As EntityRef(Of Document)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        ' Created here so the DocID and Document setters can test HasLoadedOrAssignedValue on a
        ' new object.
        Me._Document = New EntityRef(Of Document)
    End Sub

    ''' <summary>
    ''' Generated by the database and copied back after insert, as with the other identity keys.
    ''' </summary>
    <Column(Storage:="_CollateralID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property CollateralID() As Integer
        Get
            Return Me._CollateralID
        End Get
        Set(ByVal value As Integer)
            If (Me._CollateralID <> value) Then
                Me.SendPropertyChanging()
                Me._CollateralID = value
                Me.SendPropertyChanged("CollateralID")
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
                ' Changing DocID while a Document is attached would make the key and the reference
                ' disagree, so it throws; set Document instead.
                If (Me._Document.HasLoadedOrAssignedValue) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The year is stored as text of at most four characters, so the setter does no numeric check.
    ''' </summary>
    <Column(Storage:="_Year", DbType:="VarChar(4)")> _
    Public Property Year() As String
        Get
            Return Me._Year
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Year, value) = False) Then
                Me.SendPropertyChanging()
                Me._Year = value
                Me.SendPropertyChanged("Year")
            End If
        End Set
    End Property

    <Column(Storage:="_Make", DbType:="VarChar(20)")> _
    Public Property Make() As String
        Get
            Return Me._Make
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Make, value) = False) Then
                Me.SendPropertyChanging()
                Me._Make = value
                Me.SendPropertyChanged("Make")
            End If
        End Set
    End Property

    <Column(Storage:="_VIN", DbType:="VarChar(25)")> _
    Public Property VIN() As String
        Get
            Return Me._VIN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._VIN, value) = False) Then
                Me.SendPropertyChanging()
                Me._VIN = value
                Me.SendPropertyChanged("VIN")
            End If
        End Set
    End Property


    <Column(Storage:="_Notes", DbType:="VarChar(512)")> _
    Public Property Notes() As String
        Get
            Return Me._Notes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Notes, value) = False) Then
                Me.SendPropertyChanging()
                Me._Notes = value
                Me.SendPropertyChanged("Notes")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Joins Collateral.DocID to Document.DocID, with this side holding the key.
    ''' </summary>
    <Association(Name:="Document_Collateral", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=True)> _
    Public Property Document() As Document
        Get
            Return Me._Document.Entity
        End Get
        Set(ByVal value As Document)
            Dim previousValue As Document = Me._Document.Entity
            ' Runs when a different Document is given, or when the reference was never loaded, so
            ' a first assignment is always recorded.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Document.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    ' Detaches from the old document before removing this item from its
                    ' Collaterals collection, in the same order as UserStamp.User.
                    Me._Document.Entity = Nothing
                    previousValue.Collaterals.Remove(Me)
                End If
                Me._Document.Entity = value
                If ((value Is Nothing) = False) Then
                    ' Registers this item with the new document and copies its DocID into the
                    ' field directly, bypassing the DocID setter that would now throw.
                    value.Collaterals.Add(Me)
                    Me._DocID = value.DocID
                Else
                    ' With no document, the key becomes an empty Nullable and is saved as NULL.
                    Me._DocID = New Nullable(Of Integer)
                End If
                Me.SendPropertyChanged("Document")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised before each field write; with no handlers attached, nothing happens.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Carries the changed property's name; for Document, only "Document" is reported, not DocID.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

End Namespace
