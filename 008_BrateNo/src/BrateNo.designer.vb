Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel

Namespace BrateNo
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TorrensCertificates")>  _
	Partial Public Class TorrensCertificate
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CertificateID As Integer
		
		Private _DeedDocID As System.Nullable(Of Integer)
		
		Private _CertificateNumber As String
		
		Private _CertificateDate As Date
		
		Private _CertificateType As System.Nullable(Of Integer)
		
		Private _Owner As String
		
		Private _OwnerAddress As String
		
		Private _OwnerCity As String
		
		Private _OwnerCounty As String
		
		Private _OwnerState As System.Nullable(Of Integer)
		
		Private _OwnerType As String
		
		Private _ConsiderationType As System.Nullable(Of Integer)
		
		Private _Consideration As System.Nullable(Of Decimal)
		
		Private _Legal As String
		
		Private _Status As Integer
		
		Private _CancelledDate As System.Nullable(Of Date)
		
		Private _CancelledByUser As System.Nullable(Of Integer)
		
		Private _OwnerZip As String
		
		Private _RecordedDocID As System.Nullable(Of Integer)
		
		Private _FileNumber As String
		
		Private _Volume As String
		
		Private _Page As String
		
		Private _Notes As String
		
		Private _TypeReferenceNumber As String
		
		Private _LastModDateTime As System.Nullable(Of Date)
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Public Sub New()
			MyBase.New
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CertificateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CertificateID() As Integer
			Get
				Return Me._CertificateID
			End Get
			Set
				If ((Me._CertificateID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CertificateID = value
					Me.SendPropertyChanged("CertificateID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeedDocID", DbType:="Int")>  _
		Public Property DeedDocID() As System.Nullable(Of Integer)
			Get
				Return Me._DeedDocID
			End Get
			Set
				If (Me._DeedDocID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._DeedDocID = value
					Me.SendPropertyChanged("DeedDocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CertificateNumber", DbType:="VarChar(50)")>  _
		Public Property CertificateNumber() As String
			Get
				Return Me._CertificateNumber
			End Get
			Set
				If (String.Equals(Me._CertificateNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._CertificateNumber = value
					Me.SendPropertyChanged("CertificateNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CertificateDate", DbType:="DateTime NOT NULL")>  _
		Public Property CertificateDate() As Date
			Get
				Return Me._CertificateDate
			End Get
			Set
				If ((Me._CertificateDate = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CertificateDate = value
					Me.SendPropertyChanged("CertificateDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CertificateType", DbType:="Int")>  _
		Public Property CertificateType() As System.Nullable(Of Integer)
			Get
				Return Me._CertificateType
			End Get
			Set
				If (Me._CertificateType.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CertificateType = value
					Me.SendPropertyChanged("CertificateType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Owner", DbType:="VarChar(450)")>  _
		Public Property Owner() As String
			Get
				Return Me._Owner
			End Get
			Set
				If (String.Equals(Me._Owner, value) = false) Then
					Me.SendPropertyChanging
					Me._Owner = value
					Me.SendPropertyChanged("Owner")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerAddress", DbType:="VarChar(150)")>  _
		Public Property OwnerAddress() As String
			Get
				Return Me._OwnerAddress
			End Get
			Set
				If (String.Equals(Me._OwnerAddress, value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerAddress = value
					Me.SendPropertyChanged("OwnerAddress")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerCity", DbType:="VarChar(50)")>  _
		Public Property OwnerCity() As String
			Get
				Return Me._OwnerCity
			End Get
			Set
				If (String.Equals(Me._OwnerCity, value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerCity = value
					Me.SendPropertyChanged("OwnerCity")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerCounty", DbType:="VarChar(50)")>  _
		Public Property OwnerCounty() As String
			Get
				Return Me._OwnerCounty
			End Get
			Set
				If (String.Equals(Me._OwnerCounty, value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerCounty = value
					Me.SendPropertyChanged("OwnerCounty")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerState", DbType:="Int")>  _
		Public Property OwnerState() As System.Nullable(Of Integer)
			Get
				Return Me._OwnerState
			End Get
			Set
				If (Me._OwnerState.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerState = value
					Me.SendPropertyChanged("OwnerState")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerType", DbType:="VarChar(50)")>  _
		Public Property OwnerType() As String
			Get
				Return Me._OwnerType
			End Get
			Set
				If (String.Equals(Me._OwnerType, value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerType = value
					Me.SendPropertyChanged("OwnerType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ConsiderationType", DbType:="Int")>  _
		Public Property ConsiderationType() As System.Nullable(Of Integer)
			Get
				Return Me._ConsiderationType
			End Get
			Set
				If (Me._ConsiderationType.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._ConsiderationType = value
					Me.SendPropertyChanged("ConsiderationType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Consideration", DbType:="Decimal(18,2)")>  _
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
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Legal", DbType:="VarChar(Max)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Legal() As String
			Get
				Return Me._Legal
			End Get
			Set
				If (String.Equals(Me._Legal, value) = false) Then
					Me.SendPropertyChanging
					Me._Legal = value
					Me.SendPropertyChanged("Legal")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Status", DbType:="Int NOT NULL")>  _
		Public Property Status() As Integer
			Get
				Return Me._Status
			End Get
			Set
				If ((Me._Status = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._Status = value
					Me.SendPropertyChanged("Status")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CancelledDate", DbType:="DateTime")>  _
		Public Property CancelledDate() As System.Nullable(Of Date)
			Get
				Return Me._CancelledDate
			End Get
			Set
				If (Me._CancelledDate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CancelledDate = value
					Me.SendPropertyChanged("CancelledDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CancelledByUser", DbType:="Int")>  _
		Public Property CancelledByUser() As System.Nullable(Of Integer)
			Get
				Return Me._CancelledByUser
			End Get
			Set
				If (Me._CancelledByUser.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._CancelledByUser = value
					Me.SendPropertyChanged("CancelledByUser")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OwnerZip", DbType:="VarChar(30)")>  _
		Public Property OwnerZip() As String
			Get
				Return Me._OwnerZip
			End Get
			Set
				If (String.Equals(Me._OwnerZip, value) = false) Then
					Me.SendPropertyChanging
					Me._OwnerZip = value
					Me.SendPropertyChanged("OwnerZip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecordedDocID", DbType:="Int")>  _
		Public Property RecordedDocID() As System.Nullable(Of Integer)
			Get
				Return Me._RecordedDocID
			End Get
			Set
				If (Me._RecordedDocID.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._RecordedDocID = value
					Me.SendPropertyChanged("RecordedDocID")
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
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Volume", DbType:="VarChar(20)")>  _
		Public Property Volume() As String
			Get
				Return Me._Volume
			End Get
			Set
				If (String.Equals(Me._Volume, value) = false) Then
					Me.SendPropertyChanging
					Me._Volume = value
					Me.SendPropertyChanged("Volume")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="VarChar(20)")>  _
		Public Property Page() As String
			Get
				Return Me._Page
			End Get
			Set
				If (String.Equals(Me._Page, value) = false) Then
					Me.SendPropertyChanging
					Me._Page = value
					Me.SendPropertyChanged("Page")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VarChar(MAX)")>  _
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
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TypeReferenceNumber", DbType:="VarChar(150)")>  _
		Public Property TypeReferenceNumber() As String
			Get
				Return Me._TypeReferenceNumber
			End Get
			Set
				If (String.Equals(Me._TypeReferenceNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._TypeReferenceNumber = value
					Me.SendPropertyChanged("TypeReferenceNumber")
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
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			If ((Me.PropertyChangedEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ePackageImages")>  _
	Partial Public Class ePackageImage
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ID As Integer
		
		Private _ePackageID As Integer
		
		Private _DocumentSequence As Integer
		
		Private _ImageType As Integer
		
		Private _Image As System.Data.Linq.Binary
		
		Private _packageAnnotationsLoaded As System.Nullable(Of Boolean)
		
		Private _ePackage As EntityRef(Of ePackage)
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Public Sub New()
			MyBase.New
			Me._ePackage = New EntityRef(Of ePackage)()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				If ((Me._ID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ePackageID", DbType:="Int NOT NULL")>  _
		Public Property ePackageID() As Integer
			Get
				Return Me._ePackageID
			End Get
			Set
				If ((Me._ePackageID = value)  _
							= false) Then
					If Me._ePackage.HasLoadedOrAssignedValue Then
						Throw New ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.SendPropertyChanging
					Me._ePackageID = value
					Me.SendPropertyChanged("ePackageID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentSequence", DbType:="Int NOT NULL")>  _
		Public Property DocumentSequence() As Integer
			Get
				Return Me._DocumentSequence
			End Get
			Set
				If ((Me._DocumentSequence = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._DocumentSequence = value
					Me.SendPropertyChanged("DocumentSequence")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageType", DbType:="Int NOT NULL")>  _
		Public Property ImageType() As Integer
			Get
				Return Me._ImageType
			End Get
			Set
				If ((Me._ImageType = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ImageType = value
					Me.SendPropertyChanged("ImageType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Image", DbType:="VarBinary(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Image() As System.Data.Linq.Binary
			Get
				Return Me._Image
			End Get
			Set
				If (Object.Equals(Me._Image, value) = false) Then
					Me.SendPropertyChanging
					Me._Image = value
					Me.SendPropertyChanged("Image")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_packageAnnotationsLoaded", DbType:="Bit")>  _
		Public Property packageAnnotationsLoaded() As System.Nullable(Of Boolean)
			Get
				Return Me._packageAnnotationsLoaded
			End Get
			Set
				If (Me._packageAnnotationsLoaded.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._packageAnnotationsLoaded = value
					Me.SendPropertyChanged("packageAnnotationsLoaded")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackage_ePackageImage", Storage:="_ePackage", ThisKey:="ePackageID", OtherKey:="ePackageID", IsForeignKey:=true)>  _
		Public Property ePackage() As ePackage
			Get
				Return Me._ePackage.Entity
			End Get
			Set
				Dim previousValue As ePackage = Me._ePackage.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._ePackage.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing)  _
								= false) Then
						Me._ePackage.Entity = Nothing
						previousValue.ePackageImages.Remove(Me)
					End If
					Me._ePackage.Entity = value
					If ((value Is Nothing)  _
								= false) Then
						value.ePackageImages.Add(Me)
						Me._ePackageID = value.ePackageID
					Else
						Me._ePackageID = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("ePackage")
				End If
			End Set
		End Property
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			If ((Me.PropertyChangedEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
End Namespace
