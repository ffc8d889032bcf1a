#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports statements"

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

#End Region

'Project : BrateNo
'Purpose : MarriageParties table mapping to the classes and properties

Namespace BrateNo
    <Table(Name:="dbo.MarriageParties")>
    Public Class MarriageParty
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Variables and Properties"

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _PartyID As Integer

        Private _LicenseID As System.Nullable(Of Integer)

        Private _Type As Integer

        Private _FirstName As String

        Private _MiddleName As String

        Private _LastName As String

        Private _MaidenName As String

        Private _SSN As String

        Private _Street As String

        Private _City As String

        Private _State As System.Nullable(Of Integer)

        Private _Zip As String

        Private _POB As System.Nullable(Of Integer)

        Private _DOB As System.Nullable(Of Date)

        Private _MarriageCount As System.Nullable(Of Integer)

        Private _DateEnded As System.Nullable(Of Date)

        Private _Education As System.Nullable(Of Integer)

        Private _College As System.Nullable(Of Integer)

        Private _PrevEndReasonID As System.Nullable(Of Integer)

        Private _RaceID As System.Nullable(Of Integer)

        Private _ProofTypeID As System.Nullable(Of Integer)

        Private _Birthplace As String

        Private _CourtType As String

        Private _PrevMarriageLocation As String

        Private _County As String

        Private _ProofDescription As String

        Private _BirthName As String

        Private _InCityLimits As System.Nullable(Of Boolean)

        Private _AlternateStreet As String

        Private _AlternateCity As String

        Private _AlternateState As System.Nullable(Of Integer)

        Private _AlternateZip As String

        Private _AltInCityLimits As System.Nullable(Of Boolean)

        Private _AlternateCounty As String

        Private _AltFirstName As String

        Private _AltMiddleName As String

        Private _AltLastName As String

        Private _PrevFirstName As String

        Private _PrevMiddleName As String

        Private _PrevLastName As String

        Private _HasFelonyConviction As Boolean

        Private _FelonyLocation As String

        Private _ApproximateEndDate As String

        Private _BirthCity As String

        Private _BirthCounty As String

        Private _TelephoneNumber As String

        Private _EmailAddress As String

        Private _DivorcedLast30 As System.Nullable(Of Boolean)

        Private _EitherMarried As System.Nullable(Of Boolean)

        Private _DelinquentSupport As System.Nullable(Of Boolean)

        Private _RelatedToApplicant As System.Nullable(Of Boolean)

        Private _ProofAge As System.Nullable(Of Integer)

        Private _Suffix As String

        Private _PreviousPartner As String

        Private _IsFirstMarriage As Boolean


#End Region

