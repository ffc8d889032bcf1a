' Maps rows of the dbo.Titles table to Title objects for LINQ to SQL, with one private field per
' column and one public property that the Column attribute ties to that field through Storage.
' When a data context loads a row, it writes column values straight into those fields, so loading
' runs no setter and raises no event. Code that assigns a property goes through the setter
' instead. The setter compares the new value with the stored one and, on a real change, calls
' SendPropertyChanging, writes the field, then calls SendPropertyChanged with the property's name.
' Those two events are how a tracking data context and any bound listener learn of edits, and the
' ID key is filled in by the database when a new row is inserted.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo
''' <summary>
''' The Table attribute binds the class to dbo.Titles, and LINQ to SQL uses that schema-qualified
''' name in the statements it builds for loading, inserting, updating and deleting. The name must
''' match the database object exactly, or those statements fail at run time.
''' </summary>
<Global.System.Data.Linq.Mapping.Table(Name:="dbo.Titles")>  _
Public Class Title
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared args object is passed with every PropertyChanging event this class raises,
	''' on any instance, so no allocation happens per edit. Because its property name is
	''' String.Empty, a handler learns that something on the sender is about to change but not which
	''' member.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Holds the identity key. On a freshly constructed object it is 0, the Integer default, until
	''' an insert runs and AutoSync.OnInsert copies the database-generated value back.
	''' </summary>
	Private _ID As Integer
	
	Private _Number As String
	
	''' <summary>
	''' Nullable(Of Char) so that a NULL in the Char(1) column comes back as Nothing rather than as
	''' some character value.
	''' </summary>
	Private _TypeCode As System.Nullable(Of Char)
	
	''' <summary>
	''' DateTime columns map to Nullable(Of Date). Nothing stands for a NULL column and is distinct
	''' from every real date, including Date.MinValue.
	''' </summary>
	Private _IssueDate As System.Nullable(Of Date)
	
	Private _Color1 As String
	
	Private _Color2 As String
	
	Private _Make1 As String
	
	Private _Make2 As String
	
	Private _Year As System.Nullable(Of Integer)
	
	Private _Body As String
	
	Private _Model As String
	
	Private _VIN As String
	
	''' <summary>
	''' Bit columns map to Nullable(Of Boolean), so this flag has three states: Nothing for NULL,
	''' True and False.
	''' </summary>
	Private _IsNew As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Money columns map to Nullable(Of Decimal). Nothing means NULL, which is a different value
	''' from 0D for both the setter's comparison and the database.
	''' </summary>
	Private _FactoryPrice As System.Nullable(Of Decimal)
	
	Private _PurchaseDate As System.Nullable(Of Date)
	
	Private _State As String
	
	Private _Country As String
	
	Private _OwnerName As String
	
	Private _OwnerName2 As String
	
	Private _OwnerAddress1 As String
	
	Private _OwnerAddress2 As String
	
	Private _OwnerCity As String
	
	Private _OwnerState As String
	
	Private _OwnerZip As String
	
	Private _SellerName As String
	
	Private _SellerAddress1 As String
	
	Private _SellerAddress2 As String
	
	Private _SellerCity As String
	
	Private _SellerState As String
	
	Private _SellerZip As String
	
	Private _PriorTitleNumber As String
	
	Private _OdometerRead As System.Nullable(Of Integer)
	
	Private _OdometerFlag As String
	
	Private _DamageDisclose As System.Nullable(Of Boolean)
	
	Private _SalesTaxNumber As String
	
	''' <summary>
	''' Stored as Nullable(Of Decimal) like FactoryPrice. A Fee of Nothing and a Fee of 0 are
	''' distinct values here and in the table.
	''' </summary>
	Private _Fee As System.Nullable(Of Decimal)
	
	Private _Branded As String
	
	Private _VinInspect As System.Nullable(Of Boolean)
	
	Private _JTWROS As System.Nullable(Of Boolean)
	
	Private _Notes1 As String
	
	Private _Notes2 As String
	
	Private _Notes3 As String
	
	Private _Released As System.Nullable(Of Boolean)
	
	Private _ReleasedDateTime As System.Nullable(Of Date)
	
	Private _Weight As System.Nullable(Of Integer)
	
	Private _Cancelled As System.Nullable(Of Boolean)
	
	Private _CancelledDateTime As System.Nullable(Of Date)
	
	Private _CancelledDescription As String
	
	Private _EnteredDateTime As System.Nullable(Of Date)
	
	Private _Paid As System.Nullable(Of Boolean)
	
	Private _PaidDateTime As System.Nullable(Of Date)
	
	Private _PaidBy As System.Nullable(Of Integer)
	
	Private _RefundFlag As String
	
	''' <summary>
	''' Plain integer column with no Association attribute in this class, so LINQ to SQL loads only
	''' the number and no related object; any link to another table must be made in queries.
	''' </summary>
	Private _ReceiptID As System.Nullable(Of Integer)
	
	Private _DuplicateNumber As String
	
	Private _InLieuOfNumber As String
	
	Private _Trust1 As String
	
	Private _Trust2 As String
	
	Private _Trust3 As String
	
	Private _Trust4 As String
	
	Private _BrandAlpha As String
	
	Private _BrandCode As System.Nullable(Of Integer)
	
	Private _Comments1 As String
	
	Private _Comments2 As String
	
	Private _Comments3 As String
	
	Private _GUIComments As String
	
	Private _DocID As System.Nullable(Of Integer)
	
	Private _ReturnToName As String
	
	Private _ReturnToAddress1 As String
	
	Private _ReturnToAddress2 As String
	
	Private _ReturnToAddress3 As String
	
	Private _ReturnToCity As String
	
	Private _ReturnToState As String
	
	Private _ReturnToZip As String
	
	Private _ReturnToPhone As String
	
	Private _ReturnedByMail As System.Nullable(Of Boolean)
	
	Private _ReturnedInPerson As System.Nullable(Of Boolean)
	
	Private _VesselType As String
	
	Private _HullType As String
	
	Private _PropType As String
	
	Private _EngineType As String
	
	Private _PhoneNumber As String
	
	Private _NoCharge As System.Nullable(Of Boolean)
	
	Private _ReturnDate As System.Nullable(Of Date)
	
	Private _IssuedBy As System.Nullable(Of Integer)
	
	Private _SellerCustomerId As System.Nullable(Of Integer)
	
	Private _ReturnToCustomerId As System.Nullable(Of Integer)
	
	Private _SellerName2 As String
	
	Private _InspectionType As String
	
	Private _Surrendered As System.Nullable(Of Boolean)
	
	Private _SurrenderDateTime As System.Nullable(Of Date)
	
	Private _SurrenderReason As String
	
	''' <summary>
	''' Nothing in this class writes this field on its own; it changes only through its property or
	''' when a row is loaded.
	''' </summary>
	Private _LastModDateTime As System.Nullable(Of Date)

    ''' <summary>
    ''' Assigning the field directly rather than through VinInspect raises no events, so a new
    ''' object is not reported as changed. LINQ to SQL also runs this constructor when it
    ''' materializes a loaded row, but it then writes the column value into _VinInspect through
    ''' Storage, so a NULL in the row replaces this False with Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Not VIN-inspected until said so: the form's inspection box (null shown as "0") starts unticked.
        _VinInspect = False
    End Sub

	''' <summary>
	''' IsDbGenerated leaves ID out of the INSERT, and AutoSync.OnInsert reads the identity value
	''' back once the insert completes. IsPrimaryKey makes ID the value LINQ to SQL uses to find the
	''' row for updates and deletes, and to match loaded rows to objects it already tracks.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			' Plain Integer comparison: setting 5 over 5 does nothing, while changing 0 to 7
			' raises PropertyChanging, stores 7 and raises PropertyChanged for "ID".
			If ((Me._ID = value)  _
						= false) Then
				' PropertyChanging is raised before the field is written, so a listener such as a
				' tracking data context can still read the old value at that point.
				Me.SendPropertyChanging
				Me._ID = value
				' Listeners match on this string literal. If the property is renamed and this text
				' is not, handlers keep receiving the old name.
				Me.SendPropertyChanged("ID")
			End If
		End Set
    End Property


    ''' <summary>
    ''' VarChar(20) describes the column; the setter does not check length. A 25-character string is
    ''' accepted here, and any limit applies only when the value reaches the database.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Number", DbType:="VarChar(20)")>
    Public Property Number() As String
        Get
            ' Returns the field as stored: for a loaded row, exactly what the data context wrote
            ' through Storage, with no trimming or conversion.
            Return Me._Number
        End Get
        Set
            ' The two-argument String.Equals is an ordinal, case-sensitive comparison that accepts
            ' Nothing on either side. So "ab12" replacing "AB12" counts as a change, and so does
            ' assigning "" over Nothing, because Nothing and the empty string are not equal.
            If (String.Equals(Me._Number, value) = false) Then
                Me.SendPropertyChanging()
                Me._Number = value
                Me.SendPropertyChanged("Number")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(1) maps to a single nullable Char: "A"c fits the column exactly, and Nothing stores
    ''' NULL.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TypeCode", DbType:="Char(1)")>
    Public Property TypeCode() As System.Nullable(Of Char)
        Get
            Return Me._TypeCode
        End Get
        Set
            ' Nullable.Equals treats two Nothing values as equal and a value as unequal to
            ' Nothing. Setting Nothing over Nothing is silent, while setting "A"c over Nothing
            ' raises both events.
            If (Me._TypeCode.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._TypeCode = value
                Me.SendPropertyChanged("TypeCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The SQL DateTime type keeps time only to about one three-hundredth of a second. A Date with
    ''' finer ticks set here can therefore read back slightly different after a save and reload.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IssueDate", DbType:="DateTime")>
    Public Property IssueDate() As System.Nullable(Of Date)
        Get
            Return Me._IssueDate
        End Get
        Set
            ' Date equality compares ticks and ignores Kind. Replacing a Local value with one
            ' holding the same ticks but marked Utc raises no events, and the field keeps its old
            ' Kind.
            If (Me._IssueDate.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._IssueDate = value
                Me.SendPropertyChanged("IssueDate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Color1", DbType:="VarChar(5)")>
    Public Property Color1() As String
        Get
            Return Me._Color1
        End Get
        Set
            ' An exact comparison, so trailing spaces count: "RED" and "RED " differ here and
            ' raise both events, even though SQL Server treats them as equal in comparisons.
            If (String.Equals(Me._Color1, value) = false) Then
                Me.SendPropertyChanging()
                Me._Color1 = value
                Me.SendPropertyChanged("Color1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Color2", DbType:="VarChar(5)")>
    Public Property Color2() As String
        Get
            Return Me._Color2
        End Get
        Set
            If (String.Equals(Me._Color2, value) = false) Then
                Me.SendPropertyChanging()
                Me._Color2 = value
                Me.SendPropertyChanged("Color2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Make1", DbType:="VarChar(6)")>
    Public Property Make1() As String
        Get
            Return Me._Make1
        End Get
        Set
            ' Like the other string setters, this stores the text as given, with no upper-casing
            ' or trimming, so case-only edits are reported as changes.
            If (String.Equals(Me._Make1, value) = false) Then
                Me.SendPropertyChanging()
                Me._Make1 = value
                Me.SendPropertyChanged("Make1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Make2", DbType:="VarChar(6)")>
    Public Property Make2() As String
        Get
            Return Me._Make2
        End Get
        Set
            If (String.Equals(Me._Make2, value) = false) Then
                Me.SendPropertyChanging()
                Me._Make2 = value
                Me.SendPropertyChanged("Make2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int column with no range check in this class; a Year of 0 or 99999 is stored as given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Year", DbType:="Int")>
    Public Property Year() As System.Nullable(Of Integer)
        Get
            Return Me._Year
        End Get
        Set
            ' Compares by value, so 2019 over 2019 is silent. Nothing over 0 is a change, because
            ' a Nullable with no value is not equal to zero.
            If (Me._Year.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Year = value
                Me.SendPropertyChanged("Year")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Body", DbType:="VarChar(6)")>
    Public Property Body() As String
        Get
            Return Me._Body
        End Get
        Set
            If (String.Equals(Me._Body, value) = false) Then
                Me.SendPropertyChanging()
                Me._Body = value
                Me.SendPropertyChanged("Body")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Model", DbType:="VarChar(5)")>
    Public Property Model() As String
        Get
            Return Me._Model
        End Get
        Set
            If (String.Equals(Me._Model, value) = false) Then
                Me.SendPropertyChanging()
                Me._Model = value
                Me.SendPropertyChanged("Model")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The VIN is kept exactly as assigned. "1abc" and "1ABC" are different values here, and a
    ''' value longer than 25 characters is not refused by this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VIN", DbType:="VarChar(25)")>
    Public Property VIN() As String
        Get
            Return Me._VIN
        End Get
        Set
            If (String.Equals(Me._VIN, value) = false) Then
                Me.SendPropertyChanging()
                Me._VIN = value
                Me.SendPropertyChanged("VIN")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsNew", DbType:="Bit")>
    Public Property IsNew() As System.Nullable(Of Boolean)
        Get
            Return Me._IsNew
        End Get
        Set
            ' Because IsNew is three-state, VB's If treats a Nothing value as false. A caller
            ' writing If t.IsNew Then cannot tell a NULL column from False and must test HasValue
            ' if that matters.
            If (Me._IsNew.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._IsNew = value
                Me.SendPropertyChanged("IsNew")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FactoryPrice", DbType:="Money")>
    Public Property FactoryPrice() As System.Nullable(Of Decimal)
        Get
            Return Me._FactoryPrice
        End Get
        Set
            ' Decimal equality is numeric. Setting 100.00 over 100.0 raises no events, and the
            ' field keeps the old scale, so ToString still gives "100.0".
            If (Me._FactoryPrice.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._FactoryPrice = value
                Me.SendPropertyChanged("FactoryPrice")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set independently of IssueDate; the class does not compare the two dates or order them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PurchaseDate", DbType:="DateTime")>
    Public Property PurchaseDate() As System.Nullable(Of Date)
        Get
            Return Me._PurchaseDate
        End Get
        Set
            If (Me._PurchaseDate.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._PurchaseDate = value
                Me.SendPropertyChanged("PurchaseDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A VarChar(2) column, so a two-letter code fits; the setter itself would accept "TEX" and
    ''' leave the length problem to the database.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="VarChar(2)")>
    Public Property State() As String
        Get
            Return Me._State
        End Get
        Set
            If (String.Equals(Me._State, value) = false) Then
                Me.SendPropertyChanging()
                Me._State = value
                Me.SendPropertyChanged("State")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Country", DbType:="VarChar(8)")>
    Public Property Country() As String
        Get
            Return Me._Country
        End Get
        Set
            If (String.Equals(Me._Country, value) = false) Then
                Me.SendPropertyChanging()
                Me._Country = value
                Me.SendPropertyChanged("Country")
            End If
        End Set
    End Property

    ''' <summary>
    ''' First of the owner name and address columns, each VarChar(40) except city, state and zip.
    ''' The setters do not tie them together, so changing OwnerName leaves the address fields as
    ''' they were.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerName", DbType:="VarChar(40)")>
    Public Property OwnerName() As String
        Get
            Return Me._OwnerName
        End Get
        Set
            If (String.Equals(Me._OwnerName, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerName = value
                Me.SendPropertyChanged("OwnerName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerName2", DbType:="VarChar(40)")>
    Public Property OwnerName2() As String
        Get
            Return Me._OwnerName2
        End Get
        Set
            If (String.Equals(Me._OwnerName2, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerName2 = value
                Me.SendPropertyChanged("OwnerName2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerAddress1", DbType:="VarChar(40)")>
    Public Property OwnerAddress1() As String
        Get
            Return Me._OwnerAddress1
        End Get
        Set
            If (String.Equals(Me._OwnerAddress1, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerAddress1 = value
                Me.SendPropertyChanged("OwnerAddress1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerAddress2", DbType:="VarChar(40)")>
    Public Property OwnerAddress2() As String
        Get
            Return Me._OwnerAddress2
        End Get
        Set
            If (String.Equals(Me._OwnerAddress2, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerAddress2 = value
                Me.SendPropertyChanged("OwnerAddress2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' OwnerCity is VarChar(20), narrower than ReturnToCity's VarChar(30). A 25-character city
    ''' copied from ReturnToCity is accepted by this setter but exceeds this column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerCity", DbType:="VarChar(20)")>
    Public Property OwnerCity() As String
        Get
            Return Me._OwnerCity
        End Get
        Set
            If (String.Equals(Me._OwnerCity, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerCity = value
                Me.SendPropertyChanged("OwnerCity")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerState", DbType:="VarChar(2)")>
    Public Property OwnerState() As String
        Get
            Return Me._OwnerState
        End Get
        Set
            If (String.Equals(Me._OwnerState, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerState = value
                Me.SendPropertyChanged("OwnerState")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(10) fits a nine-digit code with its hyphen exactly: "12345-6789" is 10 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerZip", DbType:="VarChar(10)")>
    Public Property OwnerZip() As String
        Get
            Return Me._OwnerZip
        End Get
        Set
            If (String.Equals(Me._OwnerZip, value) = false) Then
                Me.SendPropertyChanging()
                Me._OwnerZip = value
                Me.SendPropertyChanged("OwnerZip")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Seller columns mirror the owner columns in width. They are separate values, and copying one
    ''' set into the other is left to callers.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerName", DbType:="VarChar(40)")>
    Public Property SellerName() As String
        Get
            Return Me._SellerName
        End Get
        Set
            If (String.Equals(Me._SellerName, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerName = value
                Me.SendPropertyChanged("SellerName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerAddress1", DbType:="VarChar(40)")>
    Public Property SellerAddress1() As String
        Get
            Return Me._SellerAddress1
        End Get
        Set
            If (String.Equals(Me._SellerAddress1, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerAddress1 = value
                Me.SendPropertyChanged("SellerAddress1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerAddress2", DbType:="VarChar(40)")>
    Public Property SellerAddress2() As String
        Get
            Return Me._SellerAddress2
        End Get
        Set
            If (String.Equals(Me._SellerAddress2, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerAddress2 = value
                Me.SendPropertyChanged("SellerAddress2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerCity", DbType:="VarChar(20)")>
    Public Property SellerCity() As String
        Get
            Return Me._SellerCity
        End Get
        Set
            If (String.Equals(Me._SellerCity, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerCity = value
                Me.SendPropertyChanged("SellerCity")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerState", DbType:="VarChar(2)")>
    Public Property SellerState() As String
        Get
            Return Me._SellerState
        End Get
        Set
            If (String.Equals(Me._SellerState, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerState = value
                Me.SendPropertyChanged("SellerState")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerZip", DbType:="VarChar(10)")>
    Public Property SellerZip() As String
        Get
            Return Me._SellerZip
        End Get
        Set
            If (String.Equals(Me._SellerZip, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerZip = value
                Me.SendPropertyChanged("SellerZip")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same VarChar(20) width as Number, so a value read from Number fits here unchanged.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PriorTitleNumber", DbType:="VarChar(20)")>
    Public Property PriorTitleNumber() As String
        Get
            Return Me._PriorTitleNumber
        End Get
        Set
            If (String.Equals(Me._PriorTitleNumber, value) = false) Then
                Me.SendPropertyChanging()
                Me._PriorTitleNumber = value
                Me.SendPropertyChanged("PriorTitleNumber")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int column, so the largest reading it can hold is 2,147,483,647; negative readings are not
    ''' refused by this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OdometerRead", DbType:="Int")>
    Public Property OdometerRead() As System.Nullable(Of Integer)
        Get
            Return Me._OdometerRead
        End Get
        Set
            If (Me._OdometerRead.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._OdometerRead = value
                Me.SendPropertyChanged("OdometerRead")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of OdometerRead; setting one does not change or check the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OdometerFlag", DbType:="VarChar(2)")>
    Public Property OdometerFlag() As String
        Get
            Return Me._OdometerFlag
        End Get
        Set
            If (String.Equals(Me._OdometerFlag, value) = false) Then
                Me.SendPropertyChanging()
                Me._OdometerFlag = value
                Me.SendPropertyChanged("OdometerFlag")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Three-state like the other Bit flags: a NULL column reads as Nothing, which is not the same
    ''' as False for the setter's comparison.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DamageDisclose", DbType:="Bit")>
    Public Property DamageDisclose() As System.Nullable(Of Boolean)
        Get
            Return Me._DamageDisclose
        End Get
        Set
            If (Me._DamageDisclose.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._DamageDisclose = value
                Me.SendPropertyChanged("DamageDisclose")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesTaxNumber", DbType:="VarChar(10)")>
    Public Property SalesTaxNumber() As String
        Get
            Return Me._SalesTaxNumber
        End Get
        Set
            If (String.Equals(Me._SalesTaxNumber, value) = false) Then
                Me.SendPropertyChanging()
                Me._SalesTaxNumber = value
                Me.SendPropertyChanged("SalesTaxNumber")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fee and FactoryPrice are both Money. Money stores four decimal places, so 10.12345 cannot be
    ''' kept exactly once it reaches the table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Fee", DbType:="Money")>
    Public Property Fee() As System.Nullable(Of Decimal)
        Get
            Return Me._Fee
        End Get
        Set
            If (Me._Fee.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Fee = value
                Me.SendPropertyChanged("Fee")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Branded", DbType:="VarChar(30)")>
    Public Property Branded() As String
        Get
            Return Me._Branded
        End Get
        Set
            If (String.Equals(Me._Branded, value) = false) Then
                Me.SendPropertyChanging()
                Me._Branded = value
                Me.SendPropertyChanged("Branded")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A new object starts at False because of the constructor. Setting False therefore raises
    ''' nothing, while setting Nothing or True raises both events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VinInspect", DbType:="Bit")>
    Public Property VinInspect() As System.Nullable(Of Boolean)
        Get
            Return Me._VinInspect
        End Get
        Set
            If (Me._VinInspect.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._VinInspect = value
                Me.SendPropertyChanged("VinInspect")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Another nullable Bit flag. Nothing in this class links it to the owner name fields.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JTWROS", DbType:="Bit")>
    Public Property JTWROS() As System.Nullable(Of Boolean)
        Get
            Return Me._JTWROS
        End Get
        Set
            If (Me._JTWROS.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._JTWROS = value
                Me.SendPropertyChanged("JTWROS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Notes1 to Notes3 are three separate VarChar(35) columns. Nothing here splits a longer note
    ''' across them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes1", DbType:="VarChar(35)")>
    Public Property Notes1() As String
        Get
            Return Me._Notes1
        End Get
        Set
            If (String.Equals(Me._Notes1, value) = false) Then
                Me.SendPropertyChanging()
                Me._Notes1 = value
                Me.SendPropertyChanged("Notes1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes2", DbType:="VarChar(35)")>
    Public Property Notes2() As String
        Get
            Return Me._Notes2
        End Get
        Set
            If (String.Equals(Me._Notes2, value) = false) Then
                Me.SendPropertyChanging()
                Me._Notes2 = value
                Me.SendPropertyChanged("Notes2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes3", DbType:="VarChar(35)")>
    Public Property Notes3() As String
        Get
            Return Me._Notes3
        End Get
        Set
            If (String.Equals(Me._Notes3, value) = false) Then
                Me.SendPropertyChanging()
                Me._Notes3 = value
                Me.SendPropertyChanged("Notes3")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Released and ReleasedDateTime are set independently. Setting Released to True leaves
    ''' ReleasedDateTime as it was, so a caller that wants both must set both.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Released", DbType:="Bit")>
    Public Property Released() As System.Nullable(Of Boolean)
        Get
            Return Me._Released
        End Get
        Set
            If (Me._Released.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Released = value
                Me.SendPropertyChanged("Released")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A plain Nullable(Of Date) with no default, so it reads Nothing on a new object until
    ''' assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReleasedDateTime", DbType:="DateTime")>
    Public Property ReleasedDateTime() As System.Nullable(Of Date)
        Get
            Return Me._ReleasedDateTime
        End Get
        Set
            If (Me._ReleasedDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReleasedDateTime = value
                Me.SendPropertyChanged("ReleasedDateTime")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Weight", DbType:="Int")>
    Public Property Weight() As System.Nullable(Of Integer)
        Get
            Return Me._Weight
        End Get
        Set
            If (Me._Weight.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Weight = value
                Me.SendPropertyChanged("Weight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with Released, the cancel flag, its time and its description are three unrelated setters,
    ''' and none of them fills in the others.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cancelled", DbType:="Bit")>
    Public Property Cancelled() As System.Nullable(Of Boolean)
        Get
            Return Me._Cancelled
        End Get
        Set
            If (Me._Cancelled.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Cancelled = value
                Me.SendPropertyChanged("Cancelled")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CancelledDateTime", DbType:="DateTime")>
    Public Property CancelledDateTime() As System.Nullable(Of Date)
        Get
            Return Me._CancelledDateTime
        End Get
        Set
            If (Me._CancelledDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._CancelledDateTime = value
                Me.SendPropertyChanged("CancelledDateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50), the same width as SurrenderReason and InspectionType.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CancelledDescription", DbType:="VarChar(50)")>
    Public Property CancelledDescription() As String
        Get
            Return Me._CancelledDescription
        End Get
        Set
            If (String.Equals(Me._CancelledDescription, value) = false) Then
                Me.SendPropertyChanging()
                Me._CancelledDescription = value
                Me.SendPropertyChanged("CancelledDescription")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The class gives EnteredDateTime no value of its own. A new object holds Nothing here until a
    ''' caller sets it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnteredDateTime", DbType:="DateTime")>
    Public Property EnteredDateTime() As System.Nullable(Of Date)
        Get
            Return Me._EnteredDateTime
        End Get
        Set
            If (Me._EnteredDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._EnteredDateTime = value
                Me.SendPropertyChanged("EnteredDateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Paid, PaidDateTime and PaidBy are kept in step only by callers. Marking Paid True here does
    ''' not stamp a time or a payer.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Paid", DbType:="Bit")>
    Public Property Paid() As System.Nullable(Of Boolean)
        Get
            Return Me._Paid
        End Get
        Set
            If (Me._Paid.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Paid = value
                Me.SendPropertyChanged("Paid")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaidDateTime", DbType:="DateTime")>
    Public Property PaidDateTime() As System.Nullable(Of Date)
        Get
            Return Me._PaidDateTime
        End Get
        Set
            If (Me._PaidDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._PaidDateTime = value
                Me.SendPropertyChanged("PaidDateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int column holding a number; no association is mapped, so no related object is loaded with
    ''' it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaidBy", DbType:="Int")>
    Public Property PaidBy() As System.Nullable(Of Integer)
        Get
            Return Me._PaidBy
        End Get
        Set
            If (Me._PaidBy.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._PaidBy = value
                Me.SendPropertyChanged("PaidBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(12) text rather than a Bit, so any short string, including "", can be stored; "" and
    ''' Nothing are different values to the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefundFlag", DbType:="VarChar(12)")>
    Public Property RefundFlag() As String
        Get
            Return Me._RefundFlag
        End Get
        Set
            If (String.Equals(Me._RefundFlag, value) = false) Then
                Me.SendPropertyChanging()
                Me._RefundFlag = value
                Me.SendPropertyChanged("RefundFlag")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int")>
    Public Property ReceiptID() As System.Nullable(Of Integer)
        Get
            Return Me._ReceiptID
        End Get
        Set
            If (Me._ReceiptID.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReceiptID = value
                Me.SendPropertyChanged("ReceiptID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same width as Number, so a title number fits here unchanged.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DuplicateNumber", DbType:="VarChar(20)")>
    Public Property DuplicateNumber() As String
        Get
            Return Me._DuplicateNumber
        End Get
        Set
            If (String.Equals(Me._DuplicateNumber, value) = false) Then
                Me.SendPropertyChanging()
                Me._DuplicateNumber = value
                Me.SendPropertyChanged("DuplicateNumber")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InLieuOfNumber", DbType:="VarChar(20)")>
    Public Property InLieuOfNumber() As String
        Get
            Return Me._InLieuOfNumber
        End Get
        Set
            If (String.Equals(Me._InLieuOfNumber, value) = false) Then
                Me.SendPropertyChanging()
                Me._InLieuOfNumber = value
                Me.SendPropertyChanged("InLieuOfNumber")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trust1 to Trust4 are four separate VarChar(30) lines. A longer text is not spread over them
    ''' by this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Trust1", DbType:="VarChar(30)")>
    Public Property Trust1() As String
        Get
            Return Me._Trust1
        End Get
        Set
            If (String.Equals(Me._Trust1, value) = false) Then
                Me.SendPropertyChanging()
                Me._Trust1 = value
                Me.SendPropertyChanged("Trust1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Trust2", DbType:="VarChar(30)")>
    Public Property Trust2() As String
        Get
            Return Me._Trust2
        End Get
        Set
            If (String.Equals(Me._Trust2, value) = false) Then
                Me.SendPropertyChanging()
                Me._Trust2 = value
                Me.SendPropertyChanged("Trust2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Trust3", DbType:="VarChar(30)")>
    Public Property Trust3() As String
        Get
            Return Me._Trust3
        End Get
        Set
            If (String.Equals(Me._Trust3, value) = false) Then
                Me.SendPropertyChanging()
                Me._Trust3 = value
                Me.SendPropertyChanged("Trust3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Trust4", DbType:="VarChar(30)")>
    Public Property Trust4() As String
        Get
            Return Me._Trust4
        End Get
        Set
            If (String.Equals(Me._Trust4, value) = false) Then
                Me.SendPropertyChanging()
                Me._Trust4 = value
                Me.SendPropertyChanged("Trust4")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mapped to String rather than Char, unlike TypeCode, so it can hold Nothing, "" or one
    ''' character. Those three are distinct to the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BrandAlpha", DbType:="VarChar(1)")>
    Public Property BrandAlpha() As String
        Get
            Return Me._BrandAlpha
        End Get
        Set
            If (String.Equals(Me._BrandAlpha, value) = false) Then
                Me.SendPropertyChanging()
                Me._BrandAlpha = value
                Me.SendPropertyChanged("BrandAlpha")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int column, independent of BrandAlpha and Branded; the setters do not keep the three
    ''' consistent.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BrandCode", DbType:="Int")>
    Public Property BrandCode() As System.Nullable(Of Integer)
        Get
            Return Me._BrandCode
        End Get
        Set
            If (Me._BrandCode.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._BrandCode = value
                Me.SendPropertyChanged("BrandCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Comments1 to Comments3 are VarChar(30), five characters narrower than Notes1 to Notes3. Text
    ''' moved from a notes line can therefore be too long here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments1", DbType:="VarChar(30)")>
    Public Property Comments1() As String
        Get
            Return Me._Comments1
        End Get
        Set
            If (String.Equals(Me._Comments1, value) = false) Then
                Me.SendPropertyChanging()
                Me._Comments1 = value
                Me.SendPropertyChanged("Comments1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments2", DbType:="VarChar(30)")>
    Public Property Comments2() As String
        Get
            Return Me._Comments2
        End Get
        Set
            If (String.Equals(Me._Comments2, value) = false) Then
                Me.SendPropertyChanging()
                Me._Comments2 = value
                Me.SendPropertyChanged("Comments2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments3", DbType:="VarChar(30)")>
    Public Property Comments3() As String
        Get
            Return Me._Comments3
        End Get
        Set
            If (String.Equals(Me._Comments3, value) = false) Then
                Me.SendPropertyChanging()
                Me._Comments3 = value
                Me.SendPropertyChanged("Comments3")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(MAX) has no practical length limit. The equality check still compares the whole
    ''' string on each assignment, so very long text costs more per set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GUIComments", DbType:="VarChar(MAX)")>
    Public Property GUIComments() As String
        Get
            Return Me._GUIComments
        End Get
        Set
            If (String.Equals(Me._GUIComments, value) = false) Then
                Me.SendPropertyChanging()
                Me._GUIComments = value
                Me.SendPropertyChanged("GUIComments")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain integer with no Association attribute, so it is loaded as a number only.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>
    Public Property DocID() As System.Nullable(Of Integer)
        Get
            Return Me._DocID
        End Get
        Set
            If (Me._DocID.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._DocID = value
                Me.SendPropertyChanged("DocID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReturnTo columns are a third address block, separate from owner and seller.
    ''' ReturnToCustomerId is not used by these setters to fill them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToName", DbType:="VarChar(40)")>
    Public Property ReturnToName() As String
        Get
            Return Me._ReturnToName
        End Get
        Set
            If (String.Equals(Me._ReturnToName, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToName = value
                Me.SendPropertyChanged("ReturnToName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToAddress1", DbType:="VarChar(40)")>
    Public Property ReturnToAddress1() As String
        Get
            Return Me._ReturnToAddress1
        End Get
        Set
            If (String.Equals(Me._ReturnToAddress1, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToAddress1 = value
                Me.SendPropertyChanged("ReturnToAddress1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToAddress2", DbType:="VarChar(40)")>
    Public Property ReturnToAddress2() As String
        Get
            Return Me._ReturnToAddress2
        End Get
        Set
            If (String.Equals(Me._ReturnToAddress2, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToAddress2 = value
                Me.SendPropertyChanged("ReturnToAddress2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToAddress3", DbType:="VarChar(40)")>
    Public Property ReturnToAddress3() As String
        Get
            Return Me._ReturnToAddress3
        End Get
        Set
            If (String.Equals(Me._ReturnToAddress3, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToAddress3 = value
                Me.SendPropertyChanged("ReturnToAddress3")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(30), ten characters wider than OwnerCity and SellerCity.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToCity", DbType:="VarChar(30)")>
    Public Property ReturnToCity() As String
        Get
            Return Me._ReturnToCity
        End Get
        Set
            If (String.Equals(Me._ReturnToCity, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToCity = value
                Me.SendPropertyChanged("ReturnToCity")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToState", DbType:="VarChar(2)")>
    Public Property ReturnToState() As String
        Get
            Return Me._ReturnToState
        End Get
        Set
            If (String.Equals(Me._ReturnToState, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToState = value
                Me.SendPropertyChanged("ReturnToState")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToZip", DbType:="VarChar(10)")>
    Public Property ReturnToZip() As String
        Get
            Return Me._ReturnToZip
        End Get
        Set
            If (String.Equals(Me._ReturnToZip, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToZip = value
                Me.SendPropertyChanged("ReturnToZip")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(22), the same width as PhoneNumber. The setter stores the digits and punctuation as
    ''' given, without formatting.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToPhone", DbType:="VarChar(22)")>
    Public Property ReturnToPhone() As String
        Get
            Return Me._ReturnToPhone
        End Get
        Set
            If (String.Equals(Me._ReturnToPhone, value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToPhone = value
                Me.SendPropertyChanged("ReturnToPhone")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReturnedByMail and ReturnedInPerson are separate flags. The class lets both be True, or both
    ''' Nothing, at once.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnedByMail", DbType:="Bit")>
    Public Property ReturnedByMail() As System.Nullable(Of Boolean)
        Get
            Return Me._ReturnedByMail
        End Get
        Set
            If (Me._ReturnedByMail.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnedByMail = value
                Me.SendPropertyChanged("ReturnedByMail")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnedInPerson", DbType:="Bit")>
    Public Property ReturnedInPerson() As System.Nullable(Of Boolean)
        Get
            Return Me._ReturnedInPerson
        End Get
        Set
            If (Me._ReturnedInPerson.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnedInPerson = value
                Me.SendPropertyChanged("ReturnedInPerson")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VesselType, HullType, PropType and EngineType are single-character VarChar(1) strings. A
    ''' two-character value is accepted by the setter and is too long for the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VesselType", DbType:="VarChar(1)")>
    Public Property VesselType() As String
        Get
            Return Me._VesselType
        End Get
        Set
            If (String.Equals(Me._VesselType, value) = false) Then
                Me.SendPropertyChanging()
                Me._VesselType = value
                Me.SendPropertyChanged("VesselType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HullType", DbType:="VarChar(1)")>
    Public Property HullType() As String
        Get
            Return Me._HullType
        End Get
        Set
            If (String.Equals(Me._HullType, value) = false) Then
                Me.SendPropertyChanging()
                Me._HullType = value
                Me.SendPropertyChanged("HullType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PropType", DbType:="VarChar(1)")>
    Public Property PropType() As String
        Get
            Return Me._PropType
        End Get
        Set
            If (String.Equals(Me._PropType, value) = false) Then
                Me.SendPropertyChanging()
                Me._PropType = value
                Me.SendPropertyChanged("PropType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EngineType", DbType:="VarChar(1)")>
    Public Property EngineType() As String
        Get
            Return Me._EngineType
        End Get
        Set
            If (String.Equals(Me._EngineType, value) = false) Then
                Me.SendPropertyChanging()
                Me._EngineType = value
                Me.SendPropertyChanged("EngineType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PhoneNumber", DbType:="VarChar(22)")>
    Public Property PhoneNumber() As String
        Get
            Return Me._PhoneNumber
        End Get
        Set
            If (String.Equals(Me._PhoneNumber, value) = false) Then
                Me.SendPropertyChanging()
                Me._PhoneNumber = value
                Me.SendPropertyChanged("PhoneNumber")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of Fee: setting NoCharge to True does not clear or zero Fee.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NoCharge", DbType:="Bit")>
    Public Property NoCharge() As System.Nullable(Of Boolean)
        Get
            Return Me._NoCharge
        End Get
        Set
            If (Me._NoCharge.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._NoCharge = value
                Me.SendPropertyChanged("NoCharge")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnDate", DbType:="DateTime")>
    Public Property ReturnDate() As System.Nullable(Of Date)
        Get
            Return Me._ReturnDate
        End Get
        Set
            If (Me._ReturnDate.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnDate = value
                Me.SendPropertyChanged("ReturnDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int column with no association mapped. The class does not check it against PaidBy or any
    ''' other field.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IssuedBy", DbType:="Int")>
    Public Property IssuedBy() As System.Nullable(Of Integer)
        Get
            Return Me._IssuedBy
        End Get
        Set
            If (Me._IssuedBy.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._IssuedBy = value
                Me.SendPropertyChanged("IssuedBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores an id beside the text seller fields. Setting it does not copy any name or address
    ''' into them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerCustomerId", DbType:="Int")>
    Public Property SellerCustomerId() As System.Nullable(Of Integer)
        Get
            Return Me._SellerCustomerId
        End Get
        Set
            If (Me._SellerCustomerId.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerCustomerId = value
                Me.SendPropertyChanged("SellerCustomerId")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnToCustomerId", DbType:="Int")>
    Public Property ReturnToCustomerId() As System.Nullable(Of Integer)
        Get
            Return Me._ReturnToCustomerId
        End Get
        Set
            If (Me._ReturnToCustomerId.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._ReturnToCustomerId = value
                Me.SendPropertyChanged("ReturnToCustomerId")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SellerName2", DbType:="VarChar(40)")>
    Public Property SellerName2() As String
        Get
            Return Me._SellerName2
        End Get
        Set
            If (String.Equals(Me._SellerName2, value) = false) Then
                Me.SendPropertyChanging()
                Me._SellerName2 = value
                Me.SendPropertyChanged("SellerName2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InspectionType", DbType:="VarChar(50)")>
    Public Property InspectionType() As String
        Get
            Return Me._InspectionType
        End Get
        Set
            If (String.Equals(Me._InspectionType, value) = false) Then
                Me.SendPropertyChanging()
                Me._InspectionType = value
                Me.SendPropertyChanged("InspectionType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Surrendered, SurrenderDateTime and SurrenderReason follow the same pattern as the cancel
    ''' fields: three independent values with no automatic stamping.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Surrendered", DbType:="Bit")>
    Public Property Surrendered() As System.Nullable(Of Boolean)
        Get
            Return Me._Surrendered
        End Get
        Set
            If (Me._Surrendered.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Surrendered = value
                Me.SendPropertyChanged("Surrendered")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SurrenderDateTime", DbType:="DateTime")>
    Public Property SurrenderDateTime() As System.Nullable(Of Date)
        Get
            Return Me._SurrenderDateTime
        End Get
        Set
            If (Me._SurrenderDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._SurrenderDateTime = value
                Me.SendPropertyChanged("SurrenderDateTime")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SurrenderReason", DbType:="VarChar(50)")>
    Public Property SurrenderReason() As String
        Get
            Return Me._SurrenderReason
        End Get
        Set
            If (String.Equals(Me._SurrenderReason, value) = false) Then
                Me.SendPropertyChanging()
                Me._SurrenderReason = value
                Me.SendPropertyChanged("SurrenderReason")
            End If
        End Set
    End Property

    ''' <summary>
    ''' None of the other setters touch this field, so editing a Title leaves LastModDateTime
    ''' unchanged unless the caller sets it as well.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModDateTime", DbType:="DateTime")>
    Public Property LastModDateTime() As System.Nullable(Of Date)
        Get
            Return Me._LastModDateTime
        End Get
        Set
            If (Me._LastModDateTime.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._LastModDateTime = value
                Me.SendPropertyChanged("LastModDateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VB creates a hidden PropertyChangingEvent delegate field for this event, and
    ''' SendPropertyChanging checks that field. It stays Nothing until a handler is attached.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Like PropertyChanging, this is backed by a hidden PropertyChangedEvent field that holds the
    ''' attached handlers.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' Overridable so that a derived class can intercept the notification that comes before each
    ''' change. Every property setter here routes through this method.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' With no handler attached the delegate field is Nothing and nothing is raised. An
        ' unobserved Title therefore pays only for this test.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            ' Sends the shared empty-name args, so the sender is the instance being edited but the
            ' member name is not reported.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub


    ''' <summary>
    ''' Overridable like SendPropertyChanging. It runs after the field has been written, so handlers
    ''' read the new value from the sender.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' A new args object is built per call because, unlike the changing event, this one
            ' carries the specific property name, such as "VIN" or "Fee".
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
End Namespace
