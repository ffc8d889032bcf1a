Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace BrateNo

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AssessorNumbers")>  _
	Partial Public Class AssessorNumber
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _AssessorID As Integer
		Private _DocID As System.Nullable(Of Integer)
		Private _AssessorNumber As String
		Private _FromReceipt As System.Nullable(Of Boolean)
		Private _Sort As System.Nullable(Of Integer)
		Private _Document As EntityRef(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._Document = CType(Nothing, EntityRef(Of Document))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AssessorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property AssessorID() As Integer
			Get
				Return Me._AssessorID
			End Get
			Set
				If (Object.Equals(Me._AssessorID, value) = false) Then
					Me.SendPropertyChanging
					Me._AssessorID = value
					Me.SendPropertyChanged("AssessorID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AssessorNumber", DbType:="NVarChar(30)")>  _
		Public Property AssessorNumber() As String
			Get
				Return Me._AssessorNumber
			End Get
			Set
				If (Object.Equals(Me._AssessorNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._AssessorNumber = value
					Me.SendPropertyChanged("AssessorNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FromReceipt", DbType:="Bit")>  _
		Public Property FromReceipt() As System.Nullable(Of Boolean)
			Get
				Return Me._FromReceipt
			End Get
			Set
				If (Object.Equals(Me._FromReceipt, value) = false) Then
					Me.SendPropertyChanging
					Me._FromReceipt = value
					Me.SendPropertyChanged("FromReceipt")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort", DbType:="Int")>  _
		Public Property Sort() As System.Nullable(Of Integer)
			Get
				Return Me._Sort
			End Get
			Set
				If (Object.Equals(Me._Sort, value) = false) Then
					Me.SendPropertyChanging
					Me._Sort = value
					Me.SendPropertyChanged("Sort")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_AssessorNumber", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property Document() As Document
			Get
				Return Me._Document.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Document.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Document.Entity = Nothing
						previousValue.AssessorNumbers.Remove(Me)
					End If
					Me._Document.Entity = value
					If ((value Is Nothing) = false) Then
						value.AssessorNumbers.Add(Me)
						Me._DocID = CType(value.DocID, System.Nullable(Of Integer))
					Else
						Me._DocID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Document")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Customers")>  _
	Partial Public Class Customer
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CustomerID As Integer
		Private _Name As String
		Private _Address1 As String
		Private _Address2 As String
		Private _City As String
		Private _State As String
		Private _Zip As String
		Private _Phone As String
		Private _Fax As String
		Private _EMail As String
		Private _Credit As System.Nullable(Of Boolean)
		Private _Debit As System.Nullable(Of Boolean)
		Private _Limit As System.Nullable(Of Integer)
		Private _Active As System.Nullable(Of Boolean)
		Private _AccountType As System.Nullable(Of Integer)
		Private _PrintReturnLabels As System.Nullable(Of Boolean)
		Private _ExternalID As String
		Private _Contact As String
		Private _Notes As String
		Private _EmailReceipts As System.Nullable(Of Boolean)
		Private _SourceTypeID As System.Nullable(Of Integer)
		Private _ReturnMethodID As System.Nullable(Of Integer)
		Private _Password As String
		Private _SelectionName As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CustomerID() As Integer
			Get
				Return Me._CustomerID
			End Get
			Set
				If (Object.Equals(Me._CustomerID, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerID = value
					Me.SendPropertyChanged("CustomerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(50)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address1", DbType:="NVarChar(50)")>  _
		Public Property Address1() As String
			Get
				Return Me._Address1
			End Get
			Set
				If (Object.Equals(Me._Address1, value) = false) Then
					Me.SendPropertyChanging
					Me._Address1 = value
					Me.SendPropertyChanged("Address1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address2", DbType:="NVarChar(50)")>  _
		Public Property Address2() As String
			Get
				Return Me._Address2
			End Get
			Set
				If (Object.Equals(Me._Address2, value) = false) Then
					Me.SendPropertyChanging
					Me._Address2 = value
					Me.SendPropertyChanged("Address2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="NVarChar(50)")>  _
		Public Property City() As String
			Get
				Return Me._City
			End Get
			Set
				If (Object.Equals(Me._City, value) = false) Then
					Me.SendPropertyChanging
					Me._City = value
					Me.SendPropertyChanged("City")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="NVarChar(2)")>  _
		Public Property State() As String
			Get
				Return Me._State
			End Get
			Set
				If (Object.Equals(Me._State, value) = false) Then
					Me.SendPropertyChanging
					Me._State = value
					Me.SendPropertyChanged("State")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Zip", DbType:="NVarChar(15)")>  _
		Public Property Zip() As String
			Get
				Return Me._Zip
			End Get
			Set
				If (Object.Equals(Me._Zip, value) = false) Then
					Me.SendPropertyChanging
					Me._Zip = value
					Me.SendPropertyChanged("Zip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Phone", DbType:="NVarChar(50)")>  _
		Public Property Phone() As String
			Get
				Return Me._Phone
			End Get
			Set
				If (Object.Equals(Me._Phone, value) = false) Then
					Me.SendPropertyChanging
					Me._Phone = value
					Me.SendPropertyChanged("Phone")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Fax", DbType:="NVarChar(50)")>  _
		Public Property Fax() As String
			Get
				Return Me._Fax
			End Get
			Set
				If (Object.Equals(Me._Fax, value) = false) Then
					Me.SendPropertyChanging
					Me._Fax = value
					Me.SendPropertyChanged("Fax")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EMail", DbType:="NVarChar(100)")>  _
		Public Property EMail() As String
			Get
				Return Me._EMail
			End Get
			Set
				If (Object.Equals(Me._EMail, value) = false) Then
					Me.SendPropertyChanging
					Me._EMail = value
					Me.SendPropertyChanged("EMail")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Credit", DbType:="Bit")>  _
		Public Property Credit() As System.Nullable(Of Boolean)
			Get
				Return Me._Credit
			End Get
			Set
				If (Object.Equals(Me._Credit, value) = false) Then
					Me.SendPropertyChanging
					Me._Credit = value
					Me.SendPropertyChanged("Credit")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Debit", DbType:="Bit")>  _
		Public Property Debit() As System.Nullable(Of Boolean)
			Get
				Return Me._Debit
			End Get
			Set
				If (Object.Equals(Me._Debit, value) = false) Then
					Me.SendPropertyChanging
					Me._Debit = value
					Me.SendPropertyChanged("Debit")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Limit", DbType:="Int")>  _
		Public Property Limit() As System.Nullable(Of Integer)
			Get
				Return Me._Limit
			End Get
			Set
				If (Object.Equals(Me._Limit, value) = false) Then
					Me.SendPropertyChanging
					Me._Limit = value
					Me.SendPropertyChanged("Limit")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
		Public Property Active() As System.Nullable(Of Boolean)
			Get
				Return Me._Active
			End Get
			Set
				If (Object.Equals(Me._Active, value) = false) Then
					Me.SendPropertyChanging
					Me._Active = value
					Me.SendPropertyChanged("Active")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountType", DbType:="Int")>  _
		Public Property AccountType() As System.Nullable(Of Integer)
			Get
				Return Me._AccountType
			End Get
			Set
				If (Object.Equals(Me._AccountType, value) = false) Then
					Me.SendPropertyChanging
					Me._AccountType = value
					Me.SendPropertyChanged("AccountType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrintReturnLabels", DbType:="Bit")>  _
		Public Property PrintReturnLabels() As System.Nullable(Of Boolean)
			Get
				Return Me._PrintReturnLabels
			End Get
			Set
				If (Object.Equals(Me._PrintReturnLabels, value) = false) Then
					Me.SendPropertyChanging
					Me._PrintReturnLabels = value
					Me.SendPropertyChanged("PrintReturnLabels")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExternalID", DbType:="NVarChar(20)")>  _
		Public Property ExternalID() As String
			Get
				Return Me._ExternalID
			End Get
			Set
				If (Object.Equals(Me._ExternalID, value) = false) Then
					Me.SendPropertyChanging
					Me._ExternalID = value
					Me.SendPropertyChanged("ExternalID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Contact", DbType:="NVarChar(50)")>  _
		Public Property Contact() As String
			Get
				Return Me._Contact
			End Get
			Set
				If (Object.Equals(Me._Contact, value) = false) Then
					Me.SendPropertyChanging
					Me._Contact = value
					Me.SendPropertyChanged("Contact")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Notes() As String
			Get
				Return Me._Notes
			End Get
			Set
				If (Object.Equals(Me._Notes, value) = false) Then
					Me.SendPropertyChanging
					Me._Notes = value
					Me.SendPropertyChanged("Notes")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailReceipts", DbType:="Bit")>  _
		Public Property EmailReceipts() As System.Nullable(Of Boolean)
			Get
				Return Me._EmailReceipts
			End Get
			Set
				If (Object.Equals(Me._EmailReceipts, value) = false) Then
					Me.SendPropertyChanging
					Me._EmailReceipts = value
					Me.SendPropertyChanged("EmailReceipts")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SourceTypeID", DbType:="Int")>  _
		Public Property SourceTypeID() As System.Nullable(Of Integer)
			Get
				Return Me._SourceTypeID
			End Get
			Set
				If (Object.Equals(Me._SourceTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._SourceTypeID = value
					Me.SendPropertyChanged("SourceTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnMethodID", DbType:="Int")>  _
		Public Property ReturnMethodID() As System.Nullable(Of Integer)
			Get
				Return Me._ReturnMethodID
			End Get
			Set
				If (Object.Equals(Me._ReturnMethodID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnMethodID = value
					Me.SendPropertyChanged("ReturnMethodID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Password", DbType:="NVarChar(32)")>  _
		Public Property Password() As String
			Get
				Return Me._Password
			End Get
			Set
				If (Object.Equals(Me._Password, value) = false) Then
					Me.SendPropertyChanging
					Me._Password = value
					Me.SendPropertyChanged("Password")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SelectionName", DbType:="VarChar(100)")>  _
		Public Property SelectionName() As String
			Get
				Return Me._SelectionName
			End Get
			Set
				If (Object.Equals(Me._SelectionName, value) = false) Then
					Me.SendPropertyChanging
					Me._SelectionName = value
					Me.SendPropertyChanged("SelectionName")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReportDefinitions")>  _
	Partial Public Class ReportDefinition
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ReportDefinitionID As Integer
		Private _Name As String
		Private _Description As String
		Private _ReportType As System.Nullable(Of Integer)
		Private _LayoutData As String
		Private _ReportSubDefinitions As EntitySet(Of ReportSubDefinition)
		
		Public Sub New()
			MyBase.New
			Me._ReportSubDefinitions = New EntitySet(Of ReportSubDefinition)(AddressOf Me.attach_ReportSubDefinitions, AddressOf Me.detach_ReportSubDefinitions)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportDefinitionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ReportDefinitionID() As Integer
			Get
				Return Me._ReportDefinitionID
			End Get
			Set
				If (Object.Equals(Me._ReportDefinitionID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReportDefinitionID = value
					Me.SendPropertyChanged("ReportDefinitionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(50)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NVarChar(1024)")>  _
		Public Property Description() As String
			Get
				Return Me._Description
			End Get
			Set
				If (Object.Equals(Me._Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Description = value
					Me.SendPropertyChanged("Description")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportType", DbType:="Int")>  _
		Public Property ReportType() As System.Nullable(Of Integer)
			Get
				Return Me._ReportType
			End Get
			Set
				If (Object.Equals(Me._ReportType, value) = false) Then
					Me.SendPropertyChanging
					Me._ReportType = value
					Me.SendPropertyChanged("ReportType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LayoutData", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property LayoutData() As String
			Get
				Return Me._LayoutData
			End Get
			Set
				If (Object.Equals(Me._LayoutData, value) = false) Then
					Me.SendPropertyChanging
					Me._LayoutData = value
					Me.SendPropertyChanged("LayoutData")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportDefinition_ReportSubDefinition", Storage:="_ReportSubDefinitions", ThisKey:="ReportDefinitionID", OtherKey:="ReportDefinitionID")>  _
		Public Property ReportSubDefinitions() As EntitySet(Of ReportSubDefinition)
			Get
				Return Me._ReportSubDefinitions
			End Get
			Set
				Me._ReportSubDefinitions.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_ReportSubDefinitions(ByVal entity As ReportSubDefinition)
			Me.SendPropertyChanging
			entity.ReportDefinition = Me
		End Sub
		
		Private Sub detach_ReportSubDefinitions(ByVal entity As ReportSubDefinition)
			Me.SendPropertyChanging
			entity.ReportDefinition = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReportSubDefinitions")>  _
	Partial Public Class ReportSubDefinition
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ReportSubDefinitionID As Integer
		Private _ReportDefinitionID As System.Nullable(Of Integer)
		Private _Name As String
		Private _LayoutData As String
		Private _ReportDefinition As EntityRef(Of ReportDefinition)
		
		Public Sub New()
			MyBase.New
			Me._ReportDefinition = CType(Nothing, EntityRef(Of ReportDefinition))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportSubDefinitionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ReportSubDefinitionID() As Integer
			Get
				Return Me._ReportSubDefinitionID
			End Get
			Set
				If (Object.Equals(Me._ReportSubDefinitionID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReportSubDefinitionID = value
					Me.SendPropertyChanged("ReportSubDefinitionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportDefinitionID", DbType:="Int")>  _
		Public Property ReportDefinitionID() As System.Nullable(Of Integer)
			Get
				Return Me._ReportDefinitionID
			End Get
			Set
				If (Object.Equals(Me._ReportDefinitionID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReportDefinitionID = value
					Me.SendPropertyChanged("ReportDefinitionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(50)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LayoutData", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property LayoutData() As String
			Get
				Return Me._LayoutData
			End Get
			Set
				If (Object.Equals(Me._LayoutData, value) = false) Then
					Me.SendPropertyChanging
					Me._LayoutData = value
					Me.SendPropertyChanged("LayoutData")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportDefinition_ReportSubDefinition", Storage:="_ReportDefinition", ThisKey:="ReportDefinitionID", OtherKey:="ReportDefinitionID", IsForeignKey:=true)>  _
		Public Property ReportDefinition() As ReportDefinition
			Get
				Return Me._ReportDefinition.Entity
			End Get
			Set
				Dim previousValue As ReportDefinition = Me._ReportDefinition.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._ReportDefinition.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._ReportDefinition.Entity = Nothing
						previousValue.ReportSubDefinitions.Remove(Me)
					End If
					Me._ReportDefinition.Entity = value
					If ((value Is Nothing) = false) Then
						value.ReportSubDefinitions.Add(Me)
						Me._ReportDefinitionID = CType(value.ReportDefinitionID, System.Nullable(Of Integer))
					Else
						Me._ReportDefinitionID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("ReportDefinition")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.BookTypes")>  _
	Partial Public Class BookType
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _AutoRoll As System.Nullable(Of Boolean)
		Private _AllowOverage As System.Nullable(Of Boolean)
		Private _BookTypeID As Integer
		Private _TypeName As String
		Private _AutoNumberFormat As String
		Private _AutoNumberLength As System.Nullable(Of Integer)
		Private _CurrentBookID As System.Nullable(Of Integer)
		Private _CurrentBookNumber As System.Nullable(Of Integer)
		Private _MaxPagesPerBook As System.Nullable(Of Integer)
		Private _NextAvailPage As System.Nullable(Of Integer)
		Private _CurrentBookName As String
		Private _IncrementBy As System.Nullable(Of Integer)
		Private _AutoBookEnabled As System.Nullable(Of Boolean)
		Private _CurrentVolCertName As String
		Private _AllowSpanMultipleBooks As System.Nullable(Of Boolean)
		Private _RowVersion As System.Data.Linq.Binary
		Private _PadPage As System.Nullable(Of Boolean)
		Private _PagePaddingCharacter As String
		Private _PagePaddingLength As System.Nullable(Of Integer)
		Private _Instruments As EntitySet(Of Instrument)
		
		Public Sub New()
			MyBase.New
			Me._Instruments = New EntitySet(Of Instrument)(AddressOf Me.attach_Instruments, AddressOf Me.detach_Instruments)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoRoll", DbType:="Bit")>  _
		Public Property AutoRoll() As System.Nullable(Of Boolean)
			Get
				Return Me._AutoRoll
			End Get
			Set
				If (Object.Equals(Me._AutoRoll, value) = false) Then
					Me.SendPropertyChanging
					Me._AutoRoll = value
					Me.SendPropertyChanged("AutoRoll")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AllowOverage", DbType:="Bit")>  _
		Public Property AllowOverage() As System.Nullable(Of Boolean)
			Get
				Return Me._AllowOverage
			End Get
			Set
				If (Object.Equals(Me._AllowOverage, value) = false) Then
					Me.SendPropertyChanging
					Me._AllowOverage = value
					Me.SendPropertyChanged("AllowOverage")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BookTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property BookTypeID() As Integer
			Get
				Return Me._BookTypeID
			End Get
			Set
				If (Object.Equals(Me._BookTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._BookTypeID = value
					Me.SendPropertyChanged("BookTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TypeName", DbType:="NVarChar(30)")>  _
		Public Property TypeName() As String
			Get
				Return Me._TypeName
			End Get
			Set
				If (Object.Equals(Me._TypeName, value) = false) Then
					Me.SendPropertyChanging
					Me._TypeName = value
					Me.SendPropertyChanged("TypeName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoNumberFormat", DbType:="NVarChar(20)")>  _
		Public Property AutoNumberFormat() As String
			Get
				Return Me._AutoNumberFormat
			End Get
			Set
				If (Object.Equals(Me._AutoNumberFormat, value) = false) Then
					Me.SendPropertyChanging
					Me._AutoNumberFormat = value
					Me.SendPropertyChanged("AutoNumberFormat")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoNumberLength", DbType:="Int")>  _
		Public Property AutoNumberLength() As System.Nullable(Of Integer)
			Get
				Return Me._AutoNumberLength
			End Get
			Set
				If (Object.Equals(Me._AutoNumberLength, value) = false) Then
					Me.SendPropertyChanging
					Me._AutoNumberLength = value
					Me.SendPropertyChanged("AutoNumberLength")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentBookID", DbType:="Int")>  _
		Public Property CurrentBookID() As System.Nullable(Of Integer)
			Get
				Return Me._CurrentBookID
			End Get
			Set
				If (Object.Equals(Me._CurrentBookID, value) = false) Then
					Me.SendPropertyChanging
					Me._CurrentBookID = value
					Me.SendPropertyChanged("CurrentBookID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentBookNumber", DbType:="Int")>  _
		Public Property CurrentBookNumber() As System.Nullable(Of Integer)
			Get
				Return Me._CurrentBookNumber
			End Get
			Set
				If (Object.Equals(Me._CurrentBookNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._CurrentBookNumber = value
					Me.SendPropertyChanged("CurrentBookNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxPagesPerBook", DbType:="Int")>  _
		Public Property MaxPagesPerBook() As System.Nullable(Of Integer)
			Get
				Return Me._MaxPagesPerBook
			End Get
			Set
				If (Object.Equals(Me._MaxPagesPerBook, value) = false) Then
					Me.SendPropertyChanging
					Me._MaxPagesPerBook = value
					Me.SendPropertyChanged("MaxPagesPerBook")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailPage", DbType:="Int")>  _
		Public Property NextAvailPage() As System.Nullable(Of Integer)
			Get
				Return Me._NextAvailPage
			End Get
			Set
				If (Object.Equals(Me._NextAvailPage, value) = false) Then
					Me.SendPropertyChanging
					Me._NextAvailPage = value
					Me.SendPropertyChanged("NextAvailPage")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentBookName", DbType:="NVarChar(30)")>  _
		Public Property CurrentBookName() As String
			Get
				Return Me._CurrentBookName
			End Get
			Set
				If (Object.Equals(Me._CurrentBookName, value) = false) Then
					Me.SendPropertyChanging
					Me._CurrentBookName = value
					Me.SendPropertyChanged("CurrentBookName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IncrementBy", DbType:="Int")>  _
		Public Property IncrementBy() As System.Nullable(Of Integer)
			Get
				Return Me._IncrementBy
			End Get
			Set
				If (Object.Equals(Me._IncrementBy, value) = false) Then
					Me.SendPropertyChanging
					Me._IncrementBy = value
					Me.SendPropertyChanged("IncrementBy")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoBookEnabled", DbType:="Bit")>  _
		Public Property AutoBookEnabled() As System.Nullable(Of Boolean)
			Get
				Return Me._AutoBookEnabled
			End Get
			Set
				If (Object.Equals(Me._AutoBookEnabled, value) = false) Then
					Me.SendPropertyChanging
					Me._AutoBookEnabled = value
					Me.SendPropertyChanged("AutoBookEnabled")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentVolCertName", DbType:="NVarChar(10)")>  _
		Public Property CurrentVolCertName() As String
			Get
				Return Me._CurrentVolCertName
			End Get
			Set
				If (Object.Equals(Me._CurrentVolCertName, value) = false) Then
					Me.SendPropertyChanging
					Me._CurrentVolCertName = value
					Me.SendPropertyChanged("CurrentVolCertName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AllowSpanMultipleBooks", DbType:="Bit")>  _
		Public Property AllowSpanMultipleBooks() As System.Nullable(Of Boolean)
			Get
				Return Me._AllowSpanMultipleBooks
			End Get
			Set
				If (Object.Equals(Me._AllowSpanMultipleBooks, value) = false) Then
					Me.SendPropertyChanging
					Me._AllowSpanMultipleBooks = value
					Me.SendPropertyChanged("AllowSpanMultipleBooks")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RowVersion", DbType:="VarBinary(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property RowVersion() As System.Data.Linq.Binary
			Get
				Return Me._RowVersion
			End Get
			Set
				If (Object.Equals(Me._RowVersion, value) = false) Then
					Me.SendPropertyChanging
					Me._RowVersion = value
					Me.SendPropertyChanged("RowVersion")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PadPage", DbType:="Bit")>  _
		Public Property PadPage() As System.Nullable(Of Boolean)
			Get
				Return Me._PadPage
			End Get
			Set
				If (Object.Equals(Me._PadPage, value) = false) Then
					Me.SendPropertyChanging
					Me._PadPage = value
					Me.SendPropertyChanged("PadPage")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PagePaddingCharacter", DbType:="VarChar(1)")>  _
		Public Property PagePaddingCharacter() As String
			Get
				Return Me._PagePaddingCharacter
			End Get
			Set
				If (Object.Equals(Me._PagePaddingCharacter, value) = false) Then
					Me.SendPropertyChanging
					Me._PagePaddingCharacter = value
					Me.SendPropertyChanged("PagePaddingCharacter")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PagePaddingLength", DbType:="Int")>  _
		Public Property PagePaddingLength() As System.Nullable(Of Integer)
			Get
				Return Me._PagePaddingLength
			End Get
			Set
				If (Object.Equals(Me._PagePaddingLength, value) = false) Then
					Me.SendPropertyChanging
					Me._PagePaddingLength = value
					Me.SendPropertyChanged("PagePaddingLength")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="BookType_Instrument", Storage:="_Instruments", ThisKey:="BookTypeID", OtherKey:="BookTypeID")>  _
		Public Property Instruments() As EntitySet(Of Instrument)
			Get
				Return Me._Instruments
			End Get
			Set
				Me._Instruments.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.BookType = Me
		End Sub
		
		Private Sub detach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.BookType = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CashDrawers")>  _
	Partial Public Class CashDrawer
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CashDrawerID As Integer
		Private _Name As String
		Private _Workstation As String
		Private _Active As System.Nullable(Of Boolean)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CashDrawerID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CashDrawerID() As Integer
			Get
				Return Me._CashDrawerID
			End Get
			Set
				If (Object.Equals(Me._CashDrawerID, value) = false) Then
					Me.SendPropertyChanging
					Me._CashDrawerID = value
					Me.SendPropertyChanged("CashDrawerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(50)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="NVarChar(50)")>  _
		Public Property Workstation() As String
			Get
				Return Me._Workstation
			End Get
			Set
				If (Object.Equals(Me._Workstation, value) = false) Then
					Me.SendPropertyChanging
					Me._Workstation = value
					Me.SendPropertyChanged("Workstation")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
		Public Property Active() As System.Nullable(Of Boolean)
			Get
				Return Me._Active
			End Get
			Set
				If (Object.Equals(Me._Active, value) = false) Then
					Me.SendPropertyChanging
					Me._Active = value
					Me.SendPropertyChanged("Active")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Cities")>  _
	Partial Public Class City
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _CityID As Integer
		Private _CityName As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property CityID() As Integer
			Get
				Return Me._CityID
			End Get
			Set
				If (Object.Equals(Me._CityID, value) = false) Then
					Me.SendPropertyChanging
					Me._CityID = value
					Me.SendPropertyChanged("CityID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityName", DbType:="NVarChar(50)")>  _
		Public Property CityName() As String
			Get
				Return Me._CityName
			End Get
			Set
				If (Object.Equals(Me._CityName, value) = false) Then
					Me.SendPropertyChanging
					Me._CityName = value
					Me.SendPropertyChanged("CityName")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CustomFields")>  _
	Partial Public Class CustomField
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _FieldID As Integer
		Private _FieldGroupID As System.Nullable(Of Integer)
		Private _FieldName As String
		Private _FieldType As String
		Private _MaxLength As System.Nullable(Of Integer)
		Private _ListValues As String
		Private _SortOrder As System.Nullable(Of Integer)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property FieldID() As Integer
			Get
				Return Me._FieldID
			End Get
			Set
				If (Object.Equals(Me._FieldID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldID = value
					Me.SendPropertyChanged("FieldID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldGroupID", DbType:="Int")>  _
		Public Property FieldGroupID() As System.Nullable(Of Integer)
			Get
				Return Me._FieldGroupID
			End Get
			Set
				If (Object.Equals(Me._FieldGroupID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldGroupID = value
					Me.SendPropertyChanged("FieldGroupID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldName", DbType:="NVarChar(30)")>  _
		Public Property FieldName() As String
			Get
				Return Me._FieldName
			End Get
			Set
				If (Object.Equals(Me._FieldName, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldName = value
					Me.SendPropertyChanged("FieldName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldType", DbType:="NVarChar(4)")>  _
		Public Property FieldType() As String
			Get
				Return Me._FieldType
			End Get
			Set
				If (Object.Equals(Me._FieldType, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldType = value
					Me.SendPropertyChanged("FieldType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxLength", DbType:="Int")>  _
		Public Property MaxLength() As System.Nullable(Of Integer)
			Get
				Return Me._MaxLength
			End Get
			Set
				If (Object.Equals(Me._MaxLength, value) = false) Then
					Me.SendPropertyChanging
					Me._MaxLength = value
					Me.SendPropertyChanged("MaxLength")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ListValues", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property ListValues() As String
			Get
				Return Me._ListValues
			End Get
			Set
				If (Object.Equals(Me._ListValues, value) = false) Then
					Me.SendPropertyChanging
					Me._ListValues = value
					Me.SendPropertyChanged("ListValues")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
		Public Property SortOrder() As System.Nullable(Of Integer)
			Get
				Return Me._SortOrder
			End Get
			Set
				If (Object.Equals(Me._SortOrder, value) = false) Then
					Me.SendPropertyChanging
					Me._SortOrder = value
					Me.SendPropertyChanged("SortOrder")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CustomFieldGroups")>  _
	Partial Public Class CustomFieldGroup
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _FieldGroupID As Integer
		Private _GroupName As String
		Private _TabName As String
		Private _Instruments As EntitySet(Of Instrument)
		
		Public Sub New()
			MyBase.New
			Me._Instruments = New EntitySet(Of Instrument)(AddressOf Me.attach_Instruments, AddressOf Me.detach_Instruments)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldGroupID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property FieldGroupID() As Integer
			Get
				Return Me._FieldGroupID
			End Get
			Set
				If (Object.Equals(Me._FieldGroupID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldGroupID = value
					Me.SendPropertyChanged("FieldGroupID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GroupName", DbType:="NVarChar(20)")>  _
		Public Property GroupName() As String
			Get
				Return Me._GroupName
			End Get
			Set
				If (Object.Equals(Me._GroupName, value) = false) Then
					Me.SendPropertyChanging
					Me._GroupName = value
					Me.SendPropertyChanged("GroupName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TabName", DbType:="NVarChar(8)")>  _
		Public Property TabName() As String
			Get
				Return Me._TabName
			End Get
			Set
				If (Object.Equals(Me._TabName, value) = false) Then
					Me.SendPropertyChanging
					Me._TabName = value
					Me.SendPropertyChanged("TabName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CustomFieldGroup_Instrument", Storage:="_Instruments", ThisKey:="FieldGroupID", OtherKey:="FieldGroupID")>  _
		Public Property Instruments() As EntitySet(Of Instrument)
			Get
				Return Me._Instruments
			End Get
			Set
				Me._Instruments.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.CustomFieldGroup = Me
		End Sub
		
		Private Sub detach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.CustomFieldGroup = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CustomFieldValues")>  _
	Partial Public Class CustomFieldValue
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _FieldValueID As Integer
		Private _FieldID As System.Nullable(Of Integer)
		Private _DocID As System.Nullable(Of Integer)
		Private _FieldValue As String
		Private _Document As EntityRef(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._Document = CType(Nothing, EntityRef(Of Document))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldValueID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property FieldValueID() As Integer
			Get
				Return Me._FieldValueID
			End Get
			Set
				If (Object.Equals(Me._FieldValueID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldValueID = value
					Me.SendPropertyChanged("FieldValueID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldID", DbType:="Int")>  _
		Public Property FieldID() As System.Nullable(Of Integer)
			Get
				Return Me._FieldID
			End Get
			Set
				If (Object.Equals(Me._FieldID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldID = value
					Me.SendPropertyChanged("FieldID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldValue", DbType:="NVarChar(256)")>  _
		Public Property FieldValue() As String
			Get
				Return Me._FieldValue
			End Get
			Set
				If (Object.Equals(Me._FieldValue, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldValue = value
					Me.SendPropertyChanged("FieldValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_CustomFieldValue", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property Document() As Document
			Get
				Return Me._Document.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Document.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Document.Entity = Nothing
						previousValue.CustomFieldValues.Remove(Me)
					End If
					Me._Document.Entity = value
					If ((value Is Nothing) = false) Then
						value.CustomFieldValues.Add(Me)
						Me._DocID = CType(value.DocID, System.Nullable(Of Integer))
					Else
						Me._DocID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Document")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Departments")>  _
	Partial Public Class Department
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _DeptID As Integer
		Private _DeptName As String
		Private _UseAutoNumber As System.Nullable(Of Boolean)
		Private _DocNumberPrefix As String
		Private _DocNumberLength As System.Nullable(Of Integer)
		Private _NextAvailNumber As System.Nullable(Of Integer)
		Private _Active As System.Nullable(Of Boolean)
		Private _ExportToDALDADEX As System.Nullable(Of Boolean)
		Private _DocNumberFormat As String
		Private _DocNumberMask As String
		Private _DeptCode As String
		Private _OfficeName As String
		Private _ExportToiDoc As System.Nullable(Of Boolean)
		Private _UseAutoNumberDirectIndex As System.Nullable(Of Boolean)
		Private _ShowValidatedDate As System.Nullable(Of Boolean)
		Private _ShowValidatedTodayOnSearch As System.Nullable(Of Boolean)
		Private _ShowOtherValidatedDateOnSearch As System.Nullable(Of Boolean)
		Private _DateValidatedOnSearch As System.Nullable(Of Date)
		Private _PriaTranslationValue As System.Nullable(Of Integer)
		Private _ResetNextAvailableDocumentNumberYearly As System.Nullable(Of Boolean)
		Private _UserDepts As EntitySet(Of UserDept)
		Private _Documents As EntitySet(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._UserDepts = New EntitySet(Of UserDept)(AddressOf Me.attach_UserDepts, AddressOf Me.detach_UserDepts)
			Me._Documents = New EntitySet(Of Document)(AddressOf Me.attach_Documents, AddressOf Me.detach_Documents)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property DeptID() As Integer
			Get
				Return Me._DeptID
			End Get
			Set
				If (Object.Equals(Me._DeptID, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptID = value
					Me.SendPropertyChanged("DeptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptName", DbType:="NVarChar(18)")>  _
		Public Property DeptName() As String
			Get
				Return Me._DeptName
			End Get
			Set
				If (Object.Equals(Me._DeptName, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptName = value
					Me.SendPropertyChanged("DeptName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UseAutoNumber", DbType:="Bit")>  _
		Public Property UseAutoNumber() As System.Nullable(Of Boolean)
			Get
				Return Me._UseAutoNumber
			End Get
			Set
				If (Object.Equals(Me._UseAutoNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._UseAutoNumber = value
					Me.SendPropertyChanged("UseAutoNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberPrefix", DbType:="NVarChar(8)")>  _
		Public Property DocNumberPrefix() As String
			Get
				Return Me._DocNumberPrefix
			End Get
			Set
				If (Object.Equals(Me._DocNumberPrefix, value) = false) Then
					Me.SendPropertyChanging
					Me._DocNumberPrefix = value
					Me.SendPropertyChanged("DocNumberPrefix")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberLength", DbType:="Int")>  _
		Public Property DocNumberLength() As System.Nullable(Of Integer)
			Get
				Return Me._DocNumberLength
			End Get
			Set
				If (Object.Equals(Me._DocNumberLength, value) = false) Then
					Me.SendPropertyChanging
					Me._DocNumberLength = value
					Me.SendPropertyChanged("DocNumberLength")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailNumber", DbType:="Int")>  _
		Public Property NextAvailNumber() As System.Nullable(Of Integer)
			Get
				Return Me._NextAvailNumber
			End Get
			Set
				If (Object.Equals(Me._NextAvailNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._NextAvailNumber = value
					Me.SendPropertyChanged("NextAvailNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
		Public Property Active() As System.Nullable(Of Boolean)
			Get
				Return Me._Active
			End Get
			Set
				If (Object.Equals(Me._Active, value) = false) Then
					Me.SendPropertyChanging
					Me._Active = value
					Me.SendPropertyChanged("Active")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExportToDALDADEX", DbType:="Bit")>  _
		Public Property ExportToDALDADEX() As System.Nullable(Of Boolean)
			Get
				Return Me._ExportToDALDADEX
			End Get
			Set
				If (Object.Equals(Me._ExportToDALDADEX, value) = false) Then
					Me.SendPropertyChanging
					Me._ExportToDALDADEX = value
					Me.SendPropertyChanged("ExportToDALDADEX")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberFormat", DbType:="NVarChar(40)")>  _
		Public Property DocNumberFormat() As String
			Get
				Return Me._DocNumberFormat
			End Get
			Set
				If (Object.Equals(Me._DocNumberFormat, value) = false) Then
					Me.SendPropertyChanging
					Me._DocNumberFormat = value
					Me.SendPropertyChanged("DocNumberFormat")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberMask", DbType:="NVarChar(40)")>  _
		Public Property DocNumberMask() As String
			Get
				Return Me._DocNumberMask
			End Get
			Set
				If (Object.Equals(Me._DocNumberMask, value) = false) Then
					Me.SendPropertyChanging
					Me._DocNumberMask = value
					Me.SendPropertyChanged("DocNumberMask")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptCode", DbType:="NVarChar(10)")>  _
		Public Property DeptCode() As String
			Get
				Return Me._DeptCode
			End Get
			Set
				If (Object.Equals(Me._DeptCode, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptCode = value
					Me.SendPropertyChanged("DeptCode")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OfficeName", DbType:="NVarChar(50)")>  _
		Public Property OfficeName() As String
			Get
				Return Me._OfficeName
			End Get
			Set
				If (Object.Equals(Me._OfficeName, value) = false) Then
					Me.SendPropertyChanging
					Me._OfficeName = value
					Me.SendPropertyChanged("OfficeName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExportToiDoc", DbType:="Bit")>  _
		Public Property ExportToiDoc() As System.Nullable(Of Boolean)
			Get
				Return Me._ExportToiDoc
			End Get
			Set
				If (Object.Equals(Me._ExportToiDoc, value) = false) Then
					Me.SendPropertyChanging
					Me._ExportToiDoc = value
					Me.SendPropertyChanged("ExportToiDoc")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UseAutoNumberDirectIndex", DbType:="Bit")>  _
		Public Property UseAutoNumberDirectIndex() As System.Nullable(Of Boolean)
			Get
				Return Me._UseAutoNumberDirectIndex
			End Get
			Set
				If (Object.Equals(Me._UseAutoNumberDirectIndex, value) = false) Then
					Me.SendPropertyChanging
					Me._UseAutoNumberDirectIndex = value
					Me.SendPropertyChanged("UseAutoNumberDirectIndex")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowValidatedDate", DbType:="Bit")>  _
		Public Property ShowValidatedDate() As System.Nullable(Of Boolean)
			Get
				Return Me._ShowValidatedDate
			End Get
			Set
				If (Object.Equals(Me._ShowValidatedDate, value) = false) Then
					Me.SendPropertyChanging
					Me._ShowValidatedDate = value
					Me.SendPropertyChanged("ShowValidatedDate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowValidatedTodayOnSearch", DbType:="Bit")>  _
		Public Property ShowValidatedTodayOnSearch() As System.Nullable(Of Boolean)
			Get
				Return Me._ShowValidatedTodayOnSearch
			End Get
			Set
				If (Object.Equals(Me._ShowValidatedTodayOnSearch, value) = false) Then
					Me.SendPropertyChanging
					Me._ShowValidatedTodayOnSearch = value
					Me.SendPropertyChanged("ShowValidatedTodayOnSearch")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowOtherValidatedDateOnSearch", DbType:="Bit")>  _
		Public Property ShowOtherValidatedDateOnSearch() As System.Nullable(Of Boolean)
			Get
				Return Me._ShowOtherValidatedDateOnSearch
			End Get
			Set
				If (Object.Equals(Me._ShowOtherValidatedDateOnSearch, value) = false) Then
					Me.SendPropertyChanging
					Me._ShowOtherValidatedDateOnSearch = value
					Me.SendPropertyChanged("ShowOtherValidatedDateOnSearch")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateValidatedOnSearch", DbType:="DateTime")>  _
		Public Property DateValidatedOnSearch() As System.Nullable(Of Date)
			Get
				Return Me._DateValidatedOnSearch
			End Get
			Set
				If (Object.Equals(Me._DateValidatedOnSearch, value) = false) Then
					Me.SendPropertyChanging
					Me._DateValidatedOnSearch = value
					Me.SendPropertyChanged("DateValidatedOnSearch")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PriaTranslationValue", DbType:="Int")>  _
		Public Property PriaTranslationValue() As System.Nullable(Of Integer)
			Get
				Return Me._PriaTranslationValue
			End Get
			Set
				If (Object.Equals(Me._PriaTranslationValue, value) = false) Then
					Me.SendPropertyChanging
					Me._PriaTranslationValue = value
					Me.SendPropertyChanged("PriaTranslationValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ResetNextAvailableDocumentNumberYearly", DbType:="Bit")>  _
		Public Property ResetNextAvailableDocumentNumberYearly() As System.Nullable(Of Boolean)
			Get
				Return Me._ResetNextAvailableDocumentNumberYearly
			End Get
			Set
				If (Object.Equals(Me._ResetNextAvailableDocumentNumberYearly, value) = false) Then
					Me.SendPropertyChanging
					Me._ResetNextAvailableDocumentNumberYearly = value
					Me.SendPropertyChanged("ResetNextAvailableDocumentNumberYearly")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_UserDept", Storage:="_UserDepts", ThisKey:="DeptID", OtherKey:="DeptID")>  _
		Public Property UserDepts() As EntitySet(Of UserDept)
			Get
				Return Me._UserDepts
			End Get
			Set
				Me._UserDepts.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_Document", Storage:="_Documents", ThisKey:="DeptID", OtherKey:="DepartmentID")>  _
		Public Property Documents() As EntitySet(Of Document)
			Get
				Return Me._Documents
			End Get
			Set
				Me._Documents.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_UserDepts(ByVal entity As UserDept)
			Me.SendPropertyChanging
			entity.Department = Me
		End Sub
		
		Private Sub detach_UserDepts(ByVal entity As UserDept)
			Me.SendPropertyChanging
			entity.Department = Nothing
		End Sub
		
		Private Sub attach_Documents(ByVal entity As Document)
			Me.SendPropertyChanging
			entity.Department = Me
		End Sub
		
		Private Sub detach_Documents(ByVal entity As Document)
			Me.SendPropertyChanging
			entity.Department = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DeptInstruments")>  _
	Partial Public Class DeptInstrument
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _DeptID As System.Nullable(Of Integer)
		Private _DeptInstrumentID As Integer
		Private _FeeStructureID As System.Nullable(Of Integer)
		Private _InstrumentID As System.Nullable(Of Integer)
		Private _FeeStructure As EntityRef(Of FeeStructure)
		Private _Instrument As EntityRef(Of Instrument)
		
		Public Sub New()
			MyBase.New
			Me._FeeStructure = CType(Nothing, EntityRef(Of FeeStructure))
			Me._Instrument = CType(Nothing, EntityRef(Of Instrument))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int")>  _
		Public Property DeptID() As System.Nullable(Of Integer)
			Get
				Return Me._DeptID
			End Get
			Set
				If (Object.Equals(Me._DeptID, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptID = value
					Me.SendPropertyChanged("DeptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptInstrumentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property DeptInstrumentID() As Integer
			Get
				Return Me._DeptInstrumentID
			End Get
			Set
				If (Object.Equals(Me._DeptInstrumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptInstrumentID = value
					Me.SendPropertyChanged("DeptInstrumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeStructureID", DbType:="Int")>  _
		Public Property FeeStructureID() As System.Nullable(Of Integer)
			Get
				Return Me._FeeStructureID
			End Get
			Set
				If (Object.Equals(Me._FeeStructureID, value) = false) Then
					Me.SendPropertyChanging
					Me._FeeStructureID = value
					Me.SendPropertyChanged("FeeStructureID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int")>  _
		Public Property InstrumentID() As System.Nullable(Of Integer)
			Get
				Return Me._InstrumentID
			End Get
			Set
				If (Object.Equals(Me._InstrumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._InstrumentID = value
					Me.SendPropertyChanged("InstrumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FeeStructure_DeptInstrument", Storage:="_FeeStructure", ThisKey:="FeeStructureID", OtherKey:="FeeStructureID", IsForeignKey:=true)>  _
		Public Property FeeStructure() As FeeStructure
			Get
				Return Me._FeeStructure.Entity
			End Get
			Set
				Dim previousValue As FeeStructure = Me._FeeStructure.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._FeeStructure.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._FeeStructure.Entity = Nothing
						previousValue.DeptInstruments.Remove(Me)
					End If
					Me._FeeStructure.Entity = value
					If ((value Is Nothing) = false) Then
						value.DeptInstruments.Add(Me)
						Me._FeeStructureID = CType(value.FeeStructureID, System.Nullable(Of Integer))
					Else
						Me._FeeStructureID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("FeeStructure")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Instrument_DeptInstrument", Storage:="_Instrument", ThisKey:="InstrumentID", OtherKey:="InstrumentID", IsForeignKey:=true)>  _
		Public Property Instrument() As Instrument
			Get
				Return Me._Instrument.Entity
			End Get
			Set
				Dim previousValue As Instrument = Me._Instrument.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Instrument.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Instrument.Entity = Nothing
						previousValue.DeptInstruments.Remove(Me)
					End If
					Me._Instrument.Entity = value
					If ((value Is Nothing) = false) Then
						value.DeptInstruments.Add(Me)
						Me._InstrumentID = CType(value.InstrumentID, System.Nullable(Of Integer))
					Else
						Me._InstrumentID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Instrument")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DocInstruments")>  _
	Partial Public Class DocInstrument
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _DocID As Integer
		Private _InstrumentID As Integer
		Private _IsPrimary As System.Nullable(Of Boolean)
		Private _Book As String
		Private _VolCert As String
		Private _Page As String
		Private _Instrument As EntityRef(Of Instrument)
		Private _Document As EntityRef(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._Instrument = CType(Nothing, EntityRef(Of Instrument))
			Me._Document = CType(Nothing, EntityRef(Of Document))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
		Public Property DocID() As Integer
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
		Public Property InstrumentID() As Integer
			Get
				Return Me._InstrumentID
			End Get
			Set
				If (Object.Equals(Me._InstrumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._InstrumentID = value
					Me.SendPropertyChanged("InstrumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsPrimary", DbType:="Bit")>  _
		Public Property IsPrimary() As System.Nullable(Of Boolean)
			Get
				Return Me._IsPrimary
			End Get
			Set
				If (Object.Equals(Me._IsPrimary, value) = false) Then
					Me.SendPropertyChanging
					Me._IsPrimary = value
					Me.SendPropertyChanged("IsPrimary")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Book", DbType:="NVarChar(30)")>  _
		Public Property Book() As String
			Get
				Return Me._Book
			End Get
			Set
				If (Object.Equals(Me._Book, value) = false) Then
					Me.SendPropertyChanging
					Me._Book = value
					Me.SendPropertyChanged("Book")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VolCert", DbType:="NVarChar(10)")>  _
		Public Property VolCert() As String
			Get
				Return Me._VolCert
			End Get
			Set
				If (Object.Equals(Me._VolCert, value) = false) Then
					Me.SendPropertyChanging
					Me._VolCert = value
					Me.SendPropertyChanged("VolCert")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="NVarChar(10)")>  _
		Public Property Page() As String
			Get
				Return Me._Page
			End Get
			Set
				If (Object.Equals(Me._Page, value) = false) Then
					Me.SendPropertyChanging
					Me._Page = value
					Me.SendPropertyChanged("Page")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Instrument_DocInstrument", Storage:="_Instrument", ThisKey:="InstrumentID", OtherKey:="InstrumentID", IsForeignKey:=true)>  _
		Public Property Instrument() As Instrument
			Get
				Return Me._Instrument.Entity
			End Get
			Set
				Dim previousValue As Instrument = Me._Instrument.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Instrument.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Instrument.Entity = Nothing
						previousValue.DocInstruments.Remove(Me)
					End If
					Me._Instrument.Entity = value
					If ((value Is Nothing) = false) Then
						value.DocInstruments.Add(Me)
						Me._InstrumentID = CType(value.InstrumentID, Integer)
					Else
						Me._InstrumentID = CType(Nothing, Integer)
					End If
					Me.SendPropertyChanged("Instrument")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_DocInstrument", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property Document() As Document
			Get
				Return Me._Document.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Document.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Document.Entity = Nothing
						previousValue.DocInstruments.Remove(Me)
					End If
					Me._Document.Entity = value
					If ((value Is Nothing) = false) Then
						value.DocInstruments.Add(Me)
						Me._DocID = CType(value.DocID, Integer)
					Else
						Me._DocID = CType(Nothing, Integer)
					End If
					Me.SendPropertyChanged("Document")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.EventLog")>  _
	Partial Public Class EventLog
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _EntryID As Integer
		Private _Title As String
		Private _UserID As System.Nullable(Of Integer)
		Private _EventDateTime As System.Nullable(Of Date)
		Private _Details As String
		Private _ItemType As System.Nullable(Of Integer)
		Private _ItemID As System.Nullable(Of Integer)
		Private _Workstation As String
		Private _DueDateTime As System.Nullable(Of Date)
		Private _WorkflowTaskID As System.Nullable(Of Integer)
		Private _EntryDateTime As System.Nullable(Of Date)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EntryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property EntryID() As Integer
			Get
				Return Me._EntryID
			End Get
			Set
				If (Object.Equals(Me._EntryID, value) = false) Then
					Me.SendPropertyChanging
					Me._EntryID = value
					Me.SendPropertyChanged("EntryID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Title() As String
			Get
				Return Me._Title
			End Get
			Set
				If (Object.Equals(Me._Title, value) = false) Then
					Me.SendPropertyChanging
					Me._Title = value
					Me.SendPropertyChanged("Title")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
		Public Property UserID() As System.Nullable(Of Integer)
			Get
				Return Me._UserID
			End Get
			Set
				If (Object.Equals(Me._UserID, value) = false) Then
					Me.SendPropertyChanging
					Me._UserID = value
					Me.SendPropertyChanged("UserID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EventDateTime", DbType:="DateTime")>  _
		Public Property EventDateTime() As System.Nullable(Of Date)
			Get
				Return Me._EventDateTime
			End Get
			Set
				If (Object.Equals(Me._EventDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._EventDateTime = value
					Me.SendPropertyChanged("EventDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Details", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Details() As String
			Get
				Return Me._Details
			End Get
			Set
				If (Object.Equals(Me._Details, value) = false) Then
					Me.SendPropertyChanging
					Me._Details = value
					Me.SendPropertyChanged("Details")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemType", DbType:="Int")>  _
		Public Property ItemType() As System.Nullable(Of Integer)
			Get
				Return Me._ItemType
			End Get
			Set
				If (Object.Equals(Me._ItemType, value) = false) Then
					Me.SendPropertyChanging
					Me._ItemType = value
					Me.SendPropertyChanged("ItemType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemID", DbType:="Int")>  _
		Public Property ItemID() As System.Nullable(Of Integer)
			Get
				Return Me._ItemID
			End Get
			Set
				If (Object.Equals(Me._ItemID, value) = false) Then
					Me.SendPropertyChanging
					Me._ItemID = value
					Me.SendPropertyChanged("ItemID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Workstation() As String
			Get
				Return Me._Workstation
			End Get
			Set
				If (Object.Equals(Me._Workstation, value) = false) Then
					Me.SendPropertyChanging
					Me._Workstation = value
					Me.SendPropertyChanged("Workstation")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueDateTime", DbType:="DateTime")>  _
		Public Property DueDateTime() As System.Nullable(Of Date)
			Get
				Return Me._DueDateTime
			End Get
			Set
				If (Object.Equals(Me._DueDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._DueDateTime = value
					Me.SendPropertyChanged("DueDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskID", DbType:="Int")>  _
		Public Property WorkflowTaskID() As System.Nullable(Of Integer)
			Get
				Return Me._WorkflowTaskID
			End Get
			Set
				If (Object.Equals(Me._WorkflowTaskID, value) = false) Then
					Me.SendPropertyChanging
					Me._WorkflowTaskID = value
					Me.SendPropertyChanged("WorkflowTaskID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EntryDateTime", DbType:="DateTime")>  _
		Public Property EntryDateTime() As System.Nullable(Of Date)
			Get
				Return Me._EntryDateTime
			End Get
			Set
				If (Object.Equals(Me._EntryDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._EntryDateTime = value
					Me.SendPropertyChanged("EntryDateTime")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FileNumberGroups")>  _
	Partial Public Class FileNumberGroup
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ID As Integer
		Private _Name As String
		Private _FieldLabel As String
		Private _AutoFileEnabled As System.Nullable(Of Boolean)
		Private _NextAvailFileNumber As System.Nullable(Of Integer)
		Private _ConditionalStatement As String
		Private _Instruments As EntitySet(Of Instrument)
		
		Public Sub New()
			MyBase.New
			Me._Instruments = New EntitySet(Of Instrument)(AddressOf Me.attach_Instruments, AddressOf Me.detach_Instruments)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				If (Object.Equals(Me._ID, value) = false) Then
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(150)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldLabel", DbType:="VarChar(50)")>  _
		Public Property FieldLabel() As String
			Get
				Return Me._FieldLabel
			End Get
			Set
				If (Object.Equals(Me._FieldLabel, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldLabel = value
					Me.SendPropertyChanged("FieldLabel")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoFileEnabled", DbType:="Bit")>  _
		Public Property AutoFileEnabled() As System.Nullable(Of Boolean)
			Get
				Return Me._AutoFileEnabled
			End Get
			Set
				If (Object.Equals(Me._AutoFileEnabled, value) = false) Then
					Me.SendPropertyChanging
					Me._AutoFileEnabled = value
					Me.SendPropertyChanged("AutoFileEnabled")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailFileNumber", DbType:="Int")>  _
		Public Property NextAvailFileNumber() As System.Nullable(Of Integer)
			Get
				Return Me._NextAvailFileNumber
			End Get
			Set
				If (Object.Equals(Me._NextAvailFileNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._NextAvailFileNumber = value
					Me.SendPropertyChanged("NextAvailFileNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ConditionalStatement", DbType:="VarChar(100)")>  _
		Public Property ConditionalStatement() As String
			Get
				Return Me._ConditionalStatement
			End Get
			Set
				If (Object.Equals(Me._ConditionalStatement, value) = false) Then
					Me.SendPropertyChanging
					Me._ConditionalStatement = value
					Me.SendPropertyChanged("ConditionalStatement")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FileNumberGroup_Instrument", Storage:="_Instruments", ThisKey:="ID", OtherKey:="FileNumberGroupID")>  _
		Public Property Instruments() As EntitySet(Of Instrument)
			Get
				Return Me._Instruments
			End Get
			Set
				Me._Instruments.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.FileNumberGroup = Me
		End Sub
		
		Private Sub detach_Instruments(ByVal entity As Instrument)
			Me.SendPropertyChanging
			entity.FileNumberGroup = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.GridViews")>  _
	Partial Public Class GridView
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _GridViewID As Integer
		Private _Name As String
		Private _UserID As System.Nullable(Of Integer)
		Private _GridViewTypeID As System.Nullable(Of Integer)
		Private _ViewData As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GridViewID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property GridViewID() As Integer
			Get
				Return Me._GridViewID
			End Get
			Set
				If (Object.Equals(Me._GridViewID, value) = false) Then
					Me.SendPropertyChanging
					Me._GridViewID = value
					Me.SendPropertyChanged("GridViewID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
		Public Property UserID() As System.Nullable(Of Integer)
			Get
				Return Me._UserID
			End Get
			Set
				If (Object.Equals(Me._UserID, value) = false) Then
					Me.SendPropertyChanging
					Me._UserID = value
					Me.SendPropertyChanged("UserID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GridViewTypeID", DbType:="Int")>  _
		Public Property GridViewTypeID() As System.Nullable(Of Integer)
			Get
				Return Me._GridViewTypeID
			End Get
			Set
				If (Object.Equals(Me._GridViewTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._GridViewTypeID = value
					Me.SendPropertyChanged("GridViewTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ViewData", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property ViewData() As String
			Get
				Return Me._ViewData
			End Get
			Set
				If (Object.Equals(Me._ViewData, value) = false) Then
					Me.SendPropertyChanging
					Me._ViewData = value
					Me.SendPropertyChanged("ViewData")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.GridViewTypes")>  _
	Partial Public Class GridViewType
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _GridViewTypeID As Integer
		Private _Name As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GridViewTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
		Public Property GridViewTypeID() As Integer
			Get
				Return Me._GridViewTypeID
			End Get
			Set
				If (Object.Equals(Me._GridViewTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._GridViewTypeID = value
					Me.SendPropertyChanged("GridViewTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(25)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Holidays")>  _
	Partial Public Class Holiday
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _HolidayID As Integer
		Private _Name As String
		Private _Month As System.Nullable(Of Integer)
		Private _Day As System.Nullable(Of Integer)
		Private _Week As System.Nullable(Of Integer)
		Private _DayOfWeek As System.Nullable(Of Integer)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HolidayID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property HolidayID() As Integer
			Get
				Return Me._HolidayID
			End Get
			Set
				If (Object.Equals(Me._HolidayID, value) = false) Then
					Me.SendPropertyChanging
					Me._HolidayID = value
					Me.SendPropertyChanged("HolidayID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(30)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Month", DbType:="Int")>  _
		Public Property Month() As System.Nullable(Of Integer)
			Get
				Return Me._Month
			End Get
			Set
				If (Object.Equals(Me._Month, value) = false) Then
					Me.SendPropertyChanging
					Me._Month = value
					Me.SendPropertyChanged("Month")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Day", DbType:="Int")>  _
		Public Property Day() As System.Nullable(Of Integer)
			Get
				Return Me._Day
			End Get
			Set
				If (Object.Equals(Me._Day, value) = false) Then
					Me.SendPropertyChanging
					Me._Day = value
					Me.SendPropertyChanged("Day")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Week", DbType:="Int")>  _
		Public Property Week() As System.Nullable(Of Integer)
			Get
				Return Me._Week
			End Get
			Set
				If (Object.Equals(Me._Week, value) = false) Then
					Me.SendPropertyChanging
					Me._Week = value
					Me.SendPropertyChanged("Week")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DayOfWeek", DbType:="Int")>  _
		Public Property DayOfWeek() As System.Nullable(Of Integer)
			Get
				Return Me._DayOfWeek
			End Get
			Set
				If (Object.Equals(Me._DayOfWeek, value) = false) Then
					Me.SendPropertyChanging
					Me._DayOfWeek = value
					Me.SendPropertyChanged("DayOfWeek")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Images")>  _
	Partial Public Class Image
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ImageID As Integer
		Private _DocID As System.Nullable(Of Integer)
		Private _RelativePath As String
		Private _Filename As String
		Private _PageNumber As System.Nullable(Of Integer)
		Private _ImageTypeID As System.Nullable(Of Integer)
		Private _LastModified As System.Nullable(Of Date)
		Private _Document As EntityRef(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._Document = CType(Nothing, EntityRef(Of Document))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ImageID() As Integer
			Get
				Return Me._ImageID
			End Get
			Set
				If (Object.Equals(Me._ImageID, value) = false) Then
					Me.SendPropertyChanging
					Me._ImageID = value
					Me.SendPropertyChanged("ImageID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelativePath", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property RelativePath() As String
			Get
				Return Me._RelativePath
			End Get
			Set
				If (Object.Equals(Me._RelativePath, value) = false) Then
					Me.SendPropertyChanging
					Me._RelativePath = value
					Me.SendPropertyChanged("RelativePath")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Filename", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Filename() As String
			Get
				Return Me._Filename
			End Get
			Set
				If (Object.Equals(Me._Filename, value) = false) Then
					Me.SendPropertyChanging
					Me._Filename = value
					Me.SendPropertyChanged("Filename")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageNumber", DbType:="Int")>  _
		Public Property PageNumber() As System.Nullable(Of Integer)
			Get
				Return Me._PageNumber
			End Get
			Set
				If (Object.Equals(Me._PageNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._PageNumber = value
					Me.SendPropertyChanged("PageNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageTypeID", DbType:="Int")>  _
		Public Property ImageTypeID() As System.Nullable(Of Integer)
			Get
				Return Me._ImageTypeID
			End Get
			Set
				If (Object.Equals(Me._ImageTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._ImageTypeID = value
					Me.SendPropertyChanged("ImageTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModified", DbType:="DateTime")>  _
		Public Property LastModified() As System.Nullable(Of Date)
			Get
				Return Me._LastModified
			End Get
			Set
				If (Object.Equals(Me._LastModified, value) = false) Then
					Me.SendPropertyChanging
					Me._LastModified = value
					Me.SendPropertyChanged("LastModified")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Image", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property Document() As Document
			Get
				Return Me._Document.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Document.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Document.Entity = Nothing
						previousValue.Images.Remove(Me)
					End If
					Me._Document.Entity = value
					If ((value Is Nothing) = false) Then
						value.Images.Add(Me)
						Me._DocID = CType(value.DocID, System.Nullable(Of Integer))
					Else
						Me._DocID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Document")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ImageTypes")>  _
	Partial Public Class ImageType
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ImageTypeID As Integer
		Private _Name As String
		Private _Private As System.Nullable(Of Boolean)
		Private _ExportToiDoc As System.Nullable(Of Boolean)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ImageTypeID() As Integer
			Get
				Return Me._ImageTypeID
			End Get
			Set
				If (Object.Equals(Me._ImageTypeID, value) = false) Then
					Me.SendPropertyChanging
					Me._ImageTypeID = value
					Me.SendPropertyChanged("ImageTypeID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(30)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Private", DbType:="Bit")>  _
		Public Property [Private]() As System.Nullable(Of Boolean)
			Get
				Return Me._Private
			End Get
			Set
				If (Object.Equals(Me._Private, value) = false) Then
					Me.SendPropertyChanging
					Me._Private = value
					Me.SendPropertyChanged("Private")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExportToiDoc", DbType:="Bit")>  _
		Public Property ExportToiDoc() As System.Nullable(Of Boolean)
			Get
				Return Me._ExportToiDoc
			End Get
			Set
				If (Object.Equals(Me._ExportToiDoc, value) = false) Then
					Me.SendPropertyChanging
					Me._ExportToiDoc = value
					Me.SendPropertyChanged("ExportToiDoc")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.InstrumentGroups")>  _
	Partial Public Class InstrumentGroup
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ID As Integer
		Private _Name As String
		Private _Description As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				If (Object.Equals(Me._ID, value) = false) Then
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(150)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NVarChar(250)")>  _
		Public Property Description() As String
			Get
				Return Me._Description
			End Get
			Set
				If (Object.Equals(Me._Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Description = value
					Me.SendPropertyChanged("Description")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.InstrumentGroupInstruments")>  _
	Partial Public Class InstrumentGroupInstrument
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ID As Integer
		Private _InstrumentGroupID As System.Nullable(Of Integer)
		Private _InstrumentID As System.Nullable(Of Integer)
		Private _Instrument As EntityRef(Of Instrument)
		
		Public Sub New()
			MyBase.New
			Me._Instrument = CType(Nothing, EntityRef(Of Instrument))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ID() As Integer
			Get
				Return Me._ID
			End Get
			Set
				If (Object.Equals(Me._ID, value) = false) Then
					Me.SendPropertyChanging
					Me._ID = value
					Me.SendPropertyChanged("ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentGroupID", DbType:="Int")>  _
		Public Property InstrumentGroupID() As System.Nullable(Of Integer)
			Get
				Return Me._InstrumentGroupID
			End Get
			Set
				If (Object.Equals(Me._InstrumentGroupID, value) = false) Then
					Me.SendPropertyChanging
					Me._InstrumentGroupID = value
					Me.SendPropertyChanged("InstrumentGroupID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int")>  _
		Public Property InstrumentID() As System.Nullable(Of Integer)
			Get
				Return Me._InstrumentID
			End Get
			Set
				If (Object.Equals(Me._InstrumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._InstrumentID = value
					Me.SendPropertyChanged("InstrumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Instrument_InstrumentGroupInstrument", Storage:="_Instrument", ThisKey:="InstrumentID", OtherKey:="InstrumentID", IsForeignKey:=true)>  _
		Public Property Instrument() As Instrument
			Get
				Return Me._Instrument.Entity
			End Get
			Set
				Dim previousValue As Instrument = Me._Instrument.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Instrument.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Instrument.Entity = Nothing
						previousValue.InstrumentGroupInstruments.Remove(Me)
					End If
					Me._Instrument.Entity = value
					If ((value Is Nothing) = false) Then
						value.InstrumentGroupInstruments.Add(Me)
						Me._InstrumentID = CType(value.InstrumentID, System.Nullable(Of Integer))
					Else
						Me._InstrumentID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Instrument")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Legals")>  _
	Partial Public Class Legal
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _LegalID As Integer
		Private _DocID As System.Nullable(Of Integer)
		Private _CityID As System.Nullable(Of Integer)
		Private _SubdivisionID As System.Nullable(Of Integer)
		Private _Block As String
		Private _Lot As String
		Private _Twp As String
		Private _Rge As String
		Private _Sec As String
		Private _Legal As String
		Private _LegalCompare As System.Nullable(Of Long)
		Private _Notes As String
		Private _Custom1 As String
		Private _Custom2 As String
		Private _Custom3 As String
		Private _Page As System.Nullable(Of Integer)
		Private _Sort As System.Nullable(Of Integer)
		Private _AbstractNumber As System.Nullable(Of Integer)
		Private _SurveyName As String
		Private _Document As EntityRef(Of Document)
		
		Public Sub New()
			MyBase.New
			Me._Document = CType(Nothing, EntityRef(Of Document))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property LegalID() As Integer
			Get
				Return Me._LegalID
			End Get
			Set
				If (Object.Equals(Me._LegalID, value) = false) Then
					Me.SendPropertyChanging
					Me._LegalID = value
					Me.SendPropertyChanged("LegalID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", DbType:="Int")>  _
		Public Property CityID() As System.Nullable(Of Integer)
			Get
				Return Me._CityID
			End Get
			Set
				If (Object.Equals(Me._CityID, value) = false) Then
					Me.SendPropertyChanging
					Me._CityID = value
					Me.SendPropertyChanged("CityID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", DbType:="Int")>  _
		Public Property SubdivisionID() As System.Nullable(Of Integer)
			Get
				Return Me._SubdivisionID
			End Get
			Set
				If (Object.Equals(Me._SubdivisionID, value) = false) Then
					Me.SendPropertyChanging
					Me._SubdivisionID = value
					Me.SendPropertyChanged("SubdivisionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Block", DbType:="NVarChar(7)")>  _
		Public Property Block() As String
			Get
				Return Me._Block
			End Get
			Set
				If (Object.Equals(Me._Block, value) = false) Then
					Me.SendPropertyChanging
					Me._Block = value
					Me.SendPropertyChanged("Block")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot", DbType:="NVarChar(10)")>  _
		Public Property Lot() As String
			Get
				Return Me._Lot
			End Get
			Set
				If (Object.Equals(Me._Lot, value) = false) Then
					Me.SendPropertyChanging
					Me._Lot = value
					Me.SendPropertyChanged("Lot")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Twp", DbType:="NVarChar(7)")>  _
		Public Property Twp() As String
			Get
				Return Me._Twp
			End Get
			Set
				If (Object.Equals(Me._Twp, value) = false) Then
					Me.SendPropertyChanging
					Me._Twp = value
					Me.SendPropertyChanged("Twp")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rge", DbType:="NVarChar(7)")>  _
		Public Property Rge() As String
			Get
				Return Me._Rge
			End Get
			Set
				If (Object.Equals(Me._Rge, value) = false) Then
					Me.SendPropertyChanging
					Me._Rge = value
					Me.SendPropertyChanged("Rge")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sec", DbType:="NVarChar(2)")>  _
		Public Property Sec() As String
			Get
				Return Me._Sec
			End Get
			Set
				If (Object.Equals(Me._Sec, value) = false) Then
					Me.SendPropertyChanging
					Me._Sec = value
					Me.SendPropertyChanged("Sec")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Legal", DbType:="NVarChar(1024)")>  _
		Public Property Legal() As String
			Get
				Return Me._Legal
			End Get
			Set
				If (Object.Equals(Me._Legal, value) = false) Then
					Me.SendPropertyChanging
					Me._Legal = value
					Me.SendPropertyChanged("Legal")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalCompare", DbType:="BigInt")>  _
		Public Property LegalCompare() As System.Nullable(Of Long)
			Get
				Return Me._LegalCompare
			End Get
			Set
				If (Object.Equals(Me._LegalCompare, value) = false) Then
					Me.SendPropertyChanging
					Me._LegalCompare = value
					Me.SendPropertyChanged("LegalCompare")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Notes() As String
			Get
				Return Me._Notes
			End Get
			Set
				If (Object.Equals(Me._Notes, value) = false) Then
					Me.SendPropertyChanging
					Me._Notes = value
					Me.SendPropertyChanged("Notes")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom1", DbType:="NVarChar(20)")>  _
		Public Property Custom1() As String
			Get
				Return Me._Custom1
			End Get
			Set
				If (Object.Equals(Me._Custom1, value) = false) Then
					Me.SendPropertyChanging
					Me._Custom1 = value
					Me.SendPropertyChanged("Custom1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom2", DbType:="NVarChar(20)")>  _
		Public Property Custom2() As String
			Get
				Return Me._Custom2
			End Get
			Set
				If (Object.Equals(Me._Custom2, value) = false) Then
					Me.SendPropertyChanging
					Me._Custom2 = value
					Me.SendPropertyChanged("Custom2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom3", DbType:="NVarChar(20)")>  _
		Public Property Custom3() As String
			Get
				Return Me._Custom3
			End Get
			Set
				If (Object.Equals(Me._Custom3, value) = false) Then
					Me.SendPropertyChanging
					Me._Custom3 = value
					Me.SendPropertyChanged("Custom3")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="Int")>  _
		Public Property Page() As System.Nullable(Of Integer)
			Get
				Return Me._Page
			End Get
			Set
				If (Object.Equals(Me._Page, value) = false) Then
					Me.SendPropertyChanging
					Me._Page = value
					Me.SendPropertyChanged("Page")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort", DbType:="Int")>  _
		Public Property Sort() As System.Nullable(Of Integer)
			Get
				Return Me._Sort
			End Get
			Set
				If (Object.Equals(Me._Sort, value) = false) Then
					Me.SendPropertyChanging
					Me._Sort = value
					Me.SendPropertyChanged("Sort")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AbstractNumber", DbType:="Int")>  _
		Public Property AbstractNumber() As System.Nullable(Of Integer)
			Get
				Return Me._AbstractNumber
			End Get
			Set
				If (Object.Equals(Me._AbstractNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._AbstractNumber = value
					Me.SendPropertyChanged("AbstractNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SurveyName", DbType:="NVarChar(256)")>  _
		Public Property SurveyName() As String
			Get
				Return Me._SurveyName
			End Get
			Set
				If (Object.Equals(Me._SurveyName, value) = false) Then
					Me.SendPropertyChanging
					Me._SurveyName = value
					Me.SendPropertyChanged("SurveyName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_Legal", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
		Public Property Document() As Document
			Get
				Return Me._Document.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Document.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Document.Entity = Nothing
						previousValue.Legals.Remove(Me)
					End If
					Me._Document.Entity = value
					If ((value Is Nothing) = false) Then
						value.Legals.Add(Me)
						Me._DocID = CType(value.DocID, System.Nullable(Of Integer))
					Else
						Me._DocID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Document")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Options")>  _
	Partial Public Class [Option]
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _OptionID As Integer
		Private _DeptID As System.Nullable(Of Integer)
		Private _UserID As System.Nullable(Of Integer)
		Private _Workstation As String
		Private _OptionKey As String
		Private _OptionValue As String
		Private _LastModifiedBy As String
		Private _LastModifiedAt As System.Nullable(Of Date)
		Private _ValidFrom As System.Nullable(Of Date)
		Private _ValidTo As System.Nullable(Of Date)
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property OptionID() As Integer
			Get
				Return Me._OptionID
			End Get
			Set
				If (Object.Equals(Me._OptionID, value) = false) Then
					Me.SendPropertyChanging
					Me._OptionID = value
					Me.SendPropertyChanged("OptionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int")>  _
		Public Property DeptID() As System.Nullable(Of Integer)
			Get
				Return Me._DeptID
			End Get
			Set
				If (Object.Equals(Me._DeptID, value) = false) Then
					Me.SendPropertyChanging
					Me._DeptID = value
					Me.SendPropertyChanged("DeptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
		Public Property UserID() As System.Nullable(Of Integer)
			Get
				Return Me._UserID
			End Get
			Set
				If (Object.Equals(Me._UserID, value) = false) Then
					Me.SendPropertyChanging
					Me._UserID = value
					Me.SendPropertyChanged("UserID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="NVarChar(50)")>  _
		Public Property Workstation() As String
			Get
				Return Me._Workstation
			End Get
			Set
				If (Object.Equals(Me._Workstation, value) = false) Then
					Me.SendPropertyChanging
					Me._Workstation = value
					Me.SendPropertyChanged("Workstation")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionKey", DbType:="NVarChar(50)")>  _
		Public Property OptionKey() As String
			Get
				Return Me._OptionKey
			End Get
			Set
				If (Object.Equals(Me._OptionKey, value) = false) Then
					Me.SendPropertyChanging
					Me._OptionKey = value
					Me.SendPropertyChanged("OptionKey")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionValue", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property OptionValue() As String
			Get
				Return Me._OptionValue
			End Get
			Set
				If (Object.Equals(Me._OptionValue, value) = false) Then
					Me.SendPropertyChanging
					Me._OptionValue = value
					Me.SendPropertyChanged("OptionValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModifiedBy", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property LastModifiedBy() As String
			Get
				Return Me._LastModifiedBy
			End Get
			Set
				If (Object.Equals(Me._LastModifiedBy, value) = false) Then
					Me.SendPropertyChanging
					Me._LastModifiedBy = value
					Me.SendPropertyChanged("LastModifiedBy")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModifiedAt", DbType:="DateTime")>  _
		Public Property LastModifiedAt() As System.Nullable(Of Date)
			Get
				Return Me._LastModifiedAt
			End Get
			Set
				If (Object.Equals(Me._LastModifiedAt, value) = false) Then
					Me.SendPropertyChanging
					Me._LastModifiedAt = value
					Me.SendPropertyChanged("LastModifiedAt")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValidFrom", DbType:="DateTime")>  _
		Public Property ValidFrom() As System.Nullable(Of Date)
			Get
				Return Me._ValidFrom
			End Get
			Set
				If (Object.Equals(Me._ValidFrom, value) = false) Then
					Me.SendPropertyChanging
					Me._ValidFrom = value
					Me.SendPropertyChanged("ValidFrom")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValidTo", DbType:="DateTime")>  _
		Public Property ValidTo() As System.Nullable(Of Date)
			Get
				Return Me._ValidTo
			End Get
			Set
				If (Object.Equals(Me._ValidTo, value) = false) Then
					Me.SendPropertyChanging
					Me._ValidTo = value
					Me.SendPropertyChanged("ValidTo")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PartyAddresses")>  _
	Partial Public Class PartyAddress
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _PartyID As Integer
		Private _Address1 As String
		Private _Address2 As String
		Private _City As String
		Private _State As String
		Private _Zip As String
		Private _Parties As EntitySet(Of Party)
		
		Public Sub New()
			MyBase.New
			Me._Parties = New EntitySet(Of Party)(AddressOf Me.attach_Parties, AddressOf Me.detach_Parties)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
		Public Property PartyID() As Integer
			Get
				Return Me._PartyID
			End Get
			Set
				If (Object.Equals(Me._PartyID, value) = false) Then
					Me.SendPropertyChanging
					Me._PartyID = value
					Me.SendPropertyChanged("PartyID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address1", DbType:="NVarChar(50)")>  _
		Public Property Address1() As String
			Get
				Return Me._Address1
			End Get
			Set
				If (Object.Equals(Me._Address1, value) = false) Then
					Me.SendPropertyChanging
					Me._Address1 = value
					Me.SendPropertyChanged("Address1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address2", DbType:="NVarChar(50)")>  _
		Public Property Address2() As String
			Get
				Return Me._Address2
			End Get
			Set
				If (Object.Equals(Me._Address2, value) = false) Then
					Me.SendPropertyChanging
					Me._Address2 = value
					Me.SendPropertyChanged("Address2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="NVarChar(50)")>  _
		Public Property City() As String
			Get
				Return Me._City
			End Get
			Set
				If (Object.Equals(Me._City, value) = false) Then
					Me.SendPropertyChanging
					Me._City = value
					Me.SendPropertyChanged("City")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="NVarChar(2)")>  _
		Public Property State() As String
			Get
				Return Me._State
			End Get
			Set
				If (Object.Equals(Me._State, value) = false) Then
					Me.SendPropertyChanging
					Me._State = value
					Me.SendPropertyChanged("State")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Zip", DbType:="NVarChar(15)")>  _
		Public Property Zip() As String
			Get
				Return Me._Zip
			End Get
			Set
				If (Object.Equals(Me._Zip, value) = false) Then
					Me.SendPropertyChanging
					Me._Zip = value
					Me.SendPropertyChanged("Zip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PartyAddress_Party", Storage:="_Parties", ThisKey:="PartyID", OtherKey:="PartyID")>  _
		Public Property Parties() As EntitySet(Of Party)
			Get
				Return Me._Parties
			End Get
			Set
				Me._Parties.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_Parties(ByVal entity As Party)
			Me.SendPropertyChanging
			entity.PartyAddress = Me
		End Sub
		
		Private Sub detach_Parties(ByVal entity As Party)
			Me.SendPropertyChanging
			entity.PartyAddress = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Receipts")>  _
	Partial Public Class Receipt
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ReceiptID As Integer
		Private _CashDrawerID As System.Nullable(Of Integer)
		Private _UserID As System.Nullable(Of Integer)
		Private _ReceiptNumber As String
		Private _Type As String
		Private _ReceiptDateTime As System.Nullable(Of Date)
		Private _CustomerID As System.Nullable(Of Integer)
		Private _CustomerName As String
		Private _CustomerAdd1 As String
		Private _CustomerAdd2 As String
		Private _CustomerCity As String
		Private _CustomerState As String
		Private _CustomerZip As String
		Private _Memo As String
		Private _ReturnName As String
		Private _ReturnAdd1 As String
		Private _ReturnAdd2 As String
		Private _ReturnCity As String
		Private _ReturnState As String
		Private _ReturnZip As String
		Private _Void As System.Nullable(Of Boolean)
		Private _Printed As System.Nullable(Of Boolean)
		Private _Changed As System.Nullable(Of Boolean)
		Private _CreateDateTime As System.Nullable(Of Date)
		Private _eRecorded As System.Nullable(Of Boolean)
		Private _eVendorID As System.Nullable(Of Integer)
		Private _ePackageID As System.Nullable(Of Integer)
		Private _CustomerEmail As String
		Private _CustomerPhone As String
		Private _LastModDateTime As System.Nullable(Of Date)
		Private _ReceiptItems As EntitySet(Of ReceiptItem)
		
		Public Sub New()
			MyBase.New
			Me._ReceiptItems = New EntitySet(Of ReceiptItem)(AddressOf Me.attach_ReceiptItems, AddressOf Me.detach_ReceiptItems)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ReceiptID() As Integer
			Get
				Return Me._ReceiptID
			End Get
			Set
				If (Object.Equals(Me._ReceiptID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptID = value
					Me.SendPropertyChanged("ReceiptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CashDrawerID", DbType:="Int")>  _
		Public Property CashDrawerID() As System.Nullable(Of Integer)
			Get
				Return Me._CashDrawerID
			End Get
			Set
				If (Object.Equals(Me._CashDrawerID, value) = false) Then
					Me.SendPropertyChanging
					Me._CashDrawerID = value
					Me.SendPropertyChanged("CashDrawerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
		Public Property UserID() As System.Nullable(Of Integer)
			Get
				Return Me._UserID
			End Get
			Set
				If (Object.Equals(Me._UserID, value) = false) Then
					Me.SendPropertyChanging
					Me._UserID = value
					Me.SendPropertyChanged("UserID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptNumber", DbType:="NVarChar(20)")>  _
		Public Property ReceiptNumber() As String
			Get
				Return Me._ReceiptNumber
			End Get
			Set
				If (Object.Equals(Me._ReceiptNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptNumber = value
					Me.SendPropertyChanged("ReceiptNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", Name:="[Type]", DbType:="NVarChar(20)")>  _
		Public Property Type() As String
			Get
				Return Me._Type
			End Get
			Set
				If (Object.Equals(Me._Type, value) = false) Then
					Me.SendPropertyChanging
					Me._Type = value
					Me.SendPropertyChanged("Type")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptDateTime", DbType:="DateTime")>  _
		Public Property ReceiptDateTime() As System.Nullable(Of Date)
			Get
				Return Me._ReceiptDateTime
			End Get
			Set
				If (Object.Equals(Me._ReceiptDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptDateTime = value
					Me.SendPropertyChanged("ReceiptDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="Int")>  _
		Public Property CustomerID() As System.Nullable(Of Integer)
			Get
				Return Me._CustomerID
			End Get
			Set
				If (Object.Equals(Me._CustomerID, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerID = value
					Me.SendPropertyChanged("CustomerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerName", DbType:="NVarChar(50)")>  _
		Public Property CustomerName() As String
			Get
				Return Me._CustomerName
			End Get
			Set
				If (Object.Equals(Me._CustomerName, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerName = value
					Me.SendPropertyChanged("CustomerName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerAdd1", DbType:="NVarChar(50)")>  _
		Public Property CustomerAdd1() As String
			Get
				Return Me._CustomerAdd1
			End Get
			Set
				If (Object.Equals(Me._CustomerAdd1, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerAdd1 = value
					Me.SendPropertyChanged("CustomerAdd1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerAdd2", DbType:="NVarChar(50)")>  _
		Public Property CustomerAdd2() As String
			Get
				Return Me._CustomerAdd2
			End Get
			Set
				If (Object.Equals(Me._CustomerAdd2, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerAdd2 = value
					Me.SendPropertyChanged("CustomerAdd2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerCity", DbType:="NVarChar(50)")>  _
		Public Property CustomerCity() As String
			Get
				Return Me._CustomerCity
			End Get
			Set
				If (Object.Equals(Me._CustomerCity, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerCity = value
					Me.SendPropertyChanged("CustomerCity")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerState", DbType:="NVarChar(2)")>  _
		Public Property CustomerState() As String
			Get
				Return Me._CustomerState
			End Get
			Set
				If (Object.Equals(Me._CustomerState, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerState = value
					Me.SendPropertyChanged("CustomerState")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerZip", DbType:="NVarChar(15)")>  _
		Public Property CustomerZip() As String
			Get
				Return Me._CustomerZip
			End Get
			Set
				If (Object.Equals(Me._CustomerZip, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerZip = value
					Me.SendPropertyChanged("CustomerZip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Memo", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Memo() As String
			Get
				Return Me._Memo
			End Get
			Set
				If (Object.Equals(Me._Memo, value) = false) Then
					Me.SendPropertyChanging
					Me._Memo = value
					Me.SendPropertyChanged("Memo")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnName", DbType:="NVarChar(50)")>  _
		Public Property ReturnName() As String
			Get
				Return Me._ReturnName
			End Get
			Set
				If (Object.Equals(Me._ReturnName, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnName = value
					Me.SendPropertyChanged("ReturnName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd1", DbType:="NVarChar(50)")>  _
		Public Property ReturnAdd1() As String
			Get
				Return Me._ReturnAdd1
			End Get
			Set
				If (Object.Equals(Me._ReturnAdd1, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnAdd1 = value
					Me.SendPropertyChanged("ReturnAdd1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd2", DbType:="NVarChar(50)")>  _
		Public Property ReturnAdd2() As String
			Get
				Return Me._ReturnAdd2
			End Get
			Set
				If (Object.Equals(Me._ReturnAdd2, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnAdd2 = value
					Me.SendPropertyChanged("ReturnAdd2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnCity", DbType:="NVarChar(50)")>  _
		Public Property ReturnCity() As String
			Get
				Return Me._ReturnCity
			End Get
			Set
				If (Object.Equals(Me._ReturnCity, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnCity = value
					Me.SendPropertyChanged("ReturnCity")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnState", DbType:="NVarChar(2)")>  _
		Public Property ReturnState() As String
			Get
				Return Me._ReturnState
			End Get
			Set
				If (Object.Equals(Me._ReturnState, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnState = value
					Me.SendPropertyChanged("ReturnState")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnZip", DbType:="NVarChar(15)")>  _
		Public Property ReturnZip() As String
			Get
				Return Me._ReturnZip
			End Get
			Set
				If (Object.Equals(Me._ReturnZip, value) = false) Then
					Me.SendPropertyChanging
					Me._ReturnZip = value
					Me.SendPropertyChanged("ReturnZip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Void", DbType:="Bit")>  _
		Public Property Void() As System.Nullable(Of Boolean)
			Get
				Return Me._Void
			End Get
			Set
				If (Object.Equals(Me._Void, value) = false) Then
					Me.SendPropertyChanging
					Me._Void = value
					Me.SendPropertyChanged("Void")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Printed", DbType:="Bit")>  _
		Public Property Printed() As System.Nullable(Of Boolean)
			Get
				Return Me._Printed
			End Get
			Set
				If (Object.Equals(Me._Printed, value) = false) Then
					Me.SendPropertyChanging
					Me._Printed = value
					Me.SendPropertyChanged("Printed")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Changed", DbType:="Bit")>  _
		Public Property Changed() As System.Nullable(Of Boolean)
			Get
				Return Me._Changed
			End Get
			Set
				If (Object.Equals(Me._Changed, value) = false) Then
					Me.SendPropertyChanging
					Me._Changed = value
					Me.SendPropertyChanged("Changed")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreateDateTime", DbType:="DateTime")>  _
		Public Property CreateDateTime() As System.Nullable(Of Date)
			Get
				Return Me._CreateDateTime
			End Get
			Set
				If (Object.Equals(Me._CreateDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._CreateDateTime = value
					Me.SendPropertyChanged("CreateDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eRecorded", DbType:="Bit")>  _
		Public Property eRecorded() As System.Nullable(Of Boolean)
			Get
				Return Me._eRecorded
			End Get
			Set
				If (Object.Equals(Me._eRecorded, value) = false) Then
					Me.SendPropertyChanging
					Me._eRecorded = value
					Me.SendPropertyChanged("eRecorded")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eVendorID", DbType:="Int")>  _
		Public Property eVendorID() As System.Nullable(Of Integer)
			Get
				Return Me._eVendorID
			End Get
			Set
				If (Object.Equals(Me._eVendorID, value) = false) Then
					Me.SendPropertyChanging
					Me._eVendorID = value
					Me.SendPropertyChanged("eVendorID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ePackageID", DbType:="Int")>  _
		Public Property ePackageID() As System.Nullable(Of Integer)
			Get
				Return Me._ePackageID
			End Get
			Set
				If (Object.Equals(Me._ePackageID, value) = false) Then
					Me.SendPropertyChanging
					Me._ePackageID = value
					Me.SendPropertyChanged("ePackageID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerEmail", DbType:="NVarChar(100)")>  _
		Public Property CustomerEmail() As String
			Get
				Return Me._CustomerEmail
			End Get
			Set
				If (Object.Equals(Me._CustomerEmail, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerEmail = value
					Me.SendPropertyChanged("CustomerEmail")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerPhone", DbType:="NVarChar(50)")>  _
		Public Property CustomerPhone() As String
			Get
				Return Me._CustomerPhone
			End Get
			Set
				If (Object.Equals(Me._CustomerPhone, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerPhone = value
					Me.SendPropertyChanged("CustomerPhone")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModDateTime", DbType:="DateTime")>  _
		Public Property LastModDateTime() As System.Nullable(Of Date)
			Get
				Return Me._LastModDateTime
			End Get
			Set
				If (Object.Equals(Me._LastModDateTime, value) = false) Then
					Me.SendPropertyChanging
					Me._LastModDateTime = value
					Me.SendPropertyChanged("LastModDateTime")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Receipt_ReceiptItem", Storage:="_ReceiptItems", ThisKey:="ReceiptID", OtherKey:="ReceiptID")>  _
		Public Property ReceiptItems() As EntitySet(Of ReceiptItem)
			Get
				Return Me._ReceiptItems
			End Get
			Set
				Me._ReceiptItems.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_ReceiptItems(ByVal entity As ReceiptItem)
			Me.SendPropertyChanging
			entity.Receipt = Me
		End Sub
		
		Private Sub detach_ReceiptItems(ByVal entity As ReceiptItem)
			Me.SendPropertyChanging
			entity.Receipt = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReceiptItems")>  _
	Partial Public Class ReceiptItem
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ReceiptItemID As Integer
		Private _ReceiptID As System.Nullable(Of Integer)
		Private _DocID As System.Nullable(Of Integer)
		Private _InstrumentID As System.Nullable(Of Integer)
		Private _Description As String
		Private _ChargeTotal As System.Nullable(Of Decimal)
		Private _SortOrder As System.Nullable(Of Integer)
		Private _DepartmentID As System.Nullable(Of Integer)
		Private _OverrideCharges As System.Nullable(Of Boolean)
		Private _NoCharges As System.Nullable(Of Boolean)
		Private _ReceiptItemReturnTos As EntitySet(Of ReceiptItemReturnTo)
		Private _ReceiptInputs As EntitySet(Of ReceiptInput)
		Private _Receipt As EntityRef(Of Receipt)
		
		Public Sub New()
			MyBase.New
			Me._ReceiptItemReturnTos = New EntitySet(Of ReceiptItemReturnTo)(AddressOf Me.attach_ReceiptItemReturnTos, AddressOf Me.detach_ReceiptItemReturnTos)
			Me._ReceiptInputs = New EntitySet(Of ReceiptInput)(AddressOf Me.attach_ReceiptInputs, AddressOf Me.detach_ReceiptInputs)
			Me._Receipt = CType(Nothing, EntityRef(Of Receipt))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ReceiptItemID() As Integer
			Get
				Return Me._ReceiptItemID
			End Get
			Set
				If (Object.Equals(Me._ReceiptItemID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptItemID = value
					Me.SendPropertyChanged("ReceiptItemID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int")>  _
		Public Property ReceiptID() As System.Nullable(Of Integer)
			Get
				Return Me._ReceiptID
			End Get
			Set
				If (Object.Equals(Me._ReceiptID, value) = false) Then
					Me.SendPropertyChanging
					Me._ReceiptID = value
					Me.SendPropertyChanged("ReceiptID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int")>  _
		Public Property InstrumentID() As System.Nullable(Of Integer)
			Get
				Return Me._InstrumentID
			End Get
			Set
				If (Object.Equals(Me._InstrumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._InstrumentID = value
					Me.SendPropertyChanged("InstrumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NVarChar(250)")>  _
		Public Property Description() As String
			Get
				Return Me._Description
			End Get
			Set
				If (Object.Equals(Me._Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Description = value
					Me.SendPropertyChanged("Description")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChargeTotal", DbType:="Decimal(18,2)")>  _
		Public Property ChargeTotal() As System.Nullable(Of Decimal)
			Get
				Return Me._ChargeTotal
			End Get
			Set
				If (Object.Equals(Me._ChargeTotal, value) = false) Then
					Me.SendPropertyChanging
					Me._ChargeTotal = value
					Me.SendPropertyChanged("ChargeTotal")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
		Public Property SortOrder() As System.Nullable(Of Integer)
			Get
				Return Me._SortOrder
			End Get
			Set
				If (Object.Equals(Me._SortOrder, value) = false) Then
					Me.SendPropertyChanging
					Me._SortOrder = value
					Me.SendPropertyChanged("SortOrder")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DepartmentID", DbType:="Int")>  _
		Public Property DepartmentID() As System.Nullable(Of Integer)
			Get
				Return Me._DepartmentID
			End Get
			Set
				If (Object.Equals(Me._DepartmentID, value) = false) Then
					Me.SendPropertyChanging
					Me._DepartmentID = value
					Me.SendPropertyChanged("DepartmentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OverrideCharges", DbType:="Bit")>  _
		Public Property OverrideCharges() As System.Nullable(Of Boolean)
			Get
				Return Me._OverrideCharges
			End Get
			Set
				If (Object.Equals(Me._OverrideCharges, value) = false) Then
					Me.SendPropertyChanging
					Me._OverrideCharges = value
					Me.SendPropertyChanged("OverrideCharges")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NoCharges", DbType:="Bit")>  _
		Public Property NoCharges() As System.Nullable(Of Boolean)
			Get
				Return Me._NoCharges
			End Get
			Set
				If (Object.Equals(Me._NoCharges, value) = false) Then
					Me.SendPropertyChanging
					Me._NoCharges = value
					Me.SendPropertyChanged("NoCharges")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReceiptItem_ReceiptItemReturnTo", Storage:="_ReceiptItemReturnTos", ThisKey:="ReceiptItemID", OtherKey:="ReceiptItemID")>  _
		Public Property ReceiptItemReturnTos() As EntitySet(Of ReceiptItemReturnTo)
			Get
				Return Me._ReceiptItemReturnTos
			End Get
			Set
				Me._ReceiptItemReturnTos.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReceiptItem_ReceiptInput", Storage:="_ReceiptInputs", ThisKey:="ReceiptItemID", OtherKey:="ReceiptItemID")>  _
		Public Property ReceiptInputs() As EntitySet(Of ReceiptInput)
			Get
				Return Me._ReceiptInputs
			End Get
			Set
				Me._ReceiptInputs.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Receipt_ReceiptItem", Storage:="_Receipt", ThisKey:="ReceiptID", OtherKey:="ReceiptID", IsForeignKey:=true)>  _
		Public Property Receipt() As Receipt
			Get
				Return Me._Receipt.Entity
			End Get
			Set
				Dim previousValue As Receipt = Me._Receipt.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Receipt.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Receipt.Entity = Nothing
						previousValue.ReceiptItems.Remove(Me)
					End If
					Me._Receipt.Entity = value
					If ((value Is Nothing) = false) Then
						value.ReceiptItems.Add(Me)
						Me._ReceiptID = CType(value.ReceiptID, System.Nullable(Of Integer))
					Else
						Me._ReceiptID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Receipt")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_ReceiptItemReturnTos(ByVal entity As ReceiptItemReturnTo)
			Me.SendPropertyChanging
			entity.ReceiptItem = Me
		End Sub
		
		Private Sub detach_ReceiptItemReturnTos(ByVal entity As ReceiptItemReturnTo)
			Me.SendPropertyChanging
			entity.ReceiptItem = Nothing
		End Sub
		
		Private Sub attach_ReceiptInputs(ByVal entity As ReceiptInput)
			Me.SendPropertyChanging
			entity.ReceiptItem = Me
		End Sub
		
		Private Sub detach_ReceiptInputs(ByVal entity As ReceiptInput)
			Me.SendPropertyChanging
			entity.ReceiptItem = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RelatedDocs")>  _
	Partial Public Class RelatedDoc
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _PrimaryID As Integer
		Private _RelatedDocID As System.Nullable(Of Integer)
		Private _DocID As System.Nullable(Of Integer)
		Private _RelationID As System.Nullable(Of Integer)
		Private _RelatedDocNumber As String
		Private _RelatedBook As String
		Private _RelatedPage As String
		Private _PartialRelease As System.Nullable(Of Boolean)
		Private _FullRelease As System.Nullable(Of Boolean)
		Private _Released As System.Nullable(Of Boolean)
		Private _SortOrder As System.Nullable(Of Integer)
		Private _RelatedVolCert As String
		Private _Comments As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrimaryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property PrimaryID() As Integer
			Get
				Return Me._PrimaryID
			End Get
			Set
				If (Object.Equals(Me._PrimaryID, value) = false) Then
					Me.SendPropertyChanging
					Me._PrimaryID = value
					Me.SendPropertyChanged("PrimaryID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedDocID", DbType:="Int")>  _
		Public Property RelatedDocID() As System.Nullable(Of Integer)
			Get
				Return Me._RelatedDocID
			End Get
			Set
				If (Object.Equals(Me._RelatedDocID, value) = false) Then
					Me.SendPropertyChanging
					Me._RelatedDocID = value
					Me.SendPropertyChanged("RelatedDocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As System.Nullable(Of Integer)
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelationID", DbType:="Int")>  _
		Public Property RelationID() As System.Nullable(Of Integer)
			Get
				Return Me._RelationID
			End Get
			Set
				If (Object.Equals(Me._RelationID, value) = false) Then
					Me.SendPropertyChanging
					Me._RelationID = value
					Me.SendPropertyChanged("RelationID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedDocNumber", DbType:="NVarChar(20)")>  _
		Public Property RelatedDocNumber() As String
			Get
				Return Me._RelatedDocNumber
			End Get
			Set
				If (Object.Equals(Me._RelatedDocNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._RelatedDocNumber = value
					Me.SendPropertyChanged("RelatedDocNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedBook", DbType:="NVarChar(30)")>  _
		Public Property RelatedBook() As String
			Get
				Return Me._RelatedBook
			End Get
			Set
				If (Object.Equals(Me._RelatedBook, value) = false) Then
					Me.SendPropertyChanging
					Me._RelatedBook = value
					Me.SendPropertyChanged("RelatedBook")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedPage", DbType:="NVarChar(10)")>  _
		Public Property RelatedPage() As String
			Get
				Return Me._RelatedPage
			End Get
			Set
				If (Object.Equals(Me._RelatedPage, value) = false) Then
					Me.SendPropertyChanging
					Me._RelatedPage = value
					Me.SendPropertyChanged("RelatedPage")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartialRelease", DbType:="Bit")>  _
		Public Property PartialRelease() As System.Nullable(Of Boolean)
			Get
				Return Me._PartialRelease
			End Get
			Set
				If (Object.Equals(Me._PartialRelease, value) = false) Then
					Me.SendPropertyChanging
					Me._PartialRelease = value
					Me.SendPropertyChanged("PartialRelease")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullRelease", DbType:="Bit")>  _
		Public Property FullRelease() As System.Nullable(Of Boolean)
			Get
				Return Me._FullRelease
			End Get
			Set
				If (Object.Equals(Me._FullRelease, value) = false) Then
					Me.SendPropertyChanging
					Me._FullRelease = value
					Me.SendPropertyChanged("FullRelease")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Released", DbType:="Bit")>  _
		Public Property Released() As System.Nullable(Of Boolean)
			Get
				Return Me._Released
			End Get
			Set
				If (Object.Equals(Me._Released, value) = false) Then
					Me.SendPropertyChanging
					Me._Released = value
					Me.SendPropertyChanged("Released")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
		Public Property SortOrder() As System.Nullable(Of Integer)
			Get
				Return Me._SortOrder
			End Get
			Set
				If (Object.Equals(Me._SortOrder, value) = false) Then
					Me.SendPropertyChanging
					Me._SortOrder = value
					Me.SendPropertyChanged("SortOrder")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedVolCert", DbType:="NVarChar(10)")>  _
		Public Property RelatedVolCert() As String
			Get
				Return Me._RelatedVolCert
			End Get
			Set
				If (Object.Equals(Me._RelatedVolCert, value) = false) Then
					Me.SendPropertyChanging
					Me._RelatedVolCert = value
					Me.SendPropertyChanged("RelatedVolCert")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", DbType:="NVarChar(100)")>  _
		Public Property Comments() As String
			Get
				Return Me._Comments
			End Get
			Set
				If (Object.Equals(Me._Comments, value) = false) Then
					Me.SendPropertyChanging
					Me._Comments = value
					Me.SendPropertyChanged("Comments")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SectionTemplates")>  _
	Partial Public Class SectionTemplate
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _SectionTemplateID As Integer
		Private _Name As String
		Private _NW1 As String
		Private _NW2 As String
		Private _NW3 As String
		Private _NW4 As String
		Private _NW5 As String
		Private _NW6 As String
		Private _NW7 As String
		Private _NW8 As String
		Private _NE1 As String
		Private _NE2 As String
		Private _NE3 As String
		Private _NE4 As String
		Private _NE5 As String
		Private _NE6 As String
		Private _NE7 As String
		Private _NE8 As String
		Private _SW1 As String
		Private _SW2 As String
		Private _SW3 As String
		Private _SW4 As String
		Private _SW5 As String
		Private _SW6 As String
		Private _SW7 As String
		Private _SW8 As String
		Private _SE1 As String
		Private _SE2 As String
		Private _SE3 As String
		Private _SE4 As String
		Private _SE5 As String
		Private _SE6 As String
		Private _SE7 As String
		Private _SE8 As String
		
		Public Sub New()
			MyBase.New
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SectionTemplateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property SectionTemplateID() As Integer
			Get
				Return Me._SectionTemplateID
			End Get
			Set
				If (Object.Equals(Me._SectionTemplateID, value) = false) Then
					Me.SendPropertyChanging
					Me._SectionTemplateID = value
					Me.SendPropertyChanged("SectionTemplateID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(40)")>  _
		Public Property Name() As String
			Get
				Return Me._Name
			End Get
			Set
				If (Object.Equals(Me._Name, value) = false) Then
					Me.SendPropertyChanging
					Me._Name = value
					Me.SendPropertyChanged("Name")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW1", DbType:="VarChar(4)")>  _
		Public Property NW1() As String
			Get
				Return Me._NW1
			End Get
			Set
				If (Object.Equals(Me._NW1, value) = false) Then
					Me.SendPropertyChanging
					Me._NW1 = value
					Me.SendPropertyChanged("NW1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW2", DbType:="VarChar(4)")>  _
		Public Property NW2() As String
			Get
				Return Me._NW2
			End Get
			Set
				If (Object.Equals(Me._NW2, value) = false) Then
					Me.SendPropertyChanging
					Me._NW2 = value
					Me.SendPropertyChanged("NW2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW3", DbType:="VarChar(4)")>  _
		Public Property NW3() As String
			Get
				Return Me._NW3
			End Get
			Set
				If (Object.Equals(Me._NW3, value) = false) Then
					Me.SendPropertyChanging
					Me._NW3 = value
					Me.SendPropertyChanged("NW3")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW4", DbType:="VarChar(4)")>  _
		Public Property NW4() As String
			Get
				Return Me._NW4
			End Get
			Set
				If (Object.Equals(Me._NW4, value) = false) Then
					Me.SendPropertyChanging
					Me._NW4 = value
					Me.SendPropertyChanged("NW4")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW5", DbType:="VarChar(4)")>  _
		Public Property NW5() As String
			Get
				Return Me._NW5
			End Get
			Set
				If (Object.Equals(Me._NW5, value) = false) Then
					Me.SendPropertyChanging
					Me._NW5 = value
					Me.SendPropertyChanged("NW5")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW6", DbType:="VarChar(4)")>  _
		Public Property NW6() As String
			Get
				Return Me._NW6
			End Get
			Set
				If (Object.Equals(Me._NW6, value) = false) Then
					Me.SendPropertyChanging
					Me._NW6 = value
					Me.SendPropertyChanged("NW6")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW7", DbType:="VarChar(4)")>  _
		Public Property NW7() As String
			Get
				Return Me._NW7
			End Get
			Set
				If (Object.Equals(Me._NW7, value) = false) Then
					Me.SendPropertyChanging
					Me._NW7 = value
					Me.SendPropertyChanged("NW7")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NW8", DbType:="VarChar(4)")>  _
		Public Property NW8() As String
			Get
				Return Me._NW8
			End Get
			Set
				If (Object.Equals(Me._NW8, value) = false) Then
					Me.SendPropertyChanging
					Me._NW8 = value
					Me.SendPropertyChanged("NW8")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE1", DbType:="VarChar(4)")>  _
		Public Property NE1() As String
			Get
				Return Me._NE1
			End Get
			Set
				If (Object.Equals(Me._NE1, value) = false) Then
					Me.SendPropertyChanging
					Me._NE1 = value
					Me.SendPropertyChanged("NE1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE2", DbType:="VarChar(4)")>  _
		Public Property NE2() As String
			Get
				Return Me._NE2
			End Get
			Set
				If (Object.Equals(Me._NE2, value) = false) Then
					Me.SendPropertyChanging
					Me._NE2 = value
					Me.SendPropertyChanged("NE2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE3", DbType:="VarChar(4)")>  _
		Public Property NE3() As String
			Get
				Return Me._NE3
			End Get
			Set
				If (Object.Equals(Me._NE3, value) = false) Then
					Me.SendPropertyChanging
					Me._NE3 = value
					Me.SendPropertyChanged("NE3")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE4", DbType:="VarChar(4)")>  _
		Public Property NE4() As String
			Get
				Return Me._NE4
			End Get
			Set
				If (Object.Equals(Me._NE4, value) = false) Then
					Me.SendPropertyChanging
					Me._NE4 = value
					Me.SendPropertyChanged("NE4")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE5", DbType:="VarChar(4)")>  _
		Public Property NE5() As String
			Get
				Return Me._NE5
			End Get
			Set
				If (Object.Equals(Me._NE5, value) = false) Then
					Me.SendPropertyChanging
					Me._NE5 = value
					Me.SendPropertyChanged("NE5")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE6", DbType:="VarChar(4)")>  _
		Public Property NE6() As String
			Get
				Return Me._NE6
			End Get
			Set
				If (Object.Equals(Me._NE6, value) = false) Then
					Me.SendPropertyChanging
					Me._NE6 = value
					Me.SendPropertyChanged("NE6")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE7", DbType:="VarChar(4)")>  _
		Public Property NE7() As String
			Get
				Return Me._NE7
			End Get
			Set
				If (Object.Equals(Me._NE7, value) = false) Then
					Me.SendPropertyChanging
					Me._NE7 = value
					Me.SendPropertyChanged("NE7")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NE8", DbType:="VarChar(4)")>  _
		Public Property NE8() As String
			Get
				Return Me._NE8
			End Get
			Set
				If (Object.Equals(Me._NE8, value) = false) Then
					Me.SendPropertyChanging
					Me._NE8 = value
					Me.SendPropertyChanged("NE8")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW1", DbType:="VarChar(4)")>  _
		Public Property SW1() As String
			Get
				Return Me._SW1
			End Get
			Set
				If (Object.Equals(Me._SW1, value) = false) Then
					Me.SendPropertyChanging
					Me._SW1 = value
					Me.SendPropertyChanged("SW1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW2", DbType:="VarChar(4)")>  _
		Public Property SW2() As String
			Get
				Return Me._SW2
			End Get
			Set
				If (Object.Equals(Me._SW2, value) = false) Then
					Me.SendPropertyChanging
					Me._SW2 = value
					Me.SendPropertyChanged("SW2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW3", DbType:="VarChar(4)")>  _
		Public Property SW3() As String
			Get
				Return Me._SW3
			End Get
			Set
				If (Object.Equals(Me._SW3, value) = false) Then
					Me.SendPropertyChanging
					Me._SW3 = value
					Me.SendPropertyChanged("SW3")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW4", DbType:="VarChar(4)")>  _
		Public Property SW4() As String
			Get
				Return Me._SW4
			End Get
			Set
				If (Object.Equals(Me._SW4, value) = false) Then
					Me.SendPropertyChanging
					Me._SW4 = value
					Me.SendPropertyChanged("SW4")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW5", DbType:="VarChar(4)")>  _
		Public Property SW5() As String
			Get
				Return Me._SW5
			End Get
			Set
				If (Object.Equals(Me._SW5, value) = false) Then
					Me.SendPropertyChanging
					Me._SW5 = value
					Me.SendPropertyChanged("SW5")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW6", DbType:="VarChar(4)")>  _
		Public Property SW6() As String
			Get
				Return Me._SW6
			End Get
			Set
				If (Object.Equals(Me._SW6, value) = false) Then
					Me.SendPropertyChanging
					Me._SW6 = value
					Me.SendPropertyChanged("SW6")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW7", DbType:="VarChar(4)")>  _
		Public Property SW7() As String
			Get
				Return Me._SW7
			End Get
			Set
				If (Object.Equals(Me._SW7, value) = false) Then
					Me.SendPropertyChanging
					Me._SW7 = value
					Me.SendPropertyChanged("SW7")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SW8", DbType:="VarChar(4)")>  _
		Public Property SW8() As String
			Get
				Return Me._SW8
			End Get
			Set
				If (Object.Equals(Me._SW8, value) = false) Then
					Me.SendPropertyChanging
					Me._SW8 = value
					Me.SendPropertyChanged("SW8")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE1", DbType:="VarChar(4)")>  _
		Public Property SE1() As String
			Get
				Return Me._SE1
			End Get
			Set
				If (Object.Equals(Me._SE1, value) = false) Then
					Me.SendPropertyChanging
					Me._SE1 = value
					Me.SendPropertyChanged("SE1")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE2", DbType:="VarChar(4)")>  _
		Public Property SE2() As String
			Get
				Return Me._SE2
			End Get
			Set
				If (Object.Equals(Me._SE2, value) = false) Then
					Me.SendPropertyChanging
					Me._SE2 = value
					Me.SendPropertyChanged("SE2")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE3", DbType:="VarChar(4)")>  _
		Public Property SE3() As String
			Get
				Return Me._SE3
			End Get
			Set
				If (Object.Equals(Me._SE3, value) = false) Then
					Me.SendPropertyChanging
					Me._SE3 = value
					Me.SendPropertyChanged("SE3")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE4", DbType:="VarChar(4)")>  _
		Public Property SE4() As String
			Get
				Return Me._SE4
			End Get
			Set
				If (Object.Equals(Me._SE4, value) = false) Then
					Me.SendPropertyChanging
					Me._SE4 = value
					Me.SendPropertyChanged("SE4")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE5", DbType:="VarChar(4)")>  _
		Public Property SE5() As String
			Get
				Return Me._SE5
			End Get
			Set
				If (Object.Equals(Me._SE5, value) = false) Then
					Me.SendPropertyChanging
					Me._SE5 = value
					Me.SendPropertyChanged("SE5")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE6", DbType:="VarChar(4)")>  _
		Public Property SE6() As String
			Get
				Return Me._SE6
			End Get
			Set
				If (Object.Equals(Me._SE6, value) = false) Then
					Me.SendPropertyChanging
					Me._SE6 = value
					Me.SendPropertyChanged("SE6")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE7", DbType:="VarChar(4)")>  _
		Public Property SE7() As String
			Get
				Return Me._SE7
			End Get
			Set
				If (Object.Equals(Me._SE7, value) = false) Then
					Me.SendPropertyChanging
					Me._SE7 = value
					Me.SendPropertyChanged("SE7")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SE8", DbType:="VarChar(4)")>  _
		Public Property SE8() As String
			Get
				Return Me._SE8
			End Get
			Set
				If (Object.Equals(Me._SE8, value) = false) Then
					Me.SendPropertyChanging
					Me._SE8 = value
					Me.SendPropertyChanged("SE8")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Subdivisions")>  _
	Partial Public Class Subdivision
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _SubdivisionID As Integer
		Private _CityID As System.Nullable(Of Integer)
		Private _SubdivisionName As String
		Private _SubCode As String
		Private _Twp As String
		Private _Rge As String
		Private _Sec As String
		Private _Condo As System.Nullable(Of Boolean)
		Private _JurisdictionID As System.Nullable(Of Integer)
		Private _Description As String
		Private _Notes As String
		Private _SubdivisionUnits As EntitySet(Of SubdivisionUnits)
		Private _Jurisdiction As EntityRef(Of Jurisdiction)
		Private _SubdivisionAlias As EntitySet(Of SubdivisionAlias)
		
		Public Sub New()
			MyBase.New
			Me._SubdivisionUnits = New EntitySet(Of SubdivisionUnits)(AddressOf Me.attach_SubdivisionUnits, AddressOf Me.detach_SubdivisionUnits)
			Me._Jurisdiction = CType(Nothing, EntityRef(Of Jurisdiction))
			Me._SubdivisionAlias = New EntitySet(Of SubdivisionAlias)(AddressOf Me.attach_SubdivisionAlias, AddressOf Me.detach_SubdivisionAlias)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property SubdivisionID() As Integer
			Get
				Return Me._SubdivisionID
			End Get
			Set
				If (Object.Equals(Me._SubdivisionID, value) = false) Then
					Me.SendPropertyChanging
					Me._SubdivisionID = value
					Me.SendPropertyChanged("SubdivisionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", DbType:="Int")>  _
		Public Property CityID() As System.Nullable(Of Integer)
			Get
				Return Me._CityID
			End Get
			Set
				If (Object.Equals(Me._CityID, value) = false) Then
					Me.SendPropertyChanging
					Me._CityID = value
					Me.SendPropertyChanged("CityID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionName", DbType:="NVarChar(70)")>  _
		Public Property SubdivisionName() As String
			Get
				Return Me._SubdivisionName
			End Get
			Set
				If (Object.Equals(Me._SubdivisionName, value) = false) Then
					Me.SendPropertyChanging
					Me._SubdivisionName = value
					Me.SendPropertyChanged("SubdivisionName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubCode", DbType:="NVarChar(10)")>  _
		Public Property SubCode() As String
			Get
				Return Me._SubCode
			End Get
			Set
				If (Object.Equals(Me._SubCode, value) = false) Then
					Me.SendPropertyChanging
					Me._SubCode = value
					Me.SendPropertyChanged("SubCode")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Twp", DbType:="NVarChar(5)")>  _
		Public Property Twp() As String
			Get
				Return Me._Twp
			End Get
			Set
				If (Object.Equals(Me._Twp, value) = false) Then
					Me.SendPropertyChanging
					Me._Twp = value
					Me.SendPropertyChanged("Twp")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rge", DbType:="NVarChar(5)")>  _
		Public Property Rge() As String
			Get
				Return Me._Rge
			End Get
			Set
				If (Object.Equals(Me._Rge, value) = false) Then
					Me.SendPropertyChanging
					Me._Rge = value
					Me.SendPropertyChanged("Rge")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sec", DbType:="NVarChar(2)")>  _
		Public Property Sec() As String
			Get
				Return Me._Sec
			End Get
			Set
				If (Object.Equals(Me._Sec, value) = false) Then
					Me.SendPropertyChanging
					Me._Sec = value
					Me.SendPropertyChanged("Sec")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Condo", DbType:="Bit")>  _
		Public Property Condo() As System.Nullable(Of Boolean)
			Get
				Return Me._Condo
			End Get
			Set
				If (Object.Equals(Me._Condo, value) = false) Then
					Me.SendPropertyChanging
					Me._Condo = value
					Me.SendPropertyChanged("Condo")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JurisdictionID", DbType:="Int")>  _
		Public Property JurisdictionID() As System.Nullable(Of Integer)
			Get
				Return Me._JurisdictionID
			End Get
			Set
				If (Object.Equals(Me._JurisdictionID, value) = false) Then
					Me.SendPropertyChanging
					Me._JurisdictionID = value
					Me.SendPropertyChanged("JurisdictionID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NVarChar(50)")>  _
		Public Property Description() As String
			Get
				Return Me._Description
			End Get
			Set
				If (Object.Equals(Me._Description, value) = false) Then
					Me.SendPropertyChanging
					Me._Description = value
					Me.SendPropertyChanged("Description")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Notes() As String
			Get
				Return Me._Notes
			End Get
			Set
				If (Object.Equals(Me._Notes, value) = false) Then
					Me.SendPropertyChanging
					Me._Notes = value
					Me.SendPropertyChanged("Notes")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Subdivision_SubdivisionUnits", Storage:="_SubdivisionUnits", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID")>  _
		Public Property SubdivisionUnits() As EntitySet(Of SubdivisionUnits)
			Get
				Return Me._SubdivisionUnits
			End Get
			Set
				Me._SubdivisionUnits.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Jurisdiction_Subdivision", Storage:="_Jurisdiction", ThisKey:="JurisdictionID", OtherKey:="JurisdictionID", IsForeignKey:=true)>  _
		Public Property Jurisdiction() As Jurisdiction
			Get
				Return Me._Jurisdiction.Entity
			End Get
			Set
				Dim previousValue As Jurisdiction = Me._Jurisdiction.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Jurisdiction.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Jurisdiction.Entity = Nothing
						previousValue.Subdivisions.Remove(Me)
					End If
					Me._Jurisdiction.Entity = value
					If ((value Is Nothing) = false) Then
						value.Subdivisions.Add(Me)
						Me._JurisdictionID = CType(value.JurisdictionID, System.Nullable(Of Integer))
					Else
						Me._JurisdictionID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("Jurisdiction")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Subdivision_SubdivisionAlias", Storage:="_SubdivisionAlias", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID")>  _
		Public Property SubdivisionAlias() As EntitySet(Of SubdivisionAlias)
			Get
				Return Me._SubdivisionAlias
			End Get
			Set
				Me._SubdivisionAlias.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_SubdivisionUnits(ByVal entity As SubdivisionUnits)
			Me.SendPropertyChanging
			entity.Subdivision = Me
		End Sub
		
		Private Sub detach_SubdivisionUnits(ByVal entity As SubdivisionUnits)
			Me.SendPropertyChanging
			entity.Subdivision = Nothing
		End Sub
		
		Private Sub attach_SubdivisionAlias(ByVal entity As SubdivisionAlias)
			Me.SendPropertyChanging
			entity.Subdivision = Me
		End Sub
		
		Private Sub detach_SubdivisionAlias(ByVal entity As SubdivisionAlias)
			Me.SendPropertyChanging
			entity.Subdivision = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TRS")>  _
	Partial Public Class TRS
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _TRSID As Integer
		Private _Township As String
		Private _TwpDir As String
		Private _TwpFrac As String
		Private _Range As String
		Private _RgeDir As String
		Private _RgeFrac As String
		Private _Section As String
		Private _SectionTemplateId As System.Nullable(Of Integer)
		Private _GovernmentLots As EntitySet(Of GovernmentLot)
		
		Public Sub New()
			MyBase.New
			Me._GovernmentLots = New EntitySet(Of GovernmentLot)(AddressOf Me.attach_GovernmentLots, AddressOf Me.detach_GovernmentLots)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRSID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property TRSID() As Integer
			Get
				Return Me._TRSID
			End Get
			Set
				If (Object.Equals(Me._TRSID, value) = false) Then
					Me.SendPropertyChanging
					Me._TRSID = value
					Me.SendPropertyChanged("TRSID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Township", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Township() As String
			Get
				Return Me._Township
			End Get
			Set
				If (Object.Equals(Me._Township, value) = false) Then
					Me.SendPropertyChanging
					Me._Township = value
					Me.SendPropertyChanged("Township")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TwpDir", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property TwpDir() As String
			Get
				Return Me._TwpDir
			End Get
			Set
				If (Object.Equals(Me._TwpDir, value) = false) Then
					Me.SendPropertyChanging
					Me._TwpDir = value
					Me.SendPropertyChanged("TwpDir")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TwpFrac", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property TwpFrac() As String
			Get
				Return Me._TwpFrac
			End Get
			Set
				If (Object.Equals(Me._TwpFrac, value) = false) Then
					Me.SendPropertyChanging
					Me._TwpFrac = value
					Me.SendPropertyChanged("TwpFrac")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Range", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Range() As String
			Get
				Return Me._Range
			End Get
			Set
				If (Object.Equals(Me._Range, value) = false) Then
					Me.SendPropertyChanging
					Me._Range = value
					Me.SendPropertyChanged("Range")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RgeDir", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property RgeDir() As String
			Get
				Return Me._RgeDir
			End Get
			Set
				If (Object.Equals(Me._RgeDir, value) = false) Then
					Me.SendPropertyChanging
					Me._RgeDir = value
					Me.SendPropertyChanged("RgeDir")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RgeFrac", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property RgeFrac() As String
			Get
				Return Me._RgeFrac
			End Get
			Set
				If (Object.Equals(Me._RgeFrac, value) = false) Then
					Me.SendPropertyChanging
					Me._RgeFrac = value
					Me.SendPropertyChanged("RgeFrac")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Section", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property Section() As String
			Get
				Return Me._Section
			End Get
			Set
				If (Object.Equals(Me._Section, value) = false) Then
					Me.SendPropertyChanging
					Me._Section = value
					Me.SendPropertyChanged("Section")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SectionTemplateId", DbType:="Int")>  _
		Public Property SectionTemplateId() As System.Nullable(Of Integer)
			Get
				Return Me._SectionTemplateId
			End Get
			Set
				If (Object.Equals(Me._SectionTemplateId, value) = false) Then
					Me.SendPropertyChanging
					Me._SectionTemplateId = value
					Me.SendPropertyChanged("SectionTemplateId")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TRS_GovernmentLot", Storage:="_GovernmentLots", ThisKey:="TRSID", OtherKey:="TRSID")>  _
		Public Property GovernmentLots() As EntitySet(Of GovernmentLot)
			Get
				Return Me._GovernmentLots
			End Get
			Set
				Me._GovernmentLots.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_GovernmentLots(ByVal entity As GovernmentLot)
			Me.SendPropertyChanging
			entity.TRS = Me
		End Sub
		
		Private Sub detach_GovernmentLots(ByVal entity As GovernmentLot)
			Me.SendPropertyChanging
			entity.TRS = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSchemaFields")>  _
	Partial Public Class WorkflowSchemaField
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _SchemaFieldID As Integer
		Private _SchemaID As System.Nullable(Of Integer)
		Private _FieldID As System.Nullable(Of Integer)
		Private _Required As System.Nullable(Of Boolean)
		Private _ReKey As System.Nullable(Of Boolean)
		Private _Warning As System.Nullable(Of Boolean)
		Private _WorkflowField As EntityRef(Of WorkflowField)
		Private _WorkflowSchema As EntityRef(Of WorkflowSchema)
		
		Public Sub New()
			MyBase.New
			Me._WorkflowField = CType(Nothing, EntityRef(Of WorkflowField))
			Me._WorkflowSchema = CType(Nothing, EntityRef(Of WorkflowSchema))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaFieldID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property SchemaFieldID() As Integer
			Get
				Return Me._SchemaFieldID
			End Get
			Set
				If (Object.Equals(Me._SchemaFieldID, value) = false) Then
					Me.SendPropertyChanging
					Me._SchemaFieldID = value
					Me.SendPropertyChanged("SchemaFieldID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaID", DbType:="Int")>  _
		Public Property SchemaID() As System.Nullable(Of Integer)
			Get
				Return Me._SchemaID
			End Get
			Set
				If (Object.Equals(Me._SchemaID, value) = false) Then
					Me.SendPropertyChanging
					Me._SchemaID = value
					Me.SendPropertyChanged("SchemaID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldID", DbType:="Int")>  _
		Public Property FieldID() As System.Nullable(Of Integer)
			Get
				Return Me._FieldID
			End Get
			Set
				If (Object.Equals(Me._FieldID, value) = false) Then
					Me.SendPropertyChanging
					Me._FieldID = value
					Me.SendPropertyChanged("FieldID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Required", DbType:="Bit")>  _
		Public Property Required() As System.Nullable(Of Boolean)
			Get
				Return Me._Required
			End Get
			Set
				If (Object.Equals(Me._Required, value) = false) Then
					Me.SendPropertyChanging
					Me._Required = value
					Me.SendPropertyChanged("Required")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReKey", DbType:="Bit")>  _
		Public Property ReKey() As System.Nullable(Of Boolean)
			Get
				Return Me._ReKey
			End Get
			Set
				If (Object.Equals(Me._ReKey, value) = false) Then
					Me.SendPropertyChanging
					Me._ReKey = value
					Me.SendPropertyChanged("ReKey")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Warning", DbType:="Bit")>  _
		Public Property Warning() As System.Nullable(Of Boolean)
			Get
				Return Me._Warning
			End Get
			Set
				If (Object.Equals(Me._Warning, value) = false) Then
					Me.SendPropertyChanging
					Me._Warning = value
					Me.SendPropertyChanged("Warning")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowField_WorkflowSchemaField", Storage:="_WorkflowField", ThisKey:="FieldID", OtherKey:="FieldID", IsForeignKey:=true)>  _
		Public Property WorkflowField() As WorkflowField
			Get
				Return Me._WorkflowField.Entity
			End Get
			Set
				Dim previousValue As WorkflowField = Me._WorkflowField.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._WorkflowField.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._WorkflowField.Entity = Nothing
						previousValue.WorkflowSchemaFields.Remove(Me)
					End If
					Me._WorkflowField.Entity = value
					If ((value Is Nothing) = false) Then
						value.WorkflowSchemaFields.Add(Me)
						Me._FieldID = CType(value.FieldID, System.Nullable(Of Integer))
					Else
						Me._FieldID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("WorkflowField")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowSchema_WorkflowSchemaField", Storage:="_WorkflowSchema", ThisKey:="SchemaID", OtherKey:="SchemaID", IsForeignKey:=true)>  _
		Public Property WorkflowSchema() As WorkflowSchema
			Get
				Return Me._WorkflowSchema.Entity
			End Get
			Set
				Dim previousValue As WorkflowSchema = Me._WorkflowSchema.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._WorkflowSchema.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._WorkflowSchema.Entity = Nothing
						previousValue.WorkflowSchemaFields.Remove(Me)
					End If
					Me._WorkflowSchema.Entity = value
					If ((value Is Nothing) = false) Then
						value.WorkflowSchemaFields.Add(Me)
						Me._SchemaID = CType(value.SchemaID, System.Nullable(Of Integer))
					Else
						Me._SchemaID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("WorkflowSchema")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSchemaTasks")>  _
	Partial Public Class WorkflowSchemaTask
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _WorkflowSchemaTaskID As Integer
		Private _SchemaID As System.Nullable(Of Integer)
		Private _TaskID As System.Nullable(Of Integer)
		Private _TaskOrder As System.Nullable(Of Integer)
		Private _DueInHours As System.Nullable(Of Integer)
		Private _WorkflowSchema As EntityRef(Of WorkflowSchema)
		
		Public Sub New()
			MyBase.New
			Me._WorkflowSchema = CType(Nothing, EntityRef(Of WorkflowSchema))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowSchemaTaskID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property WorkflowSchemaTaskID() As Integer
			Get
				Return Me._WorkflowSchemaTaskID
			End Get
			Set
				If (Object.Equals(Me._WorkflowSchemaTaskID, value) = false) Then
					Me.SendPropertyChanging
					Me._WorkflowSchemaTaskID = value
					Me.SendPropertyChanged("WorkflowSchemaTaskID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaID", DbType:="Int")>  _
		Public Property SchemaID() As System.Nullable(Of Integer)
			Get
				Return Me._SchemaID
			End Get
			Set
				If (Object.Equals(Me._SchemaID, value) = false) Then
					Me.SendPropertyChanging
					Me._SchemaID = value
					Me.SendPropertyChanged("SchemaID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", DbType:="Int")>  _
		Public Property TaskID() As System.Nullable(Of Integer)
			Get
				Return Me._TaskID
			End Get
			Set
				If (Object.Equals(Me._TaskID, value) = false) Then
					Me.SendPropertyChanging
					Me._TaskID = value
					Me.SendPropertyChanged("TaskID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskOrder", DbType:="Int")>  _
		Public Property TaskOrder() As System.Nullable(Of Integer)
			Get
				Return Me._TaskOrder
			End Get
			Set
				If (Object.Equals(Me._TaskOrder, value) = false) Then
					Me.SendPropertyChanging
					Me._TaskOrder = value
					Me.SendPropertyChanged("TaskOrder")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueInHours", DbType:="Int")>  _
		Public Property DueInHours() As System.Nullable(Of Integer)
			Get
				Return Me._DueInHours
			End Get
			Set
				If (Object.Equals(Me._DueInHours, value) = false) Then
					Me.SendPropertyChanging
					Me._DueInHours = value
					Me.SendPropertyChanged("DueInHours")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowSchema_WorkflowSchemaTask", Storage:="_WorkflowSchema", ThisKey:="SchemaID", OtherKey:="SchemaID", IsForeignKey:=true)>  _
		Public Property WorkflowSchema() As WorkflowSchema
			Get
				Return Me._WorkflowSchema.Entity
			End Get
			Set
				Dim previousValue As WorkflowSchema = Me._WorkflowSchema.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._WorkflowSchema.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._WorkflowSchema.Entity = Nothing
						previousValue.WorkflowSchemaTasks.Remove(Me)
					End If
					Me._WorkflowSchema.Entity = value
					If ((value Is Nothing) = false) Then
						value.WorkflowSchemaTasks.Add(Me)
						Me._SchemaID = CType(value.SchemaID, System.Nullable(Of Integer))
					Else
						Me._SchemaID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("WorkflowSchema")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowTasks")>  _
	Partial Public Class WorkflowTask
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _TaskID As Integer
		Private _TaskName As String
		Private _ReportSort As System.Nullable(Of Integer)
		Private _Group As System.Nullable(Of Integer)
		Private _Type As System.Nullable(Of Integer)
		Private _TaskKey As System.Nullable(Of Integer)
		Private _WorkflowTaskTypeId As System.Nullable(Of Integer)
		Private _UserWorkflowTasks As EntitySet(Of UserWorkflowTask)
		Private _WorkflowTaskSteps As EntitySet(Of WorkflowTaskStep)
		
		Public Sub New()
			MyBase.New
			Me._UserWorkflowTasks = New EntitySet(Of UserWorkflowTask)(AddressOf Me.attach_UserWorkflowTasks, AddressOf Me.detach_UserWorkflowTasks)
			Me._WorkflowTaskSteps = New EntitySet(Of WorkflowTaskStep)(AddressOf Me.attach_WorkflowTaskSteps, AddressOf Me.detach_WorkflowTaskSteps)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property TaskID() As Integer
			Get
				Return Me._TaskID
			End Get
			Set
				If (Object.Equals(Me._TaskID, value) = false) Then
					Me.SendPropertyChanging
					Me._TaskID = value
					Me.SendPropertyChanged("TaskID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskName", DbType:="NVarChar(20)")>  _
		Public Property TaskName() As String
			Get
				Return Me._TaskName
			End Get
			Set
				If (Object.Equals(Me._TaskName, value) = false) Then
					Me.SendPropertyChanging
					Me._TaskName = value
					Me.SendPropertyChanged("TaskName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportSort", DbType:="Int")>  _
		Public Property ReportSort() As System.Nullable(Of Integer)
			Get
				Return Me._ReportSort
			End Get
			Set
				If (Object.Equals(Me._ReportSort, value) = false) Then
					Me.SendPropertyChanging
					Me._ReportSort = value
					Me.SendPropertyChanged("ReportSort")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Group", Name:="[Group]", DbType:="Int")>  _
		Public Property Group() As System.Nullable(Of Integer)
			Get
				Return Me._Group
			End Get
			Set
				If (Object.Equals(Me._Group, value) = false) Then
					Me.SendPropertyChanging
					Me._Group = value
					Me.SendPropertyChanged("Group")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", Name:="[Type]", DbType:="Int")>  _
		Public Property Type() As System.Nullable(Of Integer)
			Get
				Return Me._Type
			End Get
			Set
				If (Object.Equals(Me._Type, value) = false) Then
					Me.SendPropertyChanging
					Me._Type = value
					Me.SendPropertyChanged("Type")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskKey", DbType:="Int")>  _
		Public Property TaskKey() As System.Nullable(Of Integer)
			Get
				Return Me._TaskKey
			End Get
			Set
				If (Object.Equals(Me._TaskKey, value) = false) Then
					Me.SendPropertyChanging
					Me._TaskKey = value
					Me.SendPropertyChanged("TaskKey")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskTypeId", DbType:="Int")>  _
		Public Property WorkflowTaskTypeId() As System.Nullable(Of Integer)
			Get
				Return Me._WorkflowTaskTypeId
			End Get
			Set
				If (Object.Equals(Me._WorkflowTaskTypeId, value) = false) Then
					Me.SendPropertyChanging
					Me._WorkflowTaskTypeId = value
					Me.SendPropertyChanged("WorkflowTaskTypeId")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_UserWorkflowTask", Storage:="_UserWorkflowTasks", ThisKey:="TaskID", OtherKey:="TaskID")>  _
		Public Property UserWorkflowTasks() As EntitySet(Of UserWorkflowTask)
			Get
				Return Me._UserWorkflowTasks
			End Get
			Set
				Me._UserWorkflowTasks.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_WorkflowTaskStep", Storage:="_WorkflowTaskSteps", ThisKey:="TaskID", OtherKey:="WorkflowTaskID")>  _
		Public Property WorkflowTaskSteps() As EntitySet(Of WorkflowTaskStep)
			Get
				Return Me._WorkflowTaskSteps
			End Get
			Set
				Me._WorkflowTaskSteps.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_UserWorkflowTasks(ByVal entity As UserWorkflowTask)
			Me.SendPropertyChanging
			entity.WorkflowTask = Me
		End Sub
		
		Private Sub detach_UserWorkflowTasks(ByVal entity As UserWorkflowTask)
			Me.SendPropertyChanging
			entity.WorkflowTask = Nothing
		End Sub
		
		Private Sub attach_WorkflowTaskSteps(ByVal entity As WorkflowTaskStep)
			Me.SendPropertyChanging
			entity.WorkflowTask = Me
		End Sub
		
		Private Sub detach_WorkflowTaskSteps(ByVal entity As WorkflowTaskStep)
			Me.SendPropertyChanging
			entity.WorkflowTask = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ePackage")>  _
	Partial Public Class ePackage
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ePackageID As Integer
		Private _eVendorID As System.Nullable(Of Integer)
		Private _StatusID As System.Nullable(Of Integer)
		Private _PackageNumber As String
		Private _SubmitterName As String
		Private _DateTimeReceived As System.Nullable(Of Date)
		Private _XMLRelativePath As String
		Private _XMLFileName As String
		Private _WorkflowTaskID As System.Nullable(Of Integer)
		Private _ContactName As String
		Private _ContactType As String
		Private _ContactValue As String
		Private _DocumentCount As System.Nullable(Of Integer)
		Private _PriorPackageNumber As String
		Private _IsGovToGov As System.Nullable(Of Boolean)
		Private _GovToGovePackageFileName As String
		Private _UsingRedesign As System.Nullable(Of Boolean)
		Private _ePackageImages As EntitySet(Of ePackageImage)
		Private _ePackageHistories As EntitySet(Of ePackageHistory)
		Private _ePackageDocuments As EntitySet(Of ePackageDocument)
		Private _eVendor As EntityRef(Of eVendor)
		
		Public Sub New()
			MyBase.New
			Me._ePackageImages = New EntitySet(Of ePackageImage)(AddressOf Me.attach_ePackageImages, AddressOf Me.detach_ePackageImages)
			Me._ePackageHistories = New EntitySet(Of ePackageHistory)(AddressOf Me.attach_ePackageHistories, AddressOf Me.detach_ePackageHistories)
			Me._ePackageDocuments = New EntitySet(Of ePackageDocument)(AddressOf Me.attach_ePackageDocuments, AddressOf Me.detach_ePackageDocuments)
			Me._eVendor = CType(Nothing, EntityRef(Of eVendor))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ePackageID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ePackageID() As Integer
			Get
				Return Me._ePackageID
			End Get
			Set
				If (Object.Equals(Me._ePackageID, value) = false) Then
					Me.SendPropertyChanging
					Me._ePackageID = value
					Me.SendPropertyChanged("ePackageID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eVendorID", DbType:="Int")>  _
		Public Property eVendorID() As System.Nullable(Of Integer)
			Get
				Return Me._eVendorID
			End Get
			Set
				If (Object.Equals(Me._eVendorID, value) = false) Then
					Me.SendPropertyChanging
					Me._eVendorID = value
					Me.SendPropertyChanged("eVendorID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StatusID", DbType:="Int")>  _
		Public Property StatusID() As System.Nullable(Of Integer)
			Get
				Return Me._StatusID
			End Get
			Set
				If (Object.Equals(Me._StatusID, value) = false) Then
					Me.SendPropertyChanging
					Me._StatusID = value
					Me.SendPropertyChanged("StatusID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PackageNumber", DbType:="NVarChar(150)")>  _
		Public Property PackageNumber() As String
			Get
				Return Me._PackageNumber
			End Get
			Set
				If (Object.Equals(Me._PackageNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._PackageNumber = value
					Me.SendPropertyChanged("PackageNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubmitterName", DbType:="NVarChar(50)")>  _
		Public Property SubmitterName() As String
			Get
				Return Me._SubmitterName
			End Get
			Set
				If (Object.Equals(Me._SubmitterName, value) = false) Then
					Me.SendPropertyChanging
					Me._SubmitterName = value
					Me.SendPropertyChanged("SubmitterName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateTimeReceived", DbType:="DateTime")>  _
		Public Property DateTimeReceived() As System.Nullable(Of Date)
			Get
				Return Me._DateTimeReceived
			End Get
			Set
				If (Object.Equals(Me._DateTimeReceived, value) = false) Then
					Me.SendPropertyChanging
					Me._DateTimeReceived = value
					Me.SendPropertyChanged("DateTimeReceived")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XMLRelativePath", DbType:="NVarChar(250)")>  _
		Public Property XMLRelativePath() As String
			Get
				Return Me._XMLRelativePath
			End Get
			Set
				If (Object.Equals(Me._XMLRelativePath, value) = false) Then
					Me.SendPropertyChanging
					Me._XMLRelativePath = value
					Me.SendPropertyChanged("XMLRelativePath")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XMLFileName", DbType:="NVarChar(150)")>  _
		Public Property XMLFileName() As String
			Get
				Return Me._XMLFileName
			End Get
			Set
				If (Object.Equals(Me._XMLFileName, value) = false) Then
					Me.SendPropertyChanging
					Me._XMLFileName = value
					Me.SendPropertyChanged("XMLFileName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskID", DbType:="Int")>  _
		Public Property WorkflowTaskID() As System.Nullable(Of Integer)
			Get
				Return Me._WorkflowTaskID
			End Get
			Set
				If (Object.Equals(Me._WorkflowTaskID, value) = false) Then
					Me.SendPropertyChanging
					Me._WorkflowTaskID = value
					Me.SendPropertyChanged("WorkflowTaskID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactName", DbType:="NVarChar(50)")>  _
		Public Property ContactName() As String
			Get
				Return Me._ContactName
			End Get
			Set
				If (Object.Equals(Me._ContactName, value) = false) Then
					Me.SendPropertyChanging
					Me._ContactName = value
					Me.SendPropertyChanged("ContactName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactType", DbType:="NVarChar(25)")>  _
		Public Property ContactType() As String
			Get
				Return Me._ContactType
			End Get
			Set
				If (Object.Equals(Me._ContactType, value) = false) Then
					Me.SendPropertyChanging
					Me._ContactType = value
					Me.SendPropertyChanged("ContactType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactValue", DbType:="NVarChar(50)")>  _
		Public Property ContactValue() As String
			Get
				Return Me._ContactValue
			End Get
			Set
				If (Object.Equals(Me._ContactValue, value) = false) Then
					Me.SendPropertyChanging
					Me._ContactValue = value
					Me.SendPropertyChanged("ContactValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentCount", DbType:="Int")>  _
		Public Property DocumentCount() As System.Nullable(Of Integer)
			Get
				Return Me._DocumentCount
			End Get
			Set
				If (Object.Equals(Me._DocumentCount, value) = false) Then
					Me.SendPropertyChanging
					Me._DocumentCount = value
					Me.SendPropertyChanged("DocumentCount")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PriorPackageNumber", DbType:="VarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
		Public Property PriorPackageNumber() As String
			Get
				Return Me._PriorPackageNumber
			End Get
			Set
				If (Object.Equals(Me._PriorPackageNumber, value) = false) Then
					Me.SendPropertyChanging
					Me._PriorPackageNumber = value
					Me.SendPropertyChanged("PriorPackageNumber")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsGovToGov", DbType:="Bit")>  _
		Public Property IsGovToGov() As System.Nullable(Of Boolean)
			Get
				Return Me._IsGovToGov
			End Get
			Set
				If (Object.Equals(Me._IsGovToGov, value) = false) Then
					Me.SendPropertyChanging
					Me._IsGovToGov = value
					Me.SendPropertyChanged("IsGovToGov")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GovToGovePackageFileName", DbType:="VarChar(100)")>  _
		Public Property GovToGovePackageFileName() As String
			Get
				Return Me._GovToGovePackageFileName
			End Get
			Set
				If (Object.Equals(Me._GovToGovePackageFileName, value) = false) Then
					Me.SendPropertyChanging
					Me._GovToGovePackageFileName = value
					Me.SendPropertyChanged("GovToGovePackageFileName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UsingRedesign", DbType:="Bit")>  _
		Public Property UsingRedesign() As System.Nullable(Of Boolean)
			Get
				Return Me._UsingRedesign
			End Get
			Set
				If (Object.Equals(Me._UsingRedesign, value) = false) Then
					Me.SendPropertyChanging
					Me._UsingRedesign = value
					Me.SendPropertyChanged("UsingRedesign")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackage_ePackageImage", Storage:="_ePackageImages", ThisKey:="ePackageID", OtherKey:="ePackageID")>  _
		Public Property ePackageImages() As EntitySet(Of ePackageImage)
			Get
				Return Me._ePackageImages
			End Get
			Set
				Me._ePackageImages.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackage_ePackageHistory", Storage:="_ePackageHistories", ThisKey:="ePackageID", OtherKey:="ePackageID")>  _
		Public Property ePackageHistories() As EntitySet(Of ePackageHistory)
			Get
				Return Me._ePackageHistories
			End Get
			Set
				Me._ePackageHistories.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackage_ePackageDocument", Storage:="_ePackageDocuments", ThisKey:="ePackageID", OtherKey:="ePackageID")>  _
		Public Property ePackageDocuments() As EntitySet(Of ePackageDocument)
			Get
				Return Me._ePackageDocuments
			End Get
			Set
				Me._ePackageDocuments.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="eVendor_ePackage", Storage:="_eVendor", ThisKey:="eVendorID", OtherKey:="eVendorID", IsForeignKey:=true)>  _
		Public Property eVendor() As eVendor
			Get
				Return Me._eVendor.Entity
			End Get
			Set
				Dim previousValue As eVendor = Me._eVendor.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._eVendor.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._eVendor.Entity = Nothing
						previousValue.ePackages.Remove(Me)
					End If
					Me._eVendor.Entity = value
					If ((value Is Nothing) = false) Then
						value.ePackages.Add(Me)
						Me._eVendorID = CType(value.eVendorID, System.Nullable(Of Integer))
					Else
						Me._eVendorID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("eVendor")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_ePackageImages(ByVal entity As ePackageImage)
			Me.SendPropertyChanging
			entity.ePackage = Me
		End Sub
		
		Private Sub detach_ePackageImages(ByVal entity As ePackageImage)
			Me.SendPropertyChanging
			entity.ePackage = Nothing
		End Sub
		
		Private Sub attach_ePackageHistories(ByVal entity As ePackageHistory)
			Me.SendPropertyChanging
			entity.ePackage = Me
		End Sub
		
		Private Sub detach_ePackageHistories(ByVal entity As ePackageHistory)
			Me.SendPropertyChanging
			entity.ePackage = Nothing
		End Sub
		
		Private Sub attach_ePackageDocuments(ByVal entity As ePackageDocument)
			Me.SendPropertyChanging
			entity.ePackage = Me
		End Sub
		
		Private Sub detach_ePackageDocuments(ByVal entity As ePackageDocument)
			Me.SendPropertyChanging
			entity.ePackage = Nothing
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ePackageDocuments")>  _
	Partial Public Class ePackageDocument
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ePackageDocumentID As Integer
		Private _ePackageID As System.Nullable(Of Integer)
		Private _DocID As Integer
		Private _DocumentSequence As System.Nullable(Of Integer)
		Private _WasCreatedFromHelperImage As System.Nullable(Of Boolean)
		Private _Documents As EntityRef(Of Document)
		Private _ePackage As EntityRef(Of ePackage)
		
		Public Sub New()
			MyBase.New
			Me._Documents = CType(Nothing, EntityRef(Of Document))
			Me._ePackage = CType(Nothing, EntityRef(Of ePackage))
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ePackageDocumentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ePackageDocumentID() As Integer
			Get
				Return Me._ePackageDocumentID
			End Get
			Set
				If (Object.Equals(Me._ePackageDocumentID, value) = false) Then
					Me.SendPropertyChanging
					Me._ePackageDocumentID = value
					Me.SendPropertyChanged("ePackageDocumentID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ePackageID", DbType:="Int")>  _
		Public Property ePackageID() As System.Nullable(Of Integer)
			Get
				Return Me._ePackageID
			End Get
			Set
				If (Object.Equals(Me._ePackageID, value) = false) Then
					Me.SendPropertyChanging
					Me._ePackageID = value
					Me.SendPropertyChanged("ePackageID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
		Public Property DocID() As Integer
			Get
				Return Me._DocID
			End Get
			Set
				If (Object.Equals(Me._DocID, value) = false) Then
					Me.SendPropertyChanging
					Me._DocID = value
					Me.SendPropertyChanged("DocID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentSequence", DbType:="Int")>  _
		Public Property DocumentSequence() As System.Nullable(Of Integer)
			Get
				Return Me._DocumentSequence
			End Get
			Set
				If (Object.Equals(Me._DocumentSequence, value) = false) Then
					Me.SendPropertyChanging
					Me._DocumentSequence = value
					Me.SendPropertyChanged("DocumentSequence")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WasCreatedFromHelperImage", DbType:="Bit")>  _
		Public Property WasCreatedFromHelperImage() As System.Nullable(Of Boolean)
			Get
				Return Me._WasCreatedFromHelperImage
			End Get
			Set
				If (Object.Equals(Me._WasCreatedFromHelperImage, value) = false) Then
					Me.SendPropertyChanging
					Me._WasCreatedFromHelperImage = value
					Me.SendPropertyChanged("WasCreatedFromHelperImage")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackageDocument_Document", Storage:="_Documents", ThisKey:="DocID", OtherKey:="DocID", IsUnique:=true, IsForeignKey:=false)>  _
		Public Property Documents() As Document
			Get
				Return Me._Documents.Entity
			End Get
			Set
				Dim previousValue As Document = Me._Documents.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._Documents.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._Documents.Entity = Nothing
						previousValue.ePackageDocument = Nothing
					End If
					Me._Documents.Entity = value
					If ((value Is Nothing) = false) Then
						value.ePackageDocument = Me
					End If
					Me.SendPropertyChanged("Documents")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ePackage_ePackageDocument", Storage:="_ePackage", ThisKey:="ePackageID", OtherKey:="ePackageID", IsForeignKey:=true)>  _
		Public Property ePackage() As ePackage
			Get
				Return Me._ePackage.Entity
			End Get
			Set
				Dim previousValue As ePackage = Me._ePackage.Entity
				If ((Object.Equals(previousValue, value) = false) OrElse (Me._ePackage.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If ((previousValue Is Nothing) = false) Then
						Me._ePackage.Entity = Nothing
						previousValue.ePackageDocuments.Remove(Me)
					End If
					Me._ePackage.Entity = value
					If ((value Is Nothing) = false) Then
						value.ePackageDocuments.Add(Me)
						Me._ePackageID = CType(value.ePackageID, System.Nullable(Of Integer))
					Else
						Me._ePackageID = CType(Nothing, System.Nullable(Of Integer))
					End If
					Me.SendPropertyChanged("ePackage")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
	End Class

	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.eVendors")>  _
	Partial Public Class eVendor
		Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _eVendorID As Integer
		Private _VendorName As String
		Private _VendorCode As String
		Private _CustomerID As System.Nullable(Of Integer)
		Private _PaymentType As String
		Private _Username As String
		Private _Password As String
		Private _IsG2GVendor As System.Nullable(Of Boolean)
		Private _IsWebRecordingVendor As System.Nullable(Of Boolean)
		Private _ePackages As EntitySet(Of ePackage)
		
		Public Sub New()
			MyBase.New
			Me._ePackages = New EntitySet(Of ePackage)(AddressOf Me.attach_ePackages, AddressOf Me.detach_ePackages)
			OnCreated
		End Sub
		
		Partial Private Sub OnCreated()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eVendorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property eVendorID() As Integer
			Get
				Return Me._eVendorID
			End Get
			Set
				If (Object.Equals(Me._eVendorID, value) = false) Then
					Me.SendPropertyChanging
					Me._eVendorID = value
					Me.SendPropertyChanged("eVendorID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorName", DbType:="NVarChar(50)")>  _
		Public Property VendorName() As String
			Get
				Return Me._VendorName
			End Get
			Set
				If (Object.Equals(Me._VendorName, value) = false) Then
					Me.SendPropertyChanging
					Me._VendorName = value
					Me.SendPropertyChanged("VendorName")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorCode", DbType:="NVarChar(10)")>  _
		Public Property VendorCode() As String
			Get
				Return Me._VendorCode
			End Get
			Set
				If (Object.Equals(Me._VendorCode, value) = false) Then
					Me.SendPropertyChanging
					Me._VendorCode = value
					Me.SendPropertyChanged("VendorCode")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="Int")>  _
		Public Property CustomerID() As System.Nullable(Of Integer)
			Get
				Return Me._CustomerID
			End Get
			Set
				If (Object.Equals(Me._CustomerID, value) = false) Then
					Me.SendPropertyChanging
					Me._CustomerID = value
					Me.SendPropertyChanged("CustomerID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentType", DbType:="NVarChar(25)")>  _
		Public Property PaymentType() As String
			Get
				Return Me._PaymentType
			End Get
			Set
				If (Object.Equals(Me._PaymentType, value) = false) Then
					Me.SendPropertyChanging
					Me._PaymentType = value
					Me.SendPropertyChanged("PaymentType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Username", DbType:="NVarChar(100)")>  _
		Public Property Username() As String
			Get
				Return Me._Username
			End Get
			Set
				If (Object.Equals(Me._Username, value) = false) Then
					Me.SendPropertyChanging
					Me._Username = value
					Me.SendPropertyChanged("Username")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Password", DbType:="NVarChar(100)")>  _
		Public Property Password() As String
			Get
				Return Me._Password
			End Get
			Set
				If (Object.Equals(Me._Password, value) = false) Then
					Me.SendPropertyChanging
					Me._Password = value
					Me.SendPropertyChanged("Password")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsG2GVendor", DbType:="Bit")>  _
		Public Property IsG2GVendor() As System.Nullable(Of Boolean)
			Get
				Return Me._IsG2GVendor
			End Get
			Set
				If (Object.Equals(Me._IsG2GVendor, value) = false) Then
					Me.SendPropertyChanging
					Me._IsG2GVendor = value
					Me.SendPropertyChanged("IsG2GVendor")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsWebRecordingVendor", DbType:="Bit")>  _
		Public Property IsWebRecordingVendor() As System.Nullable(Of Boolean)
			Get
				Return Me._IsWebRecordingVendor
			End Get
			Set
				If (Object.Equals(Me._IsWebRecordingVendor, value) = false) Then
					Me.SendPropertyChanging
					Me._IsWebRecordingVendor = value
					Me.SendPropertyChanged("IsWebRecordingVendor")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="eVendor_ePackage", Storage:="_ePackages", ThisKey:="eVendorID", OtherKey:="eVendorID")>  _
		Public Property ePackages() As EntitySet(Of ePackage)
			Get
				Return Me._ePackages
			End Get
			Set
				Me._ePackages.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing) = false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_ePackages(ByVal entity As ePackage)
			Me.SendPropertyChanging
			entity.eVendor = Me
		End Sub
		
		Private Sub detach_ePackages(ByVal entity As ePackage)
			Me.SendPropertyChanging
			entity.eVendor = Nothing
		End Sub
		
	End Class

End Namespace