#Region "Public properties"

        'Primary Key column PartyID
        <Column(Storage:="_PartyID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property PartyID() As Integer
            Get
                Return _PartyID
            End Get
            Set(ByVal value As Integer)
                If ((_PartyID = value) <> True) Then
                    Me.SendPropertyChanging()
                    _PartyID = value
                    Me.SendPropertyChanged("PartyID")
                End If
            End Set
        End Property

        'This is Foreign key column LicenseID in License table
        <Column(Storage:="_LicenseID", DbType:="Int")>
        Public Property LicenseID() As System.Nullable(Of Integer)
            Get
                Return _LicenseID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_LicenseID.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _LicenseID = value
                    Me.SendPropertyChanged("LicenseID")
                End If
            End Set
        End Property

        'Petitioner or Certificate Copy Requester
        <Column(Storage:="_Type", DbType:="Int NOT NULL")>
        Public Property Type() As Integer
            Get
                Return _Type
            End Get
            Set(ByVal value As Integer)
                If ((_Type = value) <> True) Then
                    Me.SendPropertyChanging()
                    _Type = value
                    Me.SendPropertyChanged("Type")
                End If
            End Set
        End Property

        'This holds the firstname
        <Column(Storage:="_FirstName", DbType:="VarChar(250)")>
        Public Property FirstName() As String
            Get
                Return _FirstName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_FirstName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _FirstName = value
                    Me.SendPropertyChanged("FirstName")
                End If
            End Set
        End Property

        'This holds the Middle Name column with maxlength 150
        <Column(Storage:="_MiddleName", DbType:="VarChar(150)")>
        Public Property MiddleName() As String
            Get
                Return _MiddleName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_MiddleName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _MiddleName = value
                    Me.SendPropertyChanged("MiddleName")
                End If
            End Set
        End Property

        'This holds the last name
        <Column(Storage:="_LastName", DbType:="VarChar(250)")>
        Public Property LastName() As String
            Get
                Return _LastName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_LastName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _LastName = value
                    Me.SendPropertyChanged("LastName")
                End If
            End Set
        End Property

        'This holds the maiden name
        <Column(Storage:="_MaidenName", DbType:="VarChar(250)")>
        Public Property MaidenName() As String
            Get
                Return _MaidenName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_MaidenName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _MaidenName = value
                    Me.SendPropertyChanged("MaidenName")
                End If
            End Set
        End Property

        'This holds the SSN number
        <Column(Storage:="_SSN", DbType:="VarChar(50)")>
        Public Property SSN() As String
            Get
                Return _SSN
            End Get
            Set(ByVal value As String)
                If (String.Equals(_SSN, value) <> True) Then
                    Me.SendPropertyChanging()
                    _SSN = value
                    Me.SendPropertyChanged("SSN")
                End If
            End Set
        End Property

        'This holds street address
        <Column(Storage:="_Street", DbType:="VarChar(150)")>
        Public Property Street() As String
            Get
                Return _Street
            End Get
            Set(ByVal value As String)
                If (String.Equals(_Street, value) <> True) Then
                    Me.SendPropertyChanging()
                    _Street = value
                    Me.SendPropertyChanged("Street")
                End If
            End Set
        End Property

        'This holds the city
        <Column(Storage:="_City", DbType:="VarChar(150)")>
        Public Property City() As String
            Get
                Return _City
            End Get
            Set(ByVal value As String)
                If (String.Equals(_City, value) <> True) Then
                    Me.SendPropertyChanging()
                    _City = value
                    Me.SendPropertyChanged("City")
                End If
            End Set
        End Property

        'This holds the state
        <Column(Storage:="_State", DbType:="Int")>
        Public Property State() As System.Nullable(Of Integer)
            Get
                Return _State
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_State.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _State = value
                    Me.SendPropertyChanged("State")
                End If
            End Set
        End Property

        'This holds the zip code
        <Column(Storage:="_Zip", DbType:="VarChar(50)")>
        Public Property Zip() As String
            Get
                Return _Zip
            End Get
            Set(ByVal value As String)
                If (String.Equals(_Zip, value) <> True) Then
                    Me.SendPropertyChanging()
                    _Zip = value
                    Me.SendPropertyChanged("Zip")
                End If
            End Set
        End Property

        'Holds the foreign key of places table
        <Column(Storage:="_POB", DbType:="Int")>
        Public Property POB() As System.Nullable(Of Integer)
            Get
                Return _POB
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_POB.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _POB = value
                    Me.SendPropertyChanged("POB")
                End If
            End Set
        End Property

        'This holds the date of birth
        <Column(Storage:="_DOB", DbType:="DateTime")>
        Public Property DOB() As System.Nullable(Of Date)
            Get
                Return _DOB
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                If (_DOB.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _DOB = value
                    Me.SendPropertyChanged("DOB")
                End If
            End Set
        End Property

        'Number of times previously married
        <Column(Storage:="_MarriageCount", DbType:="Int")>
        Public Property MarriageCount() As System.Nullable(Of Integer)
            Get
                Return _MarriageCount
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_MarriageCount.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _MarriageCount = value
                    Me.SendPropertyChanged("MarriageCount")
                End If
            End Set
        End Property

        'Date ended or divorced
        <Column(Storage:="_DateEnded", DbType:="DateTime")>
        Public Property DateEnded() As System.Nullable(Of Date)
            Get
                Return _DateEnded
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                If (_DateEnded.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _DateEnded = value
                    Me.SendPropertyChanged("DateEnded")
                End If
            End Set
        End Property

        ' Level of education
        <Column(Storage:="_Education", DbType:="Int")>
        Public Property Education() As System.Nullable(Of Integer)
            Get
                Return _Education
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_Education.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _Education = value
                    Me.SendPropertyChanged("Education")
                End If
            End Set
        End Property

        ' To know Whether you are college graduate or not
        <Column(Storage:="_College", DbType:="Int")>
        Public Property College() As System.Nullable(Of Integer)
            Get
                Return _College
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_College.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _College = value
                    Me.SendPropertyChanged("College")
                End If
            End Set
        End Property

        'Previous End Reason 
        <Column(Storage:="_PrevEndReasonID", DbType:="Int")>
        Public Property PrevEndReasonID() As System.Nullable(Of Integer)
            Get
                Return _PrevEndReasonID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_PrevEndReasonID.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _PrevEndReasonID = value
                    Me.SendPropertyChanged("PrevEndReasonID")
                End If
            End Set
        End Property

        'Race
        <Column(Storage:="_RaceID", DbType:="Int")>
        Public Property RaceID() As System.Nullable(Of Integer)
            Get
                Return _RaceID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_RaceID.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _RaceID = value
                    Me.SendPropertyChanged("RaceID")
                End If
            End Set
        End Property

        'Proof type selected for the party
        <Column(Storage:="_ProofTypeID", DbType:="Int")>
        Public Property ProofTypeID() As System.Nullable(Of Integer)
            Get
                Return _ProofTypeID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_ProofTypeID.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _ProofTypeID = value
                    Me.SendPropertyChanged("ProofTypeID")
                End If
            End Set
        End Property

        'This holds country of birth
        <Column(Storage:="_Birthplace", DbType:="VarChar(150)")>
        Public Property Birthplace() As String
            Get
                Return _Birthplace
            End Get
            Set(ByVal value As String)
                If (String.Equals(_Birthplace, value) <> True) Then
                    Me.SendPropertyChanging()
                    _Birthplace = value
                    Me.SendPropertyChanged("Birthplace")
                End If
            End Set
        End Property

        'This holds the type of court
        <Column(Storage:="_CourtType", DbType:="VarChar(50)")>
        Public Property CourtType() As String
            Get
                Return _CourtType
            End Get
            Set(ByVal value As String)
                If (String.Equals(_CourtType, value) <> True) Then
                    Me.SendPropertyChanging()
                    _CourtType = value
                    Me.SendPropertyChanged("CourtType")
                End If
            End Set
        End Property

        'This holds the location of the previous marriage
        <Column(Storage:="_PrevMarriageLocation", DbType:="VarChar(150)")>
        Public Property PrevMarriageLocation() As String
            Get
                Return _PrevMarriageLocation
            End Get
            Set(ByVal value As String)
                If (String.Equals(_PrevMarriageLocation, value) <> True) Then
                    Me.SendPropertyChanging()
                    _PrevMarriageLocation = value
                    Me.SendPropertyChanged("PrevMarriageLocation")
                End If
            End Set
        End Property
        ' Holds the county
        <Column(Storage:="_County", DbType:="VarChar(100)")>
        Public Property County() As String
            Get
                Return _County
            End Get
            Set(ByVal value As String)
                If (String.Equals(_County, value) <> True) Then
                    Me.SendPropertyChanging()
                    _County = value
                    Me.SendPropertyChanged("County")
                End If
            End Set
        End Property

        'This holds proof of status
        <Column(Storage:="_ProofDescription", DbType:="VarChar(250)")>
        Public Property ProofDescription() As String
            Get
                Return _ProofDescription
            End Get
            Set(ByVal value As String)
                If (String.Equals(_ProofDescription, value) <> True) Then
                    Me.SendPropertyChanging()
                    _ProofDescription = value
                    Me.SendPropertyChanged("ProofDescription")
                End If
            End Set
        End Property

        'This holds the birth name column
        <Column(Storage:="_BirthName", DbType:="VarChar(50)")>
        Public Property BirthName() As String
            Get
                Return _BirthName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_BirthName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _BirthName = value
                    Me.SendPropertyChanged("BirthName")
                End If
            End Set
        End Property

        'This holds the InCityLimits column
        <Column(Storage:="_InCityLimits", DbType:="Bit")>
        Public Property InCityLimits() As System.Nullable(Of Boolean)
            Get
                Return _InCityLimits
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_InCityLimits.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _InCityLimits = value
                    Me.SendPropertyChanged("InCityLimits")
                End If
            End Set
        End Property

        'This holds Alternate street address
        <Column(Storage:="_AlternateStreet", DbType:="VarChar(150)")>
        Public Property AlternateStreet() As String
            Get
                Return _AlternateStreet
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AlternateStreet, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AlternateStreet = value
                    Me.SendPropertyChanged("AlternateStreet")
                End If
            End Set
        End Property

        'This holds Alternate city 
        <Column(Storage:="_AlternateCity", DbType:="VarChar(150)")>
        Public Property AlternateCity() As String
            Get
                Return _AlternateCity
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AlternateCity, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AlternateCity = value
                    Me.SendPropertyChanged("AlternateCity")
                End If
            End Set
        End Property

        'This holds Alternate state
        <Column(Storage:="_AlternateState", DbType:="Int")>
        Public Property AlternateState() As System.Nullable(Of Integer)
            Get
                Return _AlternateState
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_AlternateState.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _AlternateState = value
                    Me.SendPropertyChanged("AlternateState")
                End If
            End Set
        End Property

        'This holds Alternate zip 
        <Column(Storage:="_AlternateZip", DbType:="VarChar(50)")>
        Public Property AlternateZip() As String
            Get
                Return _AlternateZip
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AlternateZip, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AlternateZip = value
                    Me.SendPropertyChanged("AlternateZip")
                End If
            End Set
        End Property

        'This holds AltInCityLimits column
        <Column(Storage:="_AltInCityLimits", DbType:="Bit")>
        Public Property AltInCityLimits() As System.Nullable(Of Boolean)
            Get
                Return _AltInCityLimits
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_AltInCityLimits.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _AltInCityLimits = value
                    Me.SendPropertyChanged("AltInCityLimits")
                End If
            End Set
        End Property

        'This holds the alternate county column
        <Column(Storage:="_AlternateCounty", DbType:="VarChar(150)")>
        Public Property AlternateCounty() As String
            Get
                Return _AlternateCounty
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AlternateCounty, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AlternateCounty = value
                    Me.SendPropertyChanged("AlternateCounty")
                End If
            End Set
        End Property
        'This holds the alternate firstname column
        <Column(Storage:="_AltFirstName", DbType:="VarChar(250)")>
        Public Property AltFirstName() As String
            Get
                Return _AltFirstName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AltFirstName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AltFirstName = value
                    Me.SendPropertyChanged("AltFirstName")
                End If
            End Set
        End Property

        'This holds the Alternate Middle Name column
        <Column(Storage:="_AltMiddleName", DbType:="VarChar(150)")>
        Public Property AltMiddleName() As String
            Get
                Return _AltMiddleName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AltMiddleName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AltMiddleName = value
                    Me.SendPropertyChanged("AltMiddleName")
                End If
            End Set
        End Property

        <Column(Storage:="_AltLastName", DbType:="VarChar(150)")>
        Public Property AltLastName() As String
            Get
                Return _AltLastName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_AltLastName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _AltLastName = value
                    Me.SendPropertyChanged("AltLastName")
                End If
            End Set
        End Property

        <Column(Storage:="_PrevFirstName", DbType:="VarChar(250)")>
        Public Property PrevFirstName() As String
            Get
                Return _PrevFirstName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_PrevFirstName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _PrevFirstName = value
                    Me.SendPropertyChanged("PrevFirstName")
                End If
            End Set
        End Property

        'This holds the Previous Middle Name column
        <Column(Storage:="_PrevMiddleName", DbType:="VarChar(150)")>
        Public Property PrevMiddleName() As String
            Get
                Return _PrevMiddleName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_PrevMiddleName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _PrevMiddleName = value
                    Me.SendPropertyChanged("PrevMiddleName")
                End If
            End Set
        End Property

        <Column(Storage:="_PrevLastName", DbType:="VarChar(250)")>
        Public Property PrevLastName() As String
            Get
                Return _PrevLastName
            End Get
            Set(ByVal value As String)
                If (String.Equals(_PrevLastName, value) <> True) Then
                    Me.SendPropertyChanging()
                    _PrevLastName = value
                    Me.SendPropertyChanged("PrevLastName")
                End If
            End Set
        End Property

        ' Felony Conviction
        <Column(Storage:="_HasFelonyConviction", DbType:="Bit NOT NULL")>
        Public Property HasFelonyConviction() As Boolean
            Get
                Return _HasFelonyConviction
            End Get
            Set(ByVal value As Boolean)
                If ((_HasFelonyConviction = value) <> True) Then
                    Me.SendPropertyChanging()
                    _HasFelonyConviction = value
                    Me.SendPropertyChanged("HasFelonyConviction")
                End If
            End Set
        End Property
        'This holds the felony location column
        <Column(Storage:="_FelonyLocation", DbType:="VarChar(250)")>
        Public Property FelonyLocation() As String
            Get
                Return _FelonyLocation
            End Get
            Set(ByVal value As String)
                If (String.Equals(_FelonyLocation, value) <> True) Then
                    Me.SendPropertyChanging()
                    _FelonyLocation = value
                    Me.SendPropertyChanged("FelonyLocation")
                End If
            End Set
        End Property

        ' This is estimated divorce date when we don't know what the
        ' actual divorce date is in a given aplication
        <Column(Storage:="_ApproximateEndDate", DbType:="VarChar(50)")>
        Public Property ApproximateEndDate() As String
            Get
                Return _ApproximateEndDate
            End Get
            Set(ByVal value As String)
                If (String.Equals(_ApproximateEndDate, value) <> True) Then
                    Me.SendPropertyChanging()
                    _ApproximateEndDate = value
                    Me.SendPropertyChanged("ApproximateEndDate")
                End If
            End Set
        End Property
        ' This Column is added to store the BirthCity
        <Column(Storage:="_BirthCity", DbType:="VarChar(150)")>
        Public Property BirthCity() As String
            Get
                Return _BirthCity
            End Get
            Set(ByVal value As String)
                If (String.Equals(_BirthCity, value) <> True) Then
                    Me.SendPropertyChanging()
                    _BirthCity = value
                    Me.SendPropertyChanged("BirthCity")
                End If
            End Set
        End Property

        ' This Column is added to store the BirthCounty
        <Column(Storage:="_BirthCounty", DbType:="VarChar(150)")>
        Public Property BirthCounty() As String
            Get
                Return _BirthCounty
            End Get
            Set(ByVal value As String)
                If (String.Equals(_BirthCounty, value) <> True) Then
                    Me.SendPropertyChanging()
                    _BirthCounty = value
                    Me.SendPropertyChanged("BirthCounty")
                End If
            End Set
        End Property
        ' It represents TelephoneNumber
        <Column(Storage:="_TelephoneNumber", DbType:="VarChar(20)")>
        Public Property TelephoneNumber() As String
            Get
                Return _TelephoneNumber
            End Get
            Set(ByVal value As String)
                If (String.Equals(_TelephoneNumber, value) <> True) Then
                    Me.SendPropertyChanging()
                    _TelephoneNumber = value
                    Me.SendPropertyChanged("TelephoneNumber")
                End If
            End Set
        End Property
        ' It represents EmailAddress
        <Column(Storage:="_EmailAddress", DbType:="VarChar(100)")>
        Public Property EmailAddress() As String
            Get
                Return _EmailAddress
            End Get
            Set(ByVal value As String)
                If (String.Equals(_EmailAddress, value) <> True) Then
                    Me.SendPropertyChanging()
                    _EmailAddress = value
                    Me.SendPropertyChanged("EmailAddress")
                End If
            End Set
        End Property

        <Column(Storage:="_DivorcedLast30", DbType:="Bit")>
        Public Property DivorcedLast30() As System.Nullable(Of Boolean)
            Get
                Return _DivorcedLast30
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_DivorcedLast30.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _DivorcedLast30 = value
                    Me.SendPropertyChanged("DivorcedLast30")
                End If
            End Set
        End Property

        <Column(Storage:="_EitherMarried", DbType:="Bit")>
        Public Property EitherMarried() As System.Nullable(Of Boolean)
            Get
                Return _EitherMarried
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_EitherMarried.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _EitherMarried = value
                    Me.SendPropertyChanged("EitherMarried")
                End If
            End Set
        End Property

        <Column(Storage:="_DelinquentSupport", DbType:="Bit")>
        Public Property DelinquentSupport() As System.Nullable(Of Boolean)
            Get
                Return _DelinquentSupport
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_DelinquentSupport.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _DelinquentSupport = value
                    Me.SendPropertyChanged("DelinquentSupport")
                End If
            End Set
        End Property

        <Column(Storage:="_RelatedToApplicant", DbType:="Bit")>
        Public Property RelatedToApplicant() As System.Nullable(Of Boolean)
            Get
                Return _RelatedToApplicant
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                If (_RelatedToApplicant.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _RelatedToApplicant = value
                    Me.SendPropertyChanged("RelatedToApplicant")
                End If
            End Set
        End Property

        'Proof age selected for the party
        <Column(Storage:="_ProofAge", DbType:="Int")>
        Public Property ProofAge() As System.Nullable(Of Integer)
            Get
                Return _ProofAge
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (_ProofAge.Equals(value) <> True) Then
                    Me.SendPropertyChanging()
                    _ProofAge = value
                    Me.SendPropertyChanged("ProofAge")
                End If
            End Set
        End Property

        'This is the Suffix column for Primary and Secondary Party
        <Column(Storage:="_Suffix", DbType:="VarChar(25)")>
        Public Property Suffix() As String
            Get
                Return _Suffix
            End Get
            Set(ByVal value As String)
                If (String.Equals(_Suffix, value) <> True) Then
                    Me.SendPropertyChanging()
                    _Suffix = value
                    Me.SendPropertyChanged("Suffix")
                End If
            End Set
        End Property
        ' This will hold the spouse name of the party
        <Column(Storage:="_PreviousPartner", DbType:="VarChar(250)")> _
        Public Property PreviousPartner() As String
            Get
                Return _PreviousPartner
            End Get
            Set(ByVal value As String)
                If (String.Equals(_PreviousPartner, value) <> True) Then
                    Me.SendPropertyChanging()
                    _PreviousPartner = value
                    Me.SendPropertyChanged("PreviousPartner")
                End If
            End Set
        End Property

        ' First marriage
        <Column(Storage:="_IsFirstMarriage", DbType:="Bit")>
        Public Property IsFirstMarriage() As Boolean
            Get
                Return _IsFirstMarriage
            End Get
            Set(ByVal value As Boolean)
                If ((_IsFirstMarriage = value) <> True) Then
                    Me.SendPropertyChanging()
                    _IsFirstMarriage = value
                    Me.SendPropertyChanged("IsFirstMarriage")
                End If
            End Set
        End Property

#End Region

#Region "Property Changes"

        ''' <summary>
        ''' Event for the property changing members
        ''' </summary>
        ''' <remarks></remarks>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        ''' <summary>
        ''' Event for the property changed memebrs
        ''' </summary>
        ''' <remarks></remarks>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Method that would be raised when the property is changing
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overridable Sub SendPropertyChanging()
            If (Not PropertyChangingEvent Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Method that would be raised when the property is changed
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

#End Region

    End Class
End Namespace
