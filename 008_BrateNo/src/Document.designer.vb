Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


Namespace BrateNo
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Documents")>  _
	Public Class Document
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private _DocID As Integer
		
		Private _DocNumber As String
		
		Private _DepartmentID As System.Nullable(Of Integer)
		
		Private _DocumentDate As System.Nullable(Of Date)
		
		Private _RecordDateTime As System.Nullable(Of Date)
		
		Private _CustomerID As System.Nullable(Of Integer)
		
		Private _ReceiptID As Integer
		
		Private _ReceivedFrom As String
		
		Private _ReturnTo As String
		
		Private _ReturnAdd1 As String
		
		Private _ReturnAdd2 As String
		
		Private _ReturnCity As String
		
		Private _ReturnState As String
		
		Private _ReturnZip As String
		
		Private _DateReturned As System.Nullable(Of Date)
		
		Private _Pages As System.Nullable(Of Integer)
		
		Private _Paid As System.Nullable(Of Decimal)
		
		Private _Notes As String
		
		Private _Consideration As System.Nullable(Of Decimal)
		
		Private _UCCDesc As String
		
		Private _ReleasedBy As String
		
		Private _FileNumber As String
		
		Private _Exempt As System.Nullable(Of Boolean)
		
		Private _Charged As System.Nullable(Of Boolean)
		
		Private _TitleNumber As String
		
		Private _CreateDateTime As System.Nullable(Of Date)
		
		Private _CreatorID As System.Nullable(Of Integer)
		
		Private _LastModDateTime As System.Nullable(Of Date)
		
		Private _LastModID As System.Nullable(Of Integer)
		
		Private _ValidatedDate As System.Nullable(Of Date)
		
		Private _PrintReturnLabel As System.Nullable(Of Boolean)
		
		Private _eRecorded As System.Nullable(Of Boolean)
		
		Private _DocNumberPadded As String = Nothing
		
		Private _MortgageAmount As System.Nullable(Of Decimal)
		
		Private _ExpirationDate As System.Nullable(Of Date)
		
		Private _DocInstruments As EntitySet(Of DocInstrument)
		
		Private _Legals As EntitySet(Of Legal)
		
		Private _Parties As EntitySet(Of Party)
		
		Private _Images As EntitySet(Of Image)
		
		Private _AssessorNumbers As EntitySet(Of AssessorNumber)
		
		Private _CustomFieldValues As EntitySet(Of CustomFieldValue)
		
		Private _Collaterals As EntitySet(Of Collateral)
		
		Private _AutoIndexFieldEntries As EntitySet(Of AutoIndexFieldEntry)
		
		Private _UserPrints As EntitySet(Of UserPrint)
		
		Private _DocClasses As EntitySet(Of DocClass)
		
		Private _Department As EntityRef(Of Department)
		
		Private _ePackageDocument As EntityRef(Of ePackageDocument)
		
		Public ReadOnly Property SubmitterName() As String
			Get
				If ((Me.ePackageDocument Is Nothing)  _
							= false) Then
					Return Me.ePackageDocument.ePackage.SubmitterName
				Else
					Return ""
				End If
			End Get
		End Property
		
		Public ReadOnly Property eVendorName() As String
			Get
				If ((Me.ePackageDocument Is Nothing)  _
							= false) Then
					Return Me.ePackageDocument.ePackage.eVendor.VendorName
				Else
					Return ""
				End If
			End Get
		End Property
		
		Public Sub New()
			MyBase.New
			Me._DocInstruments = New EntitySet(Of DocInstrument)(AddressOf Me.attach_DocInstruments, AddressOf Me.detach_DocInstruments)
			Me._Legals = New EntitySet(Of Legal)(AddressOf Me.attach_Legals, AddressOf Me.detach_Legals)
			Me._Parties = New EntitySet(Of Party)(AddressOf Me.attach_Parties, AddressOf Me.detach_Parties)
			Me._Images = New EntitySet(Of Image)(AddressOf Me.attach_Images, AddressOf Me.detach_Images)
			Me._AssessorNumbers = New EntitySet(Of AssessorNumber)(AddressOf Me.attach_AssessorNumbers, AddressOf Me.detach_AssessorNumbers)
			Me._CustomFieldValues = New EntitySet(Of CustomFieldValue)(AddressOf Me.attach_CustomFieldValues, AddressOf Me.detach_CustomFieldValues)
			Me._Collaterals = New EntitySet(Of Collateral)(AddressOf Me.attach_Collaterals, AddressOf Me.detach_Collaterals)
			Me._AutoIndexFieldEntries = New EntitySet(Of AutoIndexFieldEntry)(AddressOf Me.attach_AutoIndexFieldEntries, AddressOf Me.detach_AutoIndexFieldEntries)
			Me._UserPrints = New EntitySet(Of UserPrint)(AddressOf Me.attach_UserPrints, AddressOf Me.detach_UserPrints)
			Me._DocClasses = New EntitySet(Of DocClass)(AddressOf Me.attach_DocClasses, AddressOf Me.detach_DocClasses)
			Me._Department = New EntityRef(Of Department)
			Me._ePackageDocument = New EntityRef(Of ePackageDocument)
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property DocID() As Integer
			Get
				Return Me._DocID
			End Get
			Set
				If ((Me._DocID = value)  _
							= false) Then
					If Me._ePackageDocument.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumber", DbType:="VarChar(20)")>  _
		Public Property DocNumber() As String
			Get
				Return Me._DocNumber
			End Get
			Set
				If (String.Equals(Me._DocNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._DocNumber = value
					Me.SendPropertyChanged("DocNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DepartmentID", DbType:="Int")>  _
		Public Property DepartmentID() As System.Nullable(Of Integer)
			Get
				Return Me._DepartmentID
			End Get
			Set
				If (Me._DepartmentID.Equals(value) = false) Then
					If Me._Department.HasLoadedOrAssignedValue Then
						Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._DepartmentID = value
					Me.SendPropertyChanged("DepartmentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentDate", DbType:="DateTime")>  _
		Public Property DocumentDate() As System.Nullable(Of Date)
			Get
				Return Me._DocumentDate
			End Get
			Set
				If (Me._DocumentDate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._DocumentDate = value
					Me.SendPropertyChanged("DocumentDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecordDateTime", DbType:="DateTime")>  _
		Public Property RecordDateTime() As System.Nullable(Of Date)
			Get
				Return Me._RecordDateTime
			End Get
			Set
				If (Me._RecordDateTime.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._RecordDateTime = value
					Me.SendPropertyChanged("RecordDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="Int")>  _
		Public Property CustomerID() As System.Nullable(Of Integer)
			Get
				Return Me._CustomerID
			End Get
			Set
				If (Me._CustomerID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerID = value
					Me.SendPropertyChanged("CustomerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int NOT NULL")>  _
		Public Property ReceiptID() As Integer
			Get
				Return Me._ReceiptID
			End Get
			Set
				If ((Me._ReceiptID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ReceiptID = value
					Me.SendPropertyChanged("ReceiptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceivedFrom", DbType:="VarChar(50)")>  _
		Public Property ReceivedFrom() As String
			Get
				Return Me._ReceivedFrom
			End Get
			Set
				If (String.Equals(Me._ReceivedFrom, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceivedFrom = value
					Me.SendPropertyChanged("ReceivedFrom")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnTo", DbType:="VarChar(50)")>  _
		Public Property ReturnTo() As String
			Get
				Return Me._ReturnTo
			End Get
			Set
				If (String.Equals(Me._ReturnTo, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnTo = value
					Me.SendPropertyChanged("ReturnTo")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd1", DbType:="VarChar(50)")>  _
		Public Property ReturnAdd1() As String
			Get
				Return Me._ReturnAdd1
			End Get
			Set
				If (String.Equals(Me._ReturnAdd1, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnAdd1 = value
					Me.SendPropertyChanged("ReturnAdd1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd2", DbType:="VarChar(50)")>  _
		Public Property ReturnAdd2() As String
			Get
				Return Me._ReturnAdd2
			End Get
			Set
				If (String.Equals(Me._ReturnAdd2, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnAdd2 = value
					Me.SendPropertyChanged("ReturnAdd2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnCity", DbType:="VarChar(50)")>  _
		Public Property ReturnCity() As String
			Get
				Return Me._ReturnCity
			End Get
			Set
				If (String.Equals(Me._ReturnCity, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnCity = value
					Me.SendPropertyChanged("ReturnCity")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnState", DbType:="VarChar(2)")>  _
		Public Property ReturnState() As String
			Get
				Return Me._ReturnState
			End Get
			Set
				If (String.Equals(Me._ReturnState, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnState = value
					Me.SendPropertyChanged("ReturnState")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnZip", DbType:="VarChar(10)")>  _
		Public Property ReturnZip() As String
			Get
				Return Me._ReturnZip
			End Get
			Set
				If (String.Equals(Me._ReturnZip, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnZip = value
					Me.SendPropertyChanged("ReturnZip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateReturned", DbType:="DateTime")>  _
		Public Property DateReturned() As System.Nullable(Of Date)
			Get
				Return Me._DateReturned
			End Get
			Set
				If (Me._DateReturned.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._DateReturned = value
					Me.SendPropertyChanged("DateReturned")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Pages", DbType:="Int")>  _
		Public Property Pages() As System.Nullable(Of Integer)
			Get
				Return Me._Pages
			End Get
			Set
				If (Me._Pages.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Pages = value
					Me.SendPropertyChanged("Pages")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Paid", DbType:="Money")>  _
		Public Property Paid() As System.Nullable(Of Decimal)
			Get
				Return Me._Paid
			End Get
			Set
				If (Me._Paid.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Paid = value
					Me.SendPropertyChanged("Paid")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VarChar(4096)")>  _
		Public Property Notes() As String
			Get
				Return Me._Notes
			End Get
			Set
				If (String.Equals(Me._Notes, value) = false) Then
					Me.SendPropertyChanging
					Me._Notes = value
					Me.SendPropertyChanged("Notes")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Consideration", DbType:="Money")>  _
		Public Property Consideration() As System.Nullable(Of Decimal)
			Get
				Return Me._Consideration
			End Get
			Set
				If (Me._Consideration.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Consideration = value
					Me.SendPropertyChanged("Consideration")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UCCDesc", DbType:="VarChar(40)")>  _
		Public Property UCCDesc() As String
			Get
				Return Me._UCCDesc
			End Get
			Set
				If (String.Equals(Me._UCCDesc, value) = false) Then
					Me.SendPropertyChanging
					Me._UCCDesc = value
					Me.SendPropertyChanged("UCCDesc")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReleasedBy", DbType:="VarChar(20)")>  _
		Public Property ReleasedBy() As String
			Get
				Return Me._ReleasedBy
			End Get
			Set
				If (String.Equals(Me._ReleasedBy, value) = false) Then
					Me.SendPropertyChanging
					Me._ReleasedBy = value
					Me.SendPropertyChanged("ReleasedBy")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileNumber", DbType:="VarChar(20)")>  _
		Public Property FileNumber() As String
			Get
				Return Me._FileNumber
			End Get
			Set
				If (String.Equals(Me._FileNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._FileNumber = value
					Me.SendPropertyChanged("FileNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Exempt", DbType:="Bit")>  _
		Public Property Exempt() As System.Nullable(Of Boolean)
			Get
				Return Me._Exempt
			End Get
			Set
				If (Me._Exempt.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Exempt = value
					Me.SendPropertyChanged("Exempt")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Charged", DbType:="Bit")>  _
		Public Property Charged() As System.Nullable(Of Boolean)
			Get
				Return Me._Charged
			End Get
			Set
				If (Me._Charged.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Charged = value
					Me.SendPropertyChanged("Charged")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TitleNumber", DbType:="VarChar(10)")>  _
		Public Property TitleNumber() As String
			Get
				Return Me._TitleNumber
			End Get
			Set
				If (String.Equals(Me._TitleNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._TitleNumber = value
					Me.SendPropertyChanged("TitleNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreateDateTime", DbType:="DateTime")>  _
		Public Property CreateDateTime() As System.Nullable(Of Date)
			Get
				Return Me._CreateDateTime
			End Get
			Set
				If (Me._CreateDateTime.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CreateDateTime = value
					Me.SendPropertyChanged("CreateDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatorID", DbType:="Int")>  _
		Public Property CreatorID() As System.Nullable(Of Integer)
			Get
				Return Me._CreatorID
			End Get
			Set
				If (Me._CreatorID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CreatorID = value
					Me.SendPropertyChanged("CreatorID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModDateTime", DbType:="DateTime")>  _
		Public Property LastModDateTime() As System.Nullable(Of Date)
			Get
				Return Me._LastModDateTime
			End Get
			Set
				If (Me._LastModDateTime.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._LastModDateTime = value
					Me.SendPropertyChanged("LastModDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModID", DbType:="Int")>  _
		Public Property LastModID() As System.Nullable(Of Integer)
			Get
				Return Me._LastModID
			End Get
			Set
				If (Me._LastModID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._LastModID = value
					Me.SendPropertyChanged("LastModID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValidatedDate", DbType:="DateTime")>  _
		Public Property ValidatedDate() As System.Nullable(Of Date)
			Get
				Return Me._ValidatedDate
			End Get
			Set
				If (Me._ValidatedDate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ValidatedDate = value
					Me.SendPropertyChanged("ValidatedDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrintReturnLabel", DbType:="Bit")>  _
		Public Property PrintReturnLabel() As System.Nullable(Of Boolean)
			Get
				Return Me._PrintReturnLabel
			End Get
			Set
				If (Me._PrintReturnLabel.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._PrintReturnLabel = value
					Me.SendPropertyChanged("PrintReturnLabel")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eRecorded", DbType:="Bit")>  _
		Public Property eRecorded() As System.Nullable(Of Boolean)
			Get
				Return Me._eRecorded
			End Get
			Set
				If (Me._eRecorded.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._eRecorded = value
					Me.SendPropertyChanged("eRecorded")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberPadded", DbType:="VarChar(20)", CanBeNull:=false, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
		Public ReadOnly Property DocNumberPadded() As String
			Get
				Return Me._DocNumberPadded
			End Get
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MortgageAmount", DbType:="Money")>  _
		Public Property MortgageAmount() As System.Nullable(Of Decimal)
			Get
				Return Me._MortgageAmount
			End Get
			Set
				If (Me._MortgageAmount.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._MortgageAmount = value
					Me.SendPropertyChanged("MortgageAmount")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExpirationDate", DbType:="DateTime")>  _
		Public Property ExpirationDate() As System.Nullable(Of Date)
			Get
				Return Me._ExpirationDate
			End Get
			Set
				If (Me._ExpirationDate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ExpirationDate = value
					Me.SendPropertyChanged("ExpirationDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_DocInstrument", Storage:="_DocInstruments", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property DocInstruments() As EntitySet(Of DocInstrument)
			Get
				Return Me._DocInstruments
			End Get
			Set
				Me._DocInstruments.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Legal", Storage:="_Legals", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property Legals() As EntitySet(Of Legal)
			Get
				Return Me._Legals
			End Get
			Set
				Me._Legals.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Party", Storage:="_Parties", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property Parties() As EntitySet(Of Party)
			Get
				Return Me._Parties
			End Get
			Set
				Me._Parties.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Image", Storage:="_Images", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property Images() As EntitySet(Of Image)
			Get
				Return Me._Images
			End Get
			Set
				Me._Images.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_AssessorNumber", Storage:="_AssessorNumbers", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property AssessorNumbers() As EntitySet(Of AssessorNumber)
			Get
				Return Me._AssessorNumbers
			End Get
			Set
				Me._AssessorNumbers.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_CustomFieldValue", Storage:="_CustomFieldValues", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property CustomFieldValues() As EntitySet(Of CustomFieldValue)
			Get
				Return Me._CustomFieldValues
			End Get
			Set
				Me._CustomFieldValues.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Collateral", Storage:="_Collaterals", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property Collaterals() As EntitySet(Of Collateral)
			Get
				Return Me._Collaterals
			End Get
			Set
				Me._Collaterals.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_AutoIndexFieldEntry", Storage:="_AutoIndexFieldEntries", ThisKey:="DocID", OtherKey:="DocumentID")>  _
		Public Property AutoIndexFieldEntries() As EntitySet(Of AutoIndexFieldEntry)
			Get
				Return Me._AutoIndexFieldEntries
			End Get
			Set
				Me._AutoIndexFieldEntries.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_UserPrint", Storage:="_UserPrints", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property UserPrints() As EntitySet(Of UserPrint)
			Get
				Return Me._UserPrints
			End Get
			Set
				Me._UserPrints.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_DocClass", Storage:="_DocClasses", ThisKey:="DocID", OtherKey:="DocID")>  _
		Public Property DocClasses() As EntitySet(Of DocClass)
			Get
				Return Me._DocClasses
			End Get
			Set
				Me._DocClasses.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_Document", Storage:="_Department", ThisKey:="DepartmentID", OtherKey:="DeptID", IsForeignKey:=true)>  _
		Public Property Department() As Department
			Get
				Return Me._Department.Entity
			End Get
			Set
				Dim previousValue As Department = Me._Department.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._Department.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing)  _
								= false) Then
						Me._Department.Entity = Nothing
						previousValue.Documents.Remove(Me)
					End If
					Me._Department.Entity = value
					If ((value Is Nothing)  _
								= false) Then
						value.Documents.Add(Me)
						Me._DepartmentID = value.DeptID
					Else
						Me._DepartmentID = Nothing
					End If
					Me.SendPropertyChanged("Department")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackageDocument_Document", Storage:="_ePackageDocument", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property ePackageDocument() As ePackageDocument
			Get
				Return Me._ePackageDocument.Entity
			End Get
			Set
				Dim previousValue As ePackageDocument = Me._ePackageDocument.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._ePackageDocument.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing)  _
								= false) Then
						Me._ePackageDocument.Entity = Nothing
						previousValue.Documents = Nothing
					End If
					Me._ePackageDocument.Entity = value
					If ((value Is Nothing)  _
								= false) Then
						value.Documents = Me
						Me._DocID = value.DocID
					Else
						Me._DocID = Nothing
					End If
					Me.SendPropertyChanged("ePackageDocument")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_DocInstruments(ByVal entity As DocInstrument)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_DocInstruments(ByVal entity As DocInstrument)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_Legals(ByVal entity As Legal)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_Legals(ByVal entity As Legal)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_Parties(ByVal entity As Party)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_Parties(ByVal entity As Party)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_Images(ByVal entity As Image)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_Images(ByVal entity As Image)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_AssessorNumbers(ByVal entity As AssessorNumber)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_AssessorNumbers(ByVal entity As AssessorNumber)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_CustomFieldValues(ByVal entity As CustomFieldValue)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_CustomFieldValues(ByVal entity As CustomFieldValue)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_Collaterals(ByVal entity As Collateral)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_Collaterals(ByVal entity As Collateral)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_AutoIndexFieldEntries(ByVal entity As AutoIndexFieldEntry)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_AutoIndexFieldEntries(ByVal entity As AutoIndexFieldEntry)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_UserPrints(ByVal entity As UserPrint)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_UserPrints(ByVal entity As UserPrint)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
		
		Private Sub attach_DocClasses(ByVal entity As DocClass)
			Me.SendPropertyChanging
			entity.Document = Me
		End Sub
		
		Private Sub detach_DocClasses(ByVal entity As DocClass)
			Me.SendPropertyChanging
			entity.Document = Nothing
		End Sub
	End Class
	
End Namespace
