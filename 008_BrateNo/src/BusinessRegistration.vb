' Maps a row of dbo.BusinessRegistrations for LINQ to SQL and adds read-only lookups over related
' data. Each lookup opens its own short-lived ServerDataDC, runs one query keyed on DocID or
' BusinessRegistrationID, and caches the result in a private field. The FirstOwner* and
' BindingOwners properties are then computed from the cached owner list. The column setters raise
' PropertyChanging before a real change and PropertyChanged after it, which is how the DataContext
' tracks edits. The caches are never refreshed when DocID or BusinessRegistrationID changes, so
' set the keys before the first read.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo
<Table(Name:="dbo.BusinessRegistrations")> _
Public Class BusinessRegistration
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' An empty string means "not loaded yet" to InstrumentName. If the document has no primary
    ''' instrument, the value stays empty and the query runs again on every read.
    ''' </summary>
    Private _instrumentName As String = ""

    ''' <summary>
    ''' Holds the Document once it is loaded. Assigning Nothing through the setter makes the next
    ''' read query again.
    ''' </summary>
    Private _document As Document = Nothing
    Public Property Document As Document
        Get
            ' The Document comes from its own context, which is disposed straight away, so the
            ' returned object is not tracked by any other ServerDataDC.
            If _document Is Nothing Then
                Using db As New ServerDataDC
                    _document = db.Documents.FirstOrDefault(Function(d) d.DocID = Me.DocID Or False)
                    ' A missing document is replaced by a blank Document so that callers such as
                    ' RecordDate can dereference it. As a result, the getter never hands back
                    ' Nothing.
                    If _document Is Nothing Then _document = New Document
                End Using
            End If
            Return _document
        End Get
        Set(ByVal value As Document)
            _document = value
        End Set
    End Property

    ''' <summary>
    ''' This list is loaded separately from the BusinessRegistrationOwners EntitySet. Changes to one
    ''' are not seen in the other.
    ''' </summary>
    Private _owners As List(Of BusinessRegistrationOwner) = Nothing
    Public ReadOnly Property Owners As List(Of BusinessRegistrationOwner)
        Get
            If _owners Is Nothing Then
                Using db As New ServerDataDC
                    ' Owners are ordered by Sort, and the list is cached and returned by
                    ' reference. A caller that adds or removes items changes what every
                    ' FirstOwner* property and BindingOwners sees. With no owners, the result is
                    ' an empty list.
                    _owners = db.BusinessRegistrationOwners.Where(Function(bro) bro.BusinessRegistrationID = Me.BusinessRegistrationID).OrderBy(Function(bro) bro.Sort).ToList
                End Using
            End If
            Return _owners
        End Get
    End Property
    ''' <summary>
    ''' Each FirstOwner* property reads the owner with the lowest Sort value and returns Nothing
    ''' when there are no owners. For example, owners with Sort 3, 1 and 2 yield the Sort 1 owner's
    ''' name.
    ''' </summary>
    Public ReadOnly Property FirstOwnerFullName As String
        Get
            Return (From o In Owners Select o.FullName).FirstOrDefault
        End Get
    End Property
    Public ReadOnly Property FirstOwnerAddress As String
        Get
            Return (From o In Owners Select o.OwnerAddress).FirstOrDefault
        End Get
    End Property
    Public ReadOnly Property FirstOwnerCity As String
        Get
            Return (From o In Owners Select o.OwnerCity).FirstOrDefault
        End Get
    End Property
    Public ReadOnly Property FirstOwnerState As String
        Get
            Return (From o In Owners Select o.OwnerState).FirstOrDefault
        End Get
    End Property
    Public ReadOnly Property FirstOwnerZip As String
        Get
            Return (From o In Owners Select o.OwnerZip).FirstOrDefault
        End Get
    End Property
    Public ReadOnly Property FirstOwnerPhone As String
        Get
            Return (From o In Owners Select o.OwnerPhone).FirstOrDefault
        End Get
    End Property
    ''' <summary>
    ''' An Integer cannot be Nothing, so a value of 0 is taken to mean "not loaded".
    ''' </summary>
    Private _instrumentTypeId As Integer
    Public ReadOnly Property InstrumentTypeId As Integer
        Get
            ' The lookup needs a DocID. If no primary instrument exists, FirstOrDefault gives 0,
            ' so the query is repeated on later reads.
            If _instrumentTypeId = Nothing AndAlso DocID IsNot Nothing Then
                Using ctx As New ServerDataDC
                    ' The document's primary instrument is used, as the document window saves it.
                    _instrumentTypeId =
                        (From di In ctx.DocInstruments
                        Join i In ctx.Instruments On i.InstrumentID Equals di.InstrumentID
                        Where di.DocID = Me.DocID And di.IsPrimary
                        Select i.InstrumentID).FirstOrDefault
                End Using
            End If
            Return _instrumentTypeId
        End Get
    End Property
    ''' <summary>
    ''' The owner whose Sort equals 1 is left out and every other owner is kept, in Sort order. For
    ''' example, Sort values 1, 2 and 3 give the owners with 2 and 3. If no owner has Sort 1, all
    ''' owners are returned.
    ''' </summary>
    Public ReadOnly Property BindingOwners As List(Of BusinessRegistrationOwner)
        Get
            ' A new list is built on each read. Changing it does not affect the cached Owners
            ' list.
            Return Owners.Where(Function(o) o.Sort <> 1).ToList
        End Get
    End Property

    ''' <summary>
    ''' Because the Document getter substitutes a blank Document, a registration with no matching
    ''' document returns that blank document's DocNumber.
    ''' </summary>
    Public ReadOnly Property DocumentNumber As String
        Get
            If Document Is Nothing Then Return ""
            Return Document.DocNumber
        End Get
    End Property

    Public ReadOnly Property InstrumentName As String
        Get
            ' The same join as InstrumentTypeId is used, but this one selects the instrument's
            ' Name.
            If _instrumentName = "" AndAlso DocID IsNot Nothing Then
                Using ctx As New ServerDataDC
                    ' Appending an empty string turns a Nothing result, when no primary instrument
                    ' is found, into "".
                    _instrumentName = (From di In ctx.DocInstruments
                        Join i In ctx.Instruments On i.InstrumentID Equals di.InstrumentID
                        Where di.DocID = Me.DocID And di.IsPrimary
                        Select i.Name).FirstOrDefault & ""
                End Using
            End If
            Return _instrumentName
        End Get
    End Property

    ''' <summary>
    ''' The date is read through the lazily loaded Document, so the first access may hit the
    ''' database.
    ''' </summary>
    Public ReadOnly Property RecordDate As Date?
        Get
            Return Document.RecordDateTime
        End Get
    End Property

#Region "Original Code"

    ''' <summary>
    ''' A single shared instance is reused for every change notification. Listeners therefore
    ''' receive an empty property name and cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        ' The attach and detach callbacks keep each owner's BusinessRegistration back-reference in
        ' step with membership in this set.
        Me._BusinessRegistrationOwners = New EntitySet(Of BusinessRegistrationOwner)(AddressOf Me.attach_BusinessRegistrationOwners, AddressOf Me.detach_BusinessRegistrationOwners)
    End Sub

    Private _BusinessRegistrationID As Integer

    Private _DocID As System.Nullable(Of Integer)

    Private _BusinessType As String

    Private _BusinessName As String

    Private _BusinessAddress As String

    Private _BusinessCity As String

    Private _BusinessState As String

    Private _BusinessZip As String

    Private _Phone As String

    Private _Fax As String

    Private _MailAddress As String

    Private _MailCity As String

    Private _MailState As String

    Private _MailZip As String

    Private _ExpirationDate As System.Nullable(Of Date)

    Private _DissolutionDate As System.Nullable(Of Date)

    Private _BusinessRegistrationOwners As EntitySet(Of BusinessRegistrationOwner)

    ''' <summary>
    ''' This identity key is generated by the database. AutoSync.OnInsert writes the new value back
    ''' into the field after the row is inserted, so it reads as 0 until then.
    ''' </summary>
    <Column(Storage:="_BusinessRegistrationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property BusinessRegistrationID As Integer
        Get
            Return Me._BusinessRegistrationID
        End Get
        Set(ByVal value As Integer)
            ' The events are raised only when the value actually differs, so assigning the same ID
            ' does not mark the entity as changed.
            If ((Me._BusinessRegistrationID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._BusinessRegistrationID = value
                Me.SendPropertyChanged("BusinessRegistrationID")
            End If
        End Set
    End Property

    <Column(Storage:="_DocID", DbType:="Int")> _
    Public Property DocID As System.Nullable(Of Integer)
        Get
            Return Me._DocID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats two empty values as equal. It also compares an empty value
            ' with a set one without throwing.
            If (Me._DocID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    <Column(Storage:="_BusinessType", DbType:="VarChar(50)")> _
    Public Property BusinessType As String
        Get
            Return Me._BusinessType
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side and compares ordinally.
            ' Nothing and "" count as different values, so changing one to the other is recorded
            ' as an edit.
            If (String.Equals(Me._BusinessType, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessType = value
                Me.SendPropertyChanged("BusinessType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter does not check the length of a value against the VarChar(75) column size.
    ''' </summary>
    <Column(Storage:="_BusinessName", DbType:="VarChar(75)")> _
    Public Property BusinessName As String
        Get
            Return Me._BusinessName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessName, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessName = value
                Me.SendPropertyChanged("BusinessName")
            End If
        End Set
    End Property

    <Column(Storage:="_BusinessAddress", DbType:="VarChar(150)")> _
    Public Property BusinessAddress As String
        Get
            Return Me._BusinessAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessAddress, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessAddress = value
                Me.SendPropertyChanged("BusinessAddress")
            End If
        End Set
    End Property

    <Column(Storage:="_BusinessCity", DbType:="VarChar(50)")> _
    Public Property BusinessCity As String
        Get
            Return Me._BusinessCity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessCity, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessCity = value
                Me.SendPropertyChanged("BusinessCity")
            End If
        End Set
    End Property

    <Column(Storage:="_BusinessState", DbType:="VarChar(50)")> _
    Public Property BusinessState As String
        Get
            Return Me._BusinessState
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessState, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessState = value
                Me.SendPropertyChanged("BusinessState")
            End If
        End Set
    End Property

    <Column(Storage:="_BusinessZip", DbType:="VarChar(10)")> _
    Public Property BusinessZip As String
        Get
            Return Me._BusinessZip
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessZip, value) = False) Then
                Me.SendPropertyChanging()
                Me._BusinessZip = value
                Me.SendPropertyChanged("BusinessZip")
            End If
        End Set
    End Property

    <Column(Storage:="_Phone", DbType:="VarChar(14)")> _
    Public Property Phone As String
        Get
            Return Me._Phone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Phone, value) = False) Then
                Me.SendPropertyChanging()
                Me._Phone = value
                Me.SendPropertyChanged("Phone")
            End If
        End Set
    End Property

    <Column(Storage:="_Fax", DbType:="VarChar(14)")> _
    Public Property Fax As String
        Get
            Return Me._Fax
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Fax, value) = False) Then
                Me.SendPropertyChanging()
                Me._Fax = value
                Me.SendPropertyChanged("Fax")
            End If
        End Set
    End Property

    <Column(Storage:="_MailAddress", DbType:="VarChar(150)")> _
    Public Property MailAddress As String
        Get
            Return Me._MailAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MailAddress, value) = False) Then
                Me.SendPropertyChanging()
                Me._MailAddress = value
                Me.SendPropertyChanged("MailAddress")
            End If
        End Set
    End Property

    <Column(Storage:="_MailCity", DbType:="VarChar(50)")> _
    Public Property MailCity As String
        Get
            Return Me._MailCity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MailCity, value) = False) Then
                Me.SendPropertyChanging()
                Me._MailCity = value
                Me.SendPropertyChanged("MailCity")
            End If
        End Set
    End Property

    <Column(Storage:="_MailState", DbType:="VarChar(50)")> _
    Public Property MailState As String
        Get
            Return Me._MailState
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MailState, value) = False) Then
                Me.SendPropertyChanging()
                Me._MailState = value
                Me.SendPropertyChanged("MailState")
            End If
        End Set
    End Property

    <Column(Storage:="_MailZip", DbType:="VarChar(10)")> _
    Public Property MailZip As String
        Get
            Return Me._MailZip
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MailZip, value) = False) Then
                Me.SendPropertyChanging()
                Me._MailZip = value
                Me.SendPropertyChanged("MailZip")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Expiration and dissolution dates are optional. Nothing is stored as a database null.
    ''' </summary>
    <Column(Storage:="_ExpirationDate", DbType:="DateTime")> _
    Public Property ExpirationDate As System.Nullable(Of Date)
        Get
            Return Me._ExpirationDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._ExpirationDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ExpirationDate = value
                Me.SendPropertyChanged("ExpirationDate")
            End If
        End Set
    End Property

    <Column(Storage:="_DissolutionDate", DbType:="DateTime")> _
    Public Property DissolutionDate As System.Nullable(Of Date)
        Get
            Return Me._DissolutionDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._DissolutionDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DissolutionDate = value
                Me.SendPropertyChanged("DissolutionDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LINQ to SQL loads this set through the BusinessRegistrationID foreign key, independently of
    ''' the Owners property above.
    ''' </summary>
    <Association(Name:="BusinessRegistration_BusinessRegistrationOwner", Storage:="_BusinessRegistrationOwners", ThisKey:="BusinessRegistrationID", OtherKey:="BusinessRegistrationID")> _
    Public Property BusinessRegistrationOwners As EntitySet(Of BusinessRegistrationOwner)
        Get
            Return Me._BusinessRegistrationOwners
        End Get
        Set(ByVal value As EntitySet(Of BusinessRegistrationOwner))
            ' Assign replaces the contents of the existing set rather than the set itself, so the
            ' attach and detach callbacks wired up in the constructor keep firing.
            Me._BusinessRegistrationOwners.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChanging is raised before the field is written so that the DataContext can capture
    ''' the entity's original state.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent Is Nothing) = False Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new event-args object carrying the property name is created on each call, unlike the
    ''' shared args used for PropertyChanging.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent Is Nothing) = False Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' This runs when an owner is added to BusinessRegistrationOwners. Signalling a change first
    ''' lets the DataContext record this entity before the owner's reference is pointed at it.
    ''' </summary>
    Private Sub attach_BusinessRegistrationOwners(ByVal entity As BusinessRegistrationOwner)
        Me.SendPropertyChanging()
        entity.BusinessRegistration = Me
    End Sub

    ''' <summary>
    ''' This runs when an owner leaves the set. Clearing the owner's reference keeps both sides of
    ''' the association consistent.
    ''' </summary>
    Private Sub detach_BusinessRegistrationOwners(ByVal entity As BusinessRegistrationOwner)
        Me.SendPropertyChanging()
        entity.BusinessRegistration = Nothing
    End Sub

#End Region

End Class
End Namespace
