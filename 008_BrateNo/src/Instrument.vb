' Maps one row of the dbo.Instruments table to an object that LINQ to SQL can load, track and
' write back. Each column sits in a private field behind a property whose setter does nothing for
' an unchanged value, and otherwise raises PropertyChanging before the write and PropertyChanged
' after it, which is how a DataContext notices the row has changed. Four nullable foreign-key ids
' are each paired with an EntityRef property. Once that reference is loaded or assigned, the id
' can change only through the reference, whose setter keeps the id and the parent's Instruments
' collection in step. Three EntitySet collections hold the child rows and call this class's attach
' and detach handlers whenever an item is added or removed.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

Namespace BrateNo
<Table(Name:="dbo.Instruments")>  _
Public Class Instrument
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared argument object with an empty property name is reused for every PropertyChanging
    ''' raise, so no allocation happens per change; listeners learn only that some property of this
    ''' instance is about to change, not which one.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Identity key; it holds 0 on a newly constructed object until the row is inserted, after
    ''' which AutoSync.OnInsert copies the database-assigned value back into this field.
    ''' </summary>
    Private _InstrumentID As Integer
    
    ''' <summary>
    ''' Raw key for the BookType reference; it must agree with _BookType, and Nothing means no book
    ''' type is linked.
    ''' </summary>
    Private _BookTypeID As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Unlike the other nullable ids, this key has no EntityRef partner in this class, so its
    ''' setter has no reference guard.
    ''' </summary>
    Private _FeeStructureID As System.Nullable(Of Integer)
    
    Private _Name As String
    
    Private _Code As String
    
    Private _IsDocumentType As System.Nullable(Of Boolean)
    
    Private _Party1 As String
    
    Private _Party2 As String
    
    Private _Active As System.Nullable(Of Boolean)
    
    Private _CanRelease As Boolean
    
    Private _Restricted As Boolean
    
    Private _FieldGroupID As System.Nullable(Of Integer)
    
    Private _ShowMainTab As System.Nullable(Of Boolean)
    
    Private _ShowFeeTab As System.Nullable(Of Boolean)
    
    Private _ShowRelatingTab As System.Nullable(Of Boolean)
    
    Private _ShowLegalsTab As System.Nullable(Of Boolean)
    
    Private _ShowExtendedTab As System.Nullable(Of Boolean)
    
    Private _ShowAssessorTab As System.Nullable(Of Boolean)
    
    Private _ShowCollateralTab As System.Nullable(Of Boolean)
    
    Private _DocLabel As String
    
    Private _LienSearch As System.Nullable(Of Boolean)
    
    Private _WorkflowSchemaID As System.Nullable(Of Integer)
    
    Private _FileNumberGroupID As System.Nullable(Of Integer)
    
    Private _eRecord As System.Nullable(Of Boolean)
    
    Private _eRecordingSchemaID As System.Nullable(Of Integer)
    
    Private _ExportToiDoc As System.Nullable(Of Boolean)
    
    Private _MortgageRegistration As System.Nullable(Of Boolean)
    
    Private _ShowBirthTab As System.Nullable(Of Boolean)
    
    Private _ShowDeathTab As System.Nullable(Of Boolean)
    
    Private _ShowCPLTab As System.Nullable(Of Boolean)
    
    Private _ShowBusinessRegistrationTab As System.Nullable(Of Boolean)
    
    ''' <summary>
    ''' Child collections joined on InstrumentID; they are created in the constructor with callbacks
    ''' so that adding or removing an item also updates that item's Instrument reference.
    ''' </summary>
    Private _DocInstruments As EntitySet(Of DocInstrument)
    
    Private _DeptInstruments As EntitySet(Of DeptInstrument)
    
    Private _InstrumentGroupInstruments As EntitySet(Of InstrumentGroupInstrument)
    
    ''' <summary>
    ''' Holders for the four parent rows; each pairs with an id field above, and their
    ''' HasLoadedOrAssignedValue flag decides whether that id's setter may still be used directly.
    ''' </summary>
    Private _WorkflowSchema As EntityRef(Of WorkflowSchema)
    
    Private _BookType As EntityRef(Of BookType)
    
    Private _CustomFieldGroup As EntityRef(Of CustomFieldGroup)
    
    Private _FileNumberGroup As EntityRef(Of FileNumberGroup)
    
    ''' <summary>
    ''' Every EntitySet and EntityRef is built here, before any property can be read, so getters
    ''' never return Nothing for a collection. Each EntitySet is given this instance's attach and
    ''' detach methods as callbacks.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._DocInstruments = New EntitySet(Of DocInstrument)(AddressOf Me.attach_DocInstruments, AddressOf Me.detach_DocInstruments)
        Me._DeptInstruments = New EntitySet(Of DeptInstrument)(AddressOf Me.attach_DeptInstruments, AddressOf Me.detach_DeptInstruments)
        Me._InstrumentGroupInstruments = New EntitySet(Of InstrumentGroupInstrument)(AddressOf Me.attach_InstrumentGroupInstruments, AddressOf Me.detach_InstrumentGroupInstruments)
        Me._WorkflowSchema = New EntityRef(Of WorkflowSchema)()
        Me._BookType = New EntityRef(Of BookType)()
        Me._CustomFieldGroup = New EntityRef(Of CustomFieldGroup)()
        Me._FileNumberGroup = New EntityRef(Of FileNumberGroup)()
    End Sub
    
    ''' <summary>
    ''' IsDbGenerated keeps this column out of the INSERT statement, and AutoSync.OnInsert reads the
    ''' generated value back after SubmitChanges; IsPrimaryKey makes it the identity the DataContext
    ''' tracks.
    ''' </summary>
    <Column(Storage:="_InstrumentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property InstrumentID() As Integer
        Get
            Return Me._InstrumentID
        End Get
        Set
            ' Value comparison gates the events, so assigning the current value (for example 5
            ' when the field is already 5) raises nothing and does not mark the row as changed.
            If ((Me._InstrumentID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._InstrumentID = value
                Me.SendPropertyChanged("InstrumentID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_BookTypeID", DbType:="Int")>  _
    Public Property BookTypeID() As System.Nullable(Of Integer)
        Get
            Return Me._BookTypeID
        End Get
        Set
            ' Nullable Equals treats Nothing as equal to Nothing, so clearing an already empty id
            ' is a no-op, while Nothing to 3 or 3 to Nothing counts as a change.
            If (Me._BookTypeID.Equals(value) = false) Then
                ' Once the BookType reference has been read or set, changing the raw id here would
                ' leave the two disagreeing, so the setter throws instead; for example, reading
                ' instrument.BookType and then setting BookTypeID = 7 raises
                ' ForeignKeyReferenceAlreadyHasValueException, and the change must go through the
                ' BookType property.
                If Me._BookType.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._BookTypeID = value
                Me.SendPropertyChanged("BookTypeID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_FeeStructureID", DbType:="Int")>  _
    Public Property FeeStructureID() As System.Nullable(Of Integer)
        Get
            Return Me._FeeStructureID
        End Get
        Set
            ' No reference check is needed here because FeeStructureID is a plain column with no
            ' EntityRef partner.
            If (Me._FeeStructureID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._FeeStructureID = value
                Me.SendPropertyChanged("FeeStructureID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The VarChar(50) limit lives only in the mapping; the setter accepts a string of any length.
    ''' </summary>
    <Column(Storage:="_Name", DbType:="VarChar(50)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' The shared String.Equals handles Nothing on either side without throwing. It treats
            ' Nothing and the empty string as different, and it compares ordinally, so changing
            ' "abc" to "ABC" counts as a change.
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped as VarChar(8), but as with Name, the length is not checked when the value is set.
    ''' </summary>
    <Column(Storage:="_Code", DbType:="VarChar(8)")>  _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set
            If (String.Equals(Me._Code, value) = false) Then
                Me.SendPropertyChanging
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A nullable Bit column has three states: True, False and Nothing. Code reading this flag has
    ''' to decide what Nothing means.
    ''' </summary>
    <Column(Storage:="_IsDocumentType", DbType:="Bit")>  _
    Public Property IsDocumentType() As System.Nullable(Of Boolean)
        Get
            Return Me._IsDocumentType
        End Get
        Set
            If (Me._IsDocumentType.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._IsDocumentType = value
                Me.SendPropertyChanged("IsDocumentType")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Party1 and Party2 are independent VarChar(20) columns with the same change-only setter
    ''' pattern.
    ''' </summary>
    <Column(Storage:="_Party1", DbType:="VarChar(20)")>  _
    Public Property Party1() As String
        Get
            Return Me._Party1
        End Get
        Set
            If (String.Equals(Me._Party1, value) = false) Then
                Me.SendPropertyChanging
                Me._Party1 = value
                Me.SendPropertyChanged("Party1")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Party2", DbType:="VarChar(20)")>  _
    Public Property Party2() As String
        Get
            Return Me._Party2
        End Get
        Set
            If (String.Equals(Me._Party2, value) = false) Then
                Me.SendPropertyChanging
                Me._Party2 = value
                Me.SendPropertyChanged("Party2")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Like the other Bit columns mapped to Nullable(Of Boolean), this can be Nothing as well as
    ''' True or False.
    ''' </summary>
    <Column(Storage:="_Active", DbType:="Bit")>  _
    Public Property Active() As System.Nullable(Of Boolean)
        Get
            Return Me._Active
        End Get
        Set
            If (Me._Active.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL maps to a plain Boolean, so a new instance carries False and inserts False unless
    ''' it is set first.
    ''' </summary>
    <Column(Storage:="_CanRelease", DbType:="Bit NOT NULL")>  _
    Public Property CanRelease() As Boolean
        Get
            Return Me._CanRelease
        End Get
        Set
            If ((Me._CanRelease = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CanRelease = value
                Me.SendPropertyChanged("CanRelease")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same non-nullable Bit mapping as CanRelease, so it also defaults to False on a new object.
    ''' </summary>
    <Column(Storage:="_Restricted", DbType:="Bit NOT NULL")>  _
    Public Property Restricted() As Boolean
        Get
            Return Me._Restricted
        End Get
        Set
            If ((Me._Restricted = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Restricted = value
                Me.SendPropertyChanged("Restricted")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The column is FieldGroupID, but its reference is the CustomFieldGroup property; the guard
    ''' below throws once that reference has been loaded or assigned.
    ''' </summary>
    <Column(Storage:="_FieldGroupID", DbType:="Int")>  _
    Public Property FieldGroupID() As System.Nullable(Of Integer)
        Get
            Return Me._FieldGroupID
        End Get
        Set
            If (Me._FieldGroupID.Equals(value) = false) Then
                If Me._CustomFieldGroup.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._FieldGroupID = value
                Me.SendPropertyChanged("FieldGroupID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Each Show*Tab flag is a separate nullable column with its own setter, and nothing in this
    ''' class ties one flag's value to another's.
    ''' </summary>
    <Column(Storage:="_ShowMainTab", DbType:="Bit")>  _
    Public Property ShowMainTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowMainTab
        End Get
        Set
            If (Me._ShowMainTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowMainTab = value
                Me.SendPropertyChanged("ShowMainTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowFeeTab", DbType:="Bit")>  _
    Public Property ShowFeeTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowFeeTab
        End Get
        Set
            If (Me._ShowFeeTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowFeeTab = value
                Me.SendPropertyChanged("ShowFeeTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowRelatingTab", DbType:="Bit")>  _
    Public Property ShowRelatingTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowRelatingTab
        End Get
        Set
            If (Me._ShowRelatingTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowRelatingTab = value
                Me.SendPropertyChanged("ShowRelatingTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowLegalsTab", DbType:="Bit")>  _
    Public Property ShowLegalsTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowLegalsTab
        End Get
        Set
            If (Me._ShowLegalsTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowLegalsTab = value
                Me.SendPropertyChanged("ShowLegalsTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowExtendedTab", DbType:="Bit")>  _
    Public Property ShowExtendedTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowExtendedTab
        End Get
        Set
            If (Me._ShowExtendedTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowExtendedTab = value
                Me.SendPropertyChanged("ShowExtendedTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowAssessorTab", DbType:="Bit")>  _
    Public Property ShowAssessorTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowAssessorTab
        End Get
        Set
            If (Me._ShowAssessorTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowAssessorTab = value
                Me.SendPropertyChanged("ShowAssessorTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowCollateralTab", DbType:="Bit")>  _
    Public Property ShowCollateralTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowCollateralTab
        End Get
        Set
            If (Me._ShowCollateralTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowCollateralTab = value
                Me.SendPropertyChanged("ShowCollateralTab")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is the longest string column here, at VarChar(256); as elsewhere, the setter applies no
    ''' length check.
    ''' </summary>
    <Column(Storage:="_DocLabel", DbType:="VarChar(256)")>  _
    Public Property DocLabel() As String
        Get
            Return Me._DocLabel
        End Get
        Set
            If (String.Equals(Me._DocLabel, value) = false) Then
                Me.SendPropertyChanging
                Me._DocLabel = value
                Me.SendPropertyChanged("DocLabel")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A nullable flag with the same change-only setter as the tab flags.
    ''' </summary>
    <Column(Storage:="_LienSearch", DbType:="Bit")>  _
    Public Property LienSearch() As System.Nullable(Of Boolean)
        Get
            Return Me._LienSearch
        End Get
        Set
            If (Me._LienSearch.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._LienSearch = value
                Me.SendPropertyChanged("LienSearch")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Once WorkflowSchema has been loaded or assigned, this setter throws, so a schema change must
    ''' go through the WorkflowSchema property.
    ''' </summary>
    <Column(Storage:="_WorkflowSchemaID", DbType:="Int")>  _
    Public Property WorkflowSchemaID() As System.Nullable(Of Integer)
        Get
            Return Me._WorkflowSchemaID
        End Get
        Set
            If (Me._WorkflowSchemaID.Equals(value) = false) Then
                If Me._WorkflowSchema.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._WorkflowSchemaID = value
                Me.SendPropertyChanged("WorkflowSchemaID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The guard matches the other keyed ids; note that the referenced key on FileNumberGroup is
    ''' named ID, not FileNumberGroupID.
    ''' </summary>
    <Column(Storage:="_FileNumberGroupID", DbType:="Int")>  _
    Public Property FileNumberGroupID() As System.Nullable(Of Integer)
        Get
            Return Me._FileNumberGroupID
        End Get
        Set
            If (Me._FileNumberGroupID.Equals(value) = false) Then
                If Me._FileNumberGroup.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._FileNumberGroupID = value
                Me.SendPropertyChanged("FileNumberGroupID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The eRecord flag and the eRecordingSchemaID below are separate columns, and neither setter
    ''' checks the other.
    ''' </summary>
    <Column(Storage:="_eRecord", DbType:="Bit")>  _
    Public Property eRecord() As System.Nullable(Of Boolean)
        Get
            Return Me._eRecord
        End Get
        Set
            If (Me._eRecord.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._eRecord = value
                Me.SendPropertyChanged("eRecord")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is a plain nullable id with no EntityRef partner, so unlike WorkflowSchemaID it can
    ''' always be set directly.
    ''' </summary>
    <Column(Storage:="_eRecordingSchemaID", DbType:="Int")>  _
    Public Property eRecordingSchemaID() As System.Nullable(Of Integer)
        Get
            Return Me._eRecordingSchemaID
        End Get
        Set
            If (Me._eRecordingSchemaID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._eRecordingSchemaID = value
                Me.SendPropertyChanged("eRecordingSchemaID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ExportToiDoc, MortgageRegistration and the later tab flags all follow the same nullable Bit
    ''' pattern.
    ''' </summary>
    <Column(Storage:="_ExportToiDoc", DbType:="Bit")>  _
    Public Property ExportToiDoc() As System.Nullable(Of Boolean)
        Get
            Return Me._ExportToiDoc
        End Get
        Set
            If (Me._ExportToiDoc.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ExportToiDoc = value
                Me.SendPropertyChanged("ExportToiDoc")
            End If
        End Set
    End Property
    
    <Column(Storage:="_MortgageRegistration", DbType:="Bit")>  _
    Public Property MortgageRegistration() As System.Nullable(Of Boolean)
        Get
            Return Me._MortgageRegistration
        End Get
        Set
            If (Me._MortgageRegistration.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._MortgageRegistration = value
                Me.SendPropertyChanged("MortgageRegistration")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowBirthTab", DbType:="Bit")>  _
    Public Property ShowBirthTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowBirthTab
        End Get
        Set
            If (Me._ShowBirthTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowBirthTab = value
                Me.SendPropertyChanged("ShowBirthTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowDeathTab", DbType:="Bit")>  _
    Public Property ShowDeathTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowDeathTab
        End Get
        Set
            If (Me._ShowDeathTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowDeathTab = value
                Me.SendPropertyChanged("ShowDeathTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowCPLTab", DbType:="Bit")>  _
    Public Property ShowCPLTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowCPLTab
        End Get
        Set
            If (Me._ShowCPLTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowCPLTab = value
                Me.SendPropertyChanged("ShowCPLTab")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ShowBusinessRegistrationTab", DbType:="Bit")>  _
    Public Property ShowBusinessRegistrationTab() As System.Nullable(Of Boolean)
        Get
            Return Me._ShowBusinessRegistrationTab
        End Get
        Set
            If (Me._ShowBusinessRegistrationTab.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ShowBusinessRegistrationTab = value
                Me.SendPropertyChanged("ShowBusinessRegistrationTab")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The child rows are those whose InstrumentID equals this one's. The setter calls Assign to
    ''' load the given items into the existing EntitySet, so the constructor's attach and detach
    ''' callbacks stay wired.
    ''' </summary>
    <Association(Name:="Instrument_DocInstrument", Storage:="_DocInstruments", ThisKey:="InstrumentID", OtherKey:="InstrumentID")>  _
    Public Property DocInstruments() As EntitySet(Of DocInstrument)
        Get
            Return Me._DocInstruments
        End Get
        Set
            Me._DocInstruments.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' Same arrangement for DeptInstrument rows: Assign fills the existing set rather than
    ''' replacing it.
    ''' </summary>
    <Association(Name:="Instrument_DeptInstrument", Storage:="_DeptInstruments", ThisKey:="InstrumentID", OtherKey:="InstrumentID")>  _
    Public Property DeptInstruments() As EntitySet(Of DeptInstrument)
        Get
            Return Me._DeptInstruments
        End Get
        Set
            Me._DeptInstruments.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' Same arrangement for InstrumentGroupInstrument rows, joined on InstrumentID.
    ''' </summary>
    <Association(Name:="Instrument_InstrumentGroupInstrument", Storage:="_InstrumentGroupInstruments", ThisKey:="InstrumentID", OtherKey:="InstrumentID")>  _
    Public Property InstrumentGroupInstruments() As EntitySet(Of InstrumentGroupInstrument)
        Get
            Return Me._InstrumentGroupInstruments
        End Get
        Set
            Me._InstrumentGroupInstruments.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' IsForeignKey marks this side as the one holding the key: WorkflowSchemaID here matches
    ''' SchemaID on the parent.
    ''' </summary>
    <Association(Name:="WorkflowSchema_Instrument", Storage:="_WorkflowSchema", ThisKey:="WorkflowSchemaID", OtherKey:="SchemaID", IsForeignKey:=true)>  _
    Public Property WorkflowSchema() As WorkflowSchema
        Get
            Return Me._WorkflowSchema.Entity
        End Get
        Set
            Dim previousValue As WorkflowSchema = Me._WorkflowSchema.Entity
            ' The body runs when a different object is assigned, or when the reference has never
            ' been loaded or assigned. That second case lets assigning Nothing to an untouched
            ' reference still clear the id; for example, with WorkflowSchemaID = 4 and no schema
            ' loaded, setting WorkflowSchema = Nothing leaves the id as Nothing.
            If (((previousValue Is value)  _
                        = false)  _
                        OrElse (Me._WorkflowSchema.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before the old parent's collection is changed, so
                    ' any call that comes back into this setter during Remove finds no previous
                    ' parent to remove from again.
                    Me._WorkflowSchema.Entity = Nothing
                    previousValue.Instruments.Remove(Me)
                End If
                ' The new parent is stored before it is added to that parent's Instruments.
                Me._WorkflowSchema.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Instruments.Add(Me)
                    ' The key is written to the field directly, bypassing the WorkflowSchemaID
                    ' setter, which would throw now that the reference holds a value; this keeps
                    ' the id equal to the parent's SchemaID.
                    Me._WorkflowSchemaID = value.SchemaID
                Else
                    ' With no parent, the id is cleared as well, so a Nothing reference never
                    ' leaves a stale key behind.
                    Me._WorkflowSchemaID = Nothing
                End If
                ' Only the reference property is named in the notification, although
                ' _WorkflowSchemaID may have changed too.
                Me.SendPropertyChanged("WorkflowSchema")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same foreign-key pattern as WorkflowSchema, with BookTypeID as the key on both sides.
    ''' </summary>
    <Association(Name:="BookType_Instrument", Storage:="_BookType", ThisKey:="BookTypeID", OtherKey:="BookTypeID", IsForeignKey:=true)>  _
    Public Property BookType() As BookType
        Get
            Return Me._BookType.Entity
        End Get
        Set
            Dim previousValue As BookType = Me._BookType.Entity
            If (((previousValue Is value)  _
                        = false)  _
                        OrElse (Me._BookType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._BookType.Entity = Nothing
                    ' The old book type stops listing this instrument only after the reference has
                    ' been cleared, as in WorkflowSchema.
                    previousValue.Instruments.Remove(Me)
                End If
                Me._BookType.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Instruments.Add(Me)
                    ' The key is copied into the field, because the BookTypeID setter would throw
                    ' once _BookType holds a value.
                    Me._BookTypeID = value.BookTypeID
                Else
                    Me._BookTypeID = Nothing
                End If
                Me.SendPropertyChanged("BookType")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same pattern again; here the reference property's name differs from its key, FieldGroupID,
    ''' on both sides.
    ''' </summary>
    <Association(Name:="CustomFieldGroup_Instrument", Storage:="_CustomFieldGroup", ThisKey:="FieldGroupID", OtherKey:="FieldGroupID", IsForeignKey:=true)>  _
    Public Property CustomFieldGroup() As CustomFieldGroup
        Get
            Return Me._CustomFieldGroup.Entity
        End Get
        Set
            Dim previousValue As CustomFieldGroup = Me._CustomFieldGroup.Entity
            If (((previousValue Is value)  _
                        = false)  _
                        OrElse (Me._CustomFieldGroup.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._CustomFieldGroup.Entity = Nothing
                    previousValue.Instruments.Remove(Me)
                End If
                Me._CustomFieldGroup.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Instruments.Add(Me)
                    ' The field is written directly, since the FieldGroupID setter rejects changes
                    ' once this reference is set.
                    Me._FieldGroupID = value.FieldGroupID
                Else
                    Me._FieldGroupID = Nothing
                End If
                Me.SendPropertyChanged("CustomFieldGroup")
            End If
        End Set
    End Property
    
    <Association(Name:="FileNumberGroup_Instrument", Storage:="_FileNumberGroup", ThisKey:="FileNumberGroupID", OtherKey:="ID", IsForeignKey:=true)>  _
    Public Property FileNumberGroup() As FileNumberGroup
        Get
            Return Me._FileNumberGroup.Entity
        End Get
        Set
            Dim previousValue As FileNumberGroup = Me._FileNumberGroup.Entity
            If (((previousValue Is value)  _
                        = false)  _
                        OrElse (Me._FileNumberGroup.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._FileNumberGroup.Entity = Nothing
                    previousValue.Instruments.Remove(Me)
                End If
                Me._FileNumberGroup.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Instruments.Add(Me)
                    Me._FileNumberGroupID = value.ID
                Else
                    ' Detaching from the file-number group also clears the stored key.
                    Me._FileNumberGroupID = Nothing
                End If
                Me.SendPropertyChanged("FileNumberGroup")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' These two events are what LINQ to SQL change tracking and any data binding subscribe to.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' The check reads the hidden PropertyChangingEvent delegate field that Visual Basic creates
    ''' for the event. This is Overridable, so a derived class can add its own behaviour before
    ''' changes while keeping the notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the Changing side, this raise creates a new argument object carrying the property's
    ''' name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' The EntitySet calls this when a DocInstrument is added. It signals a change on this
    ''' instrument, then points the child's Instrument reference at this object so both ends agree.
    ''' </summary>
    Private Sub attach_DocInstruments(ByVal entity As DocInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Me
    End Sub
    
    ''' <summary>
    ''' The EntitySet calls this when a DocInstrument is removed. It signals a change, then clears
    ''' the child's Instrument reference so the child no longer points here.
    ''' </summary>
    Private Sub detach_DocInstruments(ByVal entity As DocInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Nothing
    End Sub
    
    ''' <summary>
    ''' The DeptInstruments add callback: it signals a change on this instrument and sets the
    ''' child's Instrument to this object.
    ''' </summary>
    Private Sub attach_DeptInstruments(ByVal entity As DeptInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Me
    End Sub
    
    ''' <summary>
    ''' The DeptInstruments remove callback: it signals a change and sets the child's Instrument to
    ''' Nothing.
    ''' </summary>
    Private Sub detach_DeptInstruments(ByVal entity As DeptInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Nothing
    End Sub
    
    ''' <summary>
    ''' The InstrumentGroupInstruments add callback, following the same sequence: raise Changing,
    ''' then link the child to this instrument.
    ''' </summary>
    Private Sub attach_InstrumentGroupInstruments(ByVal entity As InstrumentGroupInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Me
    End Sub
    
    ''' <summary>
    ''' The InstrumentGroupInstruments remove callback, which raises Changing and then unlinks the
    ''' child by setting its Instrument to Nothing.
    ''' </summary>
    Private Sub detach_InstrumentGroupInstruments(ByVal entity As InstrumentGroupInstrument)
        Me.SendPropertyChanging
        entity.Instrument = Nothing
    End Sub
    
End Class
End Namespace
