' Maps one row of dbo.ConcealedPistolLicenses for LINQ to SQL and adds computed values that are
' not mapped to any column. Each mapped property keeps its value in a private storage field named
' by its Column attribute. Every setter raises PropertyChanging before a real change and
' PropertyChanged after it, so a DataContext can track edits. The unmapped lookups reach the
' related Document and its primary instrument through DocID. Each lookup opens its own short-lived
' ServerDataDC on first read and caches the result in a field. The SSN column holds ciphertext
' that DecryptedSsn converts to and from plain text with BrateNoSecUtil.Security, while SexString
' and StatusString turn integer codes into display text.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.ComponentModel
Imports BrateNoSecUtil

Namespace BrateNo
''' <summary>
''' The Table attribute binds the class to dbo.ConcealedPistolLicenses; only properties marked with
''' Column are read from or written to that table, so the lookup properties and display strings
''' never reach the row.
''' </summary>
<Table(Name:="dbo.ConcealedPistolLicenses")> _
Public Class ConcealedPistolLicense
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' Cache for InstrumentTypeId; 0 doubles as "not loaded", so a lookup that finds nothing (which
    ''' yields 0) runs again on every read.
    ''' </summary>
    Dim _instrumentTypeId As Integer
    ''' <summary>
    ''' Cache for InstrumentName; the getter treats an empty string as "not loaded", so a missing or
    ''' empty name is queried again each time.
    ''' </summary>
    Dim _instrumentName As String = ""
    ''' <summary>
    ''' Cache for the related Document; once filled it is kept even if DocID later changes, so code
    ''' that changes DocID must also assign Document or it keeps seeing the old one.
    ''' </summary>
    Dim _document As Document = Nothing
    Public Property Document() As Document
        Get
            ' Only the first read queries; later reads return the cached object, including a blank
            ' Document created when no match was found.
            If _document Is Nothing Then
                ' The Document is loaded through a context that is disposed before the getter
                ' returns, not through the context that loaded this license.
                Using dc As New ServerDataDC
                    _document = (From d In dc.Documents
                              Where d.DocID = DocID
                              ).FirstOrDefault
                    ' A missing match yields a new empty Document instead of Nothing, so
                    ' DocumentNumber and RecordDateTime can read it without a null check.
                    If _document Is Nothing Then
                        _document = New Document
                    End If
                End Using
            End If
            Return _document
        End Get
        Set(value As Document)
            _document = value
        End Set
    End Property
    ''' <summary>
    ''' Reading this triggers the Document lazy load and its query on first use; when no document
    ''' matched, it returns the DocNumber of a new blank Document.
    ''' </summary>
    Public ReadOnly Property DocumentNumber() As String
        Get
            Return Document.DocNumber
        End Get
    End Property
    ''' <summary>
    ''' Goes through Document as well, so it shares that cache and its first-read query.
    ''' </summary>
    Public ReadOnly Property RecordDateTime() As Date?
        Get
            Return Document.RecordDateTime
        End Get
    End Property

    ''' <summary>
    ''' Returns the InstrumentID of the document's primary instrument, found by joining
    ''' DocInstruments to Instruments on InstrumentID and filtering on DocID and IsPrimary.
    ''' </summary>
    Public ReadOnly Property InstrumentTypeId() As Integer
        Get
            ' Comparing an Integer to Nothing compares it to 0; when DocID is Nothing the query is
            ' skipped and 0 is returned.
            If _instrumentTypeId = Nothing AndAlso DocID IsNot Nothing Then
                Using dc As New ServerDataDC
                    ' FirstOrDefault takes one row if several are flagged primary and gives 0 when
                    ' none is. For example, a document with no primary instrument returns 0 and
                    ' repeats this query on the next read.
                    _instrumentTypeId = (From di In dc.DocInstruments
                                        Join i In dc.Instruments On di.InstrumentID Equals i.InstrumentID
                                        Where di.DocID = DocID And
                                        di.IsPrimary
                                        Select i.InstrumentID).
                                        FirstOrDefault
                End Using
            End If
            Return _instrumentTypeId
        End Get
    End Property
    ''' <summary>
    ''' Uses the same join and filter as InstrumentTypeId, but selects the instrument Name.
    ''' </summary>
    Public ReadOnly Property InstrumentName() As String
        Get
            ' In VB a Nothing string also equals "", so this guard covers both; when DocID is
            ' Nothing the getter returns "" without a query.
            If _instrumentName = "" AndAlso DocID IsNot Nothing Then
                Using dc As New ServerDataDC
                    ' Appending "" turns a Nothing from FirstOrDefault into an empty string, so
                    ' this property never returns Nothing.
                    _instrumentName = (From di In dc.DocInstruments
                                        Join i In dc.Instruments On di.InstrumentID Equals i.InstrumentID
                                        Where di.DocID = DocID And
                                        di.IsPrimary
                                        Select i.Name).
                                        FirstOrDefault & ""
                End Using
            End If
            Return _instrumentName
        End Get
    End Property
    ''' <summary>
    ''' Plain-text view of the SSN column, which stores the encrypted form; nothing is cached, so
    ''' every read decrypts again.
    ''' </summary>
    Public Property DecryptedSsn As String
        Get
            ' Nothing or empty ciphertext maps to an empty string without calling the decryptor.
            If Me.SSN Is Nothing OrElse Me.SSN = "" Then Return ""
            Return Decrypt(Me.SSN)
        End Get
        Set(value As String)
            ' The literal pattern made only of underscores and dashes clears the column instead of
            ' being encrypted.
            If Not value = "___-__-____" Then
                Dim obj As New BrateNoSecUtil.Security()
                ' The encrypted result goes through the SSN setter, so change tracking and
                ' notifications see it. Any other value, including Nothing or an empty string, is
                ' passed to Encrypt unchanged.
                Me.SSN = obj.Encrypt(value, "<ENCRYPTION_KEY>")
            Else
                ' Writing through SSN raises SendPropertyChanging and SendPropertyChanged,
                ' so listeners are told of this change.
                Me.SSN = ""
            End If
        End Set
    End Property

 
    ''' <summary>
    ''' Display text for the Sex code: Nothing gives "", 1 and 2 give the two named values, and any
    ''' other number, such as 0 or 3, gives "Unknown".
    ''' </summary>
    Public ReadOnly Property SexString As String
        Get
            If Me.Sex Is Nothing Then
                Return ""
            Else
                Select Case Me.Sex
                    Case Is = 1
                        Return "Male"
                    Case Is = 2
                        Return "Female"
                    Case Else
                        Return "Unknown"
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Display text for the Status code: Nothing gives "" and 1 to 5 map to the five names below.
    ''' An unlisted code such as 0 or 6 also gives "", so it looks the same as a missing status.
    ''' </summary>
    Public ReadOnly Property StatusString As String
        Get
            If Me.Status Is Nothing Then
                Return ""
            Else
                Select Case Me.Status
                    Case Is = 1
                        Return "Approved"
                    Case Is = 2
                        Return "Denied"
                    Case Is = 3
                        Return "Pending"
                    Case Is = 4
                        Return "Revoked"
                    Case Is = 5
                        Return "Suspended"
                    Case Else
                        Return ""
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Decrypts with the same key string that DecryptedSsn's setter encrypts with; the two must
    ''' stay equal or stored values can no longer be read back.
    ''' </summary>
    Private Function Decrypt(ByVal value As String) As String
        Dim obj As New BrateNoSecUtil.Security()
        ' Empty input returns "" before any Security call is made.
        If value <> "" Then
            Dim sReturn As String = obj.Decrypt(value, "<ENCRYPTION_KEY>")
            'Because there are possible hiden symbols in the end of the string,
            'it must be cutted.
            Dim cReturn As String = String.Empty
            ' Each character is tested with Char.IsControl, so control characters are dropped
            ' wherever they occur, not only at the end. For example, "AB12" followed by two null
            ' characters comes back as "AB12".
            For Each c In sReturn
                If Not Char.IsControl(c) Then cReturn &= c
            Next
            Return cReturn
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' A single shared args object with an empty property name serves every PropertyChanging event,
    ''' so listeners learn that some property is about to change but not which one.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' LINQ to SQL needs a public parameterless constructor to create instances when it
    ''' materializes rows.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Identity key generated by the database: IsDbGenerated keeps inserts from sending it, and
    ''' AutoSync.OnInsert copies the new value back into _ConcealedPistolLicenseId after the insert
    ''' is submitted.
    ''' </summary>
    <Column(Storage:="_ConcealedPistolLicenseId", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ConcealedPistolLicenseId() As Integer
        Get
            Return Me._ConcealedPistolLicenseId
        End Get
        Set(ByVal value As Integer)
            ' Every mapped setter follows this pattern. Nothing fires when the value is unchanged.
            ' Otherwise SendPropertyChanging runs before the field is written and
            ' SendPropertyChanged runs after, so a tracking DataContext can record the original
            ' state before it is overwritten.
            If ((Me._ConcealedPistolLicenseId = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ConcealedPistolLicenseId = value
                Me.SendPropertyChanged("ConcealedPistolLicenseId")
            End If
        End Set
    End Property

    Private _ConcealedPistolLicenseId As Integer

    ''' <summary>
    ''' Storage names the private field that LINQ to SQL fills directly when loading rows, so
    ''' materialization sets values without running this setter or raising events.
    ''' </summary>
    <Column(Storage:="_Status", DbType:="Int")> _
    Public Property Status() As Nullable(Of Integer)
        Get
            Return Me._Status
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Nullable Equals treats two Nothings as equal and Nothing as different from any
            ' value, so setting 0 over Nothing counts as a change.
            If Me._Status.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Status = value
                Me.SendPropertyChanged("Status")
            End If
        End Set
    End Property

    Private _Status As Nullable(Of Integer)

    <Column(Storage:="_FirstName", DbType:="VarChar(50)")> _
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and accepts Nothing on either side;
            ' Nothing and "" are unequal, so replacing one with the other raises the change
            ' events.
            If (String.Equals(Me._FirstName, value) = False) Then
                Me.SendPropertyChanging()
                Me._FirstName = value
                Me.SendPropertyChanged("FirstName")
            End If
        End Set
    End Property

    Private _FirstName As String

    <Column(Storage:="_MiddleName", DbType:="VarChar(50)")> _
    Public Property MiddleName() As String
        Get
            Return Me._MiddleName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MiddleName, value) = False) Then
                Me.SendPropertyChanging()
                Me._MiddleName = value
                Me.SendPropertyChanged("MiddleName")
            End If
        End Set
    End Property

    Private _MiddleName As String

    <Column(Storage:="_LastName", DbType:="VarChar(50)")> _
    Public Property LastName() As String
        Get
            Return Me._LastName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LastName, value) = False) Then
                Me.SendPropertyChanging()
                Me._LastName = value
                Me.SendPropertyChanged("LastName")
            End If
        End Set
    End Property

    Private _LastName As String

    <Column(Storage:="_Suffix", DbType:="VarChar(50)")> _
    Public Property Suffix() As String
        Get
            Return Me._Suffix
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Suffix, value) = False) Then
                Me.SendPropertyChanging()
                Me._Suffix = value
                Me.SendPropertyChanged("Suffix")
            End If
        End Set
    End Property

    Private _Suffix As String

    <Column(Storage:="_BirthDate", DbType:="DateTime")> _
    Public Property BirthDate() As Nullable(Of Date)
        Get
            Return Me._BirthDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._BirthDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._BirthDate = value
                Me.SendPropertyChanged("BirthDate")
            End If
        End Set
    End Property

    Private _BirthDate As Nullable(Of Date)

    <Column(Storage:="_PreviousName", DbType:="VarChar(75)")> _
    Public Property PreviousName() As String
        Get
            Return Me._PreviousName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PreviousName, value) = False) Then
                Me.SendPropertyChanging()
                Me._PreviousName = value
                Me.SendPropertyChanged("PreviousName")
            End If
        End Set
    End Property

    Private _PreviousName As String

    <Column(Storage:="_DayPhone", DbType:="VarChar(15)")> _
    Public Property DayPhone() As String
        Get
            Return Me._DayPhone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DayPhone, value) = False) Then
                Me.SendPropertyChanging()
                Me._DayPhone = value
                Me.SendPropertyChanged("DayPhone")
            End If
        End Set
    End Property

    Private _DayPhone As String

    ''' <summary>
    ''' Holds the encrypted text that DecryptedSsn writes and reads; the column is VarChar(30), so
    ''' ciphertext longer than 30 characters will not fit.
    ''' </summary>
    <Column(Storage:="_SSN", DbType:="VarChar(30)")> _
    Public Property SSN() As String
        Get
            Return Me._SSN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SSN, value) = False) Then
                Me.SendPropertyChanging()
                Me._SSN = value
                Me.SendPropertyChanged("SSN")
            End If
        End Set
    End Property

    Private _SSN As String

    <Column(Storage:="_DriverLicenseNumber", DbType:="VarChar(30)")> _
    Public Property DriverLicenseNumber() As String
        Get
            Return Me._DriverLicenseNumber
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DriverLicenseNumber, value) = False) Then
                Me.SendPropertyChanging()
                Me._DriverLicenseNumber = value
                Me.SendPropertyChanged("DriverLicenseNumber")
            End If
        End Set
    End Property

    Private _DriverLicenseNumber As String

    <Column(Storage:="_PermitNumber", DbType:="VarChar(30)")> _
    Public Property PermitNumber() As String
        Get
            Return Me._PermitNumber
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PermitNumber, value) = False) Then
                Me.SendPropertyChanging()
                Me._PermitNumber = value
                Me.SendPropertyChanged("PermitNumber")
            End If
        End Set
    End Property

    Private _PermitNumber As String

    <Column(Storage:="_ApplicationDate", DbType:="DateTime")> _
    Public Property ApplicationDate() As Nullable(Of Date)
        Get
            Return Me._ApplicationDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._ApplicationDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._ApplicationDate = value
                Me.SendPropertyChanged("ApplicationDate")
            End If
        End Set
    End Property

    Private _ApplicationDate As Nullable(Of Date)

    <Column(Storage:="_GunBoardDate", DbType:="DateTime")> _
    Public Property GunBoardDate() As Nullable(Of Date)
        Get
            Return Me._GunBoardDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._GunBoardDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._GunBoardDate = value
                Me.SendPropertyChanged("GunBoardDate")
            End If
        End Set
    End Property

    Private _GunBoardDate As Nullable(Of Date)

    <Column(Storage:="_IssueDate", DbType:="DateTime")> _
    Public Property IssueDate() As Nullable(Of Date)
        Get
            Return Me._IssueDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._IssueDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._IssueDate = value
                Me.SendPropertyChanged("IssueDate")
            End If
        End Set
    End Property

    Private _IssueDate As Nullable(Of Date)

    <Column(Storage:="_ExpirationDate", DbType:="DateTime")> _
    Public Property ExpirationDate() As Nullable(Of Date)
        Get
            Return Me._ExpirationDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._ExpirationDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._ExpirationDate = value
                Me.SendPropertyChanged("ExpirationDate")
            End If
        End Set
    End Property

    Private _ExpirationDate As Nullable(Of Date)

    <Column(Storage:="_SuspendedDate", DbType:="DateTime")> _
    Public Property SuspendedDate() As Nullable(Of Date)
        Get
            Return Me._SuspendedDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._SuspendedDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._SuspendedDate = value
                Me.SendPropertyChanged("SuspendedDate")
            End If
        End Set
    End Property

    Private _SuspendedDate As Nullable(Of Date)

    <Column(Storage:="_DeniedDate", DbType:="DateTime")> _
    Public Property DeniedDate() As Nullable(Of Date)
        Get
            Return Me._DeniedDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Me._DeniedDate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._DeniedDate = value
                Me.SendPropertyChanged("DeniedDate")
            End If
        End Set
    End Property

    Private _DeniedDate As Nullable(Of Date)

    ''' <summary>
    ''' Bit column mapped to a nullable Boolean, so Nothing is stored as NULL rather than False.
    ''' </summary>
    <Column(Storage:="_Duplicate", DbType:="Bit")> _
    Public Property Duplicate() As Nullable(Of Boolean)
        Get
            Return Me._Duplicate
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If Me._Duplicate.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Duplicate = value
                Me.SendPropertyChanged("Duplicate")
            End If
        End Set
    End Property

    Private _Duplicate As Nullable(Of Boolean)

    ''' <summary>
    ''' Storage must match the private field name exactly, which is why it reads _PistoFreeZone
    ''' while the property is PistolFreeZone; renaming the field means updating this attribute too.
    ''' </summary>
    <Column(Storage:="_PistoFreeZone", DbType:="Bit")> _
    Public Property PistolFreeZone() As Nullable(Of Boolean)
        Get
            Return Me._PistoFreeZone
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If Me._PistoFreeZone.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._PistoFreeZone = value
                Me.SendPropertyChanged("PistolFreeZone")
            End If
        End Set
    End Property

    Private _PistoFreeZone As Nullable(Of Boolean)

    <Column(Storage:="_Renewal", DbType:="Bit")> _
    Public Property Renewal() As Nullable(Of Boolean)
        Get
            Return Me._Renewal
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If Me._Renewal.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Renewal = value
                Me.SendPropertyChanged("Renewal")
            End If
        End Set
    End Property

    Private _Renewal As Nullable(Of Boolean)

    <Column(Storage:="_ResidentAddress", DbType:="VarChar(200)")> _
    Public Property ResidentAddress() As String
        Get
            Return Me._ResidentAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ResidentAddress, value) = False) Then
                Me.SendPropertyChanging()
                Me._ResidentAddress = value
                Me.SendPropertyChanged("ResidentAddress")
            End If
        End Set
    End Property

    Private _ResidentAddress As String

    <Column(Storage:="_ResidentCity", DbType:="VarChar(75)")> _
    Public Property ResidentCity() As String
        Get
            Return Me._ResidentCity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ResidentCity, value) = False) Then
                Me.SendPropertyChanging()
                Me._ResidentCity = value
                Me.SendPropertyChanged("ResidentCity")
            End If
        End Set
    End Property

    Private _ResidentCity As String

    <Column(Storage:="_ResidentZip", DbType:="VarChar(11)")> _
    Public Property ResidentZip() As String
        Get
            Return Me._ResidentZip
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ResidentZip, value) = False) Then
                Me.SendPropertyChanging()
                Me._ResidentZip = value
                Me.SendPropertyChanged("ResidentZip")
            End If
        End Set
    End Property

    Private _ResidentZip As String

    <Column(Storage:="_Race", DbType:="VarChar(20)")> _
    Public Property Race() As String
        Get
            Return Me._Race
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Race, value) = False) Then
                Me.SendPropertyChanging()
                Me._Race = value
                Me.SendPropertyChanged("Race")
            End If
        End Set
    End Property

    Private _Race As String

    <Column(Storage:="_Sex", DbType:="Int")> _
    Public Property Sex() As Nullable(Of Integer)
        Get
            Return Me._Sex
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If Me._Sex.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Sex = value
                Me.SendPropertyChanged("Sex")
            End If
        End Set
    End Property

    Private _Sex As Nullable(Of Integer)

    <Column(Storage:="_Height", DbType:="VarChar(5)")> _
    Public Property Height() As String
        Get
            Return Me._Height
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Height, value) = False) Then
                Me.SendPropertyChanging()
                Me._Height = value
                Me.SendPropertyChanged("Height")
            End If
        End Set
    End Property

    Private _Height As String

    <Column(Storage:="_Weight", DbType:="Int")> _
    Public Property Weight() As Nullable(Of Integer)
        Get
            Return Me._Weight
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If Me._Weight.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._Weight = value
                Me.SendPropertyChanged("Weight")
            End If
        End Set
    End Property

    Private _Weight As Nullable(Of Integer)

    <Column(Storage:="_EyeColor", DbType:="VarChar(10)")> _
    Public Property EyeColor() As String
        Get
            Return Me._EyeColor
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._EyeColor, value) = False) Then
                Me.SendPropertyChanging()
                Me._EyeColor = value
                Me.SendPropertyChanged("EyeColor")
            End If
        End Set
    End Property

    Private _EyeColor As String

    <Column(Storage:="_HairColor", DbType:="VarChar(10)")> _
    Public Property HairColor() As String
        Get
            Return Me._HairColor
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._HairColor, value) = False) Then
                Me.SendPropertyChanging()
                Me._HairColor = value
                Me.SendPropertyChanged("HairColor")
            End If
        End Set
    End Property

    Private _HairColor As String

    ''' <summary>
    ''' Key that the Document, InstrumentTypeId and InstrumentName lookups use to find related rows.
    ''' </summary>
    <Column(Storage:="_DocID", DbType:="Int")> _
    Public Property DocID() As Nullable(Of Integer)
        Get
            Return Me._DocID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Changing DocID raises the usual events but does not clear _document,
            ' _instrumentTypeId or _instrumentName, so values already read stay tied to the
            ' previous document.
            If Me._DocID.Equals(value) = False Then
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    Private _DocID As Nullable(Of Integer)


    ''' <summary>
    ''' Raised before a mapped property changes, always with the shared empty-name args.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the backing delegate VB generates for the PropertyChanging event;
    ''' it is Nothing while no handler is attached, and then nothing is raised.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raised after the field is written and carries the property's name, so, unlike
    ''' PropertyChanging, listeners know which property changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
