Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Reflection


Namespace BrateNo
<System.Data.Linq.Mapping.DatabaseAttribute(Name:="brateno_dev")>  _
Public Class ServerDataDC
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
	Public Sub New()
		MyBase.New(New System.Data.OleDb.OleDbConnection(My.Settings.PrimaryConnectionString), mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(New System.Data.OleDb.OleDbConnection(connection), mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public ReadOnly Property Documents() As System.Data.Linq.Table(Of Document)
		Get
			Return Me.GetTable(Of Document)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSchemas() As System.Data.Linq.Table(Of WorkflowSchema)
		Get
			Return Me.GetTable(Of WorkflowSchema)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSchemaTasks() As System.Data.Linq.Table(Of WorkflowSchemaTask)
		Get
			Return Me.GetTable(Of WorkflowSchemaTask)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowTasks() As System.Data.Linq.Table(Of WorkflowTask)
		Get
			Return Me.GetTable(Of WorkflowTask)
		End Get
	End Property
	
	Public ReadOnly Property Instruments() As System.Data.Linq.Table(Of Instrument)
		Get
			Return Me.GetTable(Of Instrument)
		End Get
	End Property
	
	Public ReadOnly Property Receipts() As System.Data.Linq.Table(Of Receipt)
		Get
			Return Me.GetTable(Of Receipt)
		End Get
	End Property
	
	Public ReadOnly Property ReceiptItems() As System.Data.Linq.Table(Of ReceiptItem)
		Get
			Return Me.GetTable(Of ReceiptItem)
		End Get
	End Property
	
	Public ReadOnly Property UserDepts() As System.Data.Linq.Table(Of UserDept)
		Get
			Return Me.GetTable(Of UserDept)
		End Get
	End Property
	
	Public ReadOnly Property UserWorkflowTasks() As System.Data.Linq.Table(Of UserWorkflowTask)
		Get
			Return Me.GetTable(Of UserWorkflowTask)
		End Get
	End Property
	
	Public ReadOnly Property Users() As System.Data.Linq.Table(Of User)
		Get
			Return Me.GetTable(Of User)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSchemaFields() As System.Data.Linq.Table(Of WorkflowSchemaField)
		Get
			Return Me.GetTable(Of WorkflowSchemaField)
		End Get
	End Property
	
	Public ReadOnly Property Holidays() As System.Data.Linq.Table(Of Holiday)
		Get
			Return Me.GetTable(Of Holiday)
		End Get
	End Property
	
	Public ReadOnly Property DocInstruments() As System.Data.Linq.Table(Of DocInstrument)
		Get
			Return Me.GetTable(Of DocInstrument)
		End Get
	End Property
	
	Public ReadOnly Property Cities() As System.Data.Linq.Table(Of City)
		Get
			Return Me.GetTable(Of City)
		End Get
	End Property
	
	Public ReadOnly Property Legals() As System.Data.Linq.Table(Of Legal)
		Get
			Return Me.GetTable(Of Legal)
		End Get
	End Property
	
	Public ReadOnly Property Parties() As System.Data.Linq.Table(Of Party)
		Get
			Return Me.GetTable(Of Party)
		End Get
	End Property
	
	Public ReadOnly Property PartyAddresses() As System.Data.Linq.Table(Of PartyAddress)
		Get
			Return Me.GetTable(Of PartyAddress)
		End Get
	End Property
	
	Public ReadOnly Property RelatedDocs() As System.Data.Linq.Table(Of RelatedDoc)
		Get
			Return Me.GetTable(Of RelatedDoc)
		End Get
	End Property
	
	Public ReadOnly Property Subdivisions() As System.Data.Linq.Table(Of Subdivision)
		Get
			Return Me.GetTable(Of Subdivision)
		End Get
	End Property
	
	Public ReadOnly Property TRS() As System.Data.Linq.Table(Of TRS)
		Get
			Return Me.GetTable(Of TRS)
		End Get
	End Property
	
	Public ReadOnly Property SectionTemplates() As System.Data.Linq.Table(Of SectionTemplate)
		Get
			Return Me.GetTable(Of SectionTemplate)
		End Get
	End Property
	
	Public ReadOnly Property Departments() As System.Data.Linq.Table(Of Department)
		Get
			Return Me.GetTable(Of Department)
		End Get
	End Property
	
	Public ReadOnly Property Customers() As System.Data.Linq.Table(Of Customer)
		Get
			Return Me.GetTable(Of Customer)
		End Get
	End Property
	
	Public ReadOnly Property FeeInputs() As System.Data.Linq.Table(Of FeeInput)
		Get
			Return Me.GetTable(Of FeeInput)
		End Get
	End Property
	
	Public ReadOnly Property FeeStructures() As System.Data.Linq.Table(Of FeeStructure)
		Get
			Return Me.GetTable(Of FeeStructure)
		End Get
	End Property
	
	Public ReadOnly Property FeeItems() As System.Data.Linq.Table(Of FeeItem)
		Get
			Return Me.GetTable(Of FeeItem)
		End Get
	End Property
	
	Public ReadOnly Property ReceiptInputs() As System.Data.Linq.Table(Of ReceiptInput)
		Get
			Return Me.GetTable(Of ReceiptInput)
		End Get
	End Property
	
	Public ReadOnly Property BookTypes() As System.Data.Linq.Table(Of BookType)
		Get
			Return Me.GetTable(Of BookType)
		End Get
	End Property
	
	Public ReadOnly Property DeptInstruments() As System.Data.Linq.Table(Of DeptInstrument)
		Get
			Return Me.GetTable(Of DeptInstrument)
		End Get
	End Property
	
	Public ReadOnly Property ImageTypes() As System.Data.Linq.Table(Of ImageType)
		Get
			Return Me.GetTable(Of ImageType)
		End Get
	End Property
	
	Public ReadOnly Property Images() As System.Data.Linq.Table(Of Image)
		Get
			Return Me.GetTable(Of Image)
		End Get
	End Property
	
	Public ReadOnly Property EventLogs() As System.Data.Linq.Table(Of EventLog)
		Get
			Return Me.GetTable(Of EventLog)
		End Get
	End Property
	
	Public ReadOnly Property Options() As System.Data.Linq.Table(Of [Option])
		Get
			Return Me.GetTable(Of [Option])
		End Get
	End Property
	
	Public ReadOnly Property ReportDefinitions() As System.Data.Linq.Table(Of ReportDefinition)
		Get
			Return Me.GetTable(Of ReportDefinition)
		End Get
	End Property
	
	Public ReadOnly Property ReportSubDefinitions() As System.Data.Linq.Table(Of ReportSubDefinition)
		Get
			Return Me.GetTable(Of ReportSubDefinition)
		End Get
	End Property
	
	Public ReadOnly Property CashDrawers() As System.Data.Linq.Table(Of CashDrawer)
		Get
			Return Me.GetTable(Of CashDrawer)
		End Get
	End Property
	
	Public ReadOnly Property InstrumentGroupInstruments() As System.Data.Linq.Table(Of InstrumentGroupInstrument)
		Get
			Return Me.GetTable(Of InstrumentGroupInstrument)
		End Get
	End Property
	
	Public ReadOnly Property InstrumentGroups() As System.Data.Linq.Table(Of InstrumentGroup)
		Get
			Return Me.GetTable(Of InstrumentGroup)
		End Get
	End Property
	
	Public ReadOnly Property AssessorNumbers() As System.Data.Linq.Table(Of AssessorNumber)
		Get
			Return Me.GetTable(Of AssessorNumber)
		End Get
	End Property
	
	Public ReadOnly Property CustomFieldGroups() As System.Data.Linq.Table(Of CustomFieldGroup)
		Get
			Return Me.GetTable(Of CustomFieldGroup)
		End Get
	End Property
	
	Public ReadOnly Property CustomFields() As System.Data.Linq.Table(Of CustomField)
		Get
			Return Me.GetTable(Of CustomField)
		End Get
	End Property
	
	Public ReadOnly Property CustomFieldValues() As System.Data.Linq.Table(Of CustomFieldValue)
		Get
			Return Me.GetTable(Of CustomFieldValue)
		End Get
	End Property
	
	Public ReadOnly Property GridViews() As System.Data.Linq.Table(Of GridView)
		Get
			Return Me.GetTable(Of GridView)
		End Get
	End Property
	
	Public ReadOnly Property GridViewTypes() As System.Data.Linq.Table(Of GridViewType)
		Get
			Return Me.GetTable(Of GridViewType)
		End Get
	End Property
	
	Public ReadOnly Property FileNumberGroups() As System.Data.Linq.Table(Of FileNumberGroup)
		Get
			Return Me.GetTable(Of FileNumberGroup)
		End Get
	End Property
	
	Public ReadOnly Property CachedArticles() As System.Data.Linq.Table(Of CachedArticle)
		Get
			Return Me.GetTable(Of CachedArticle)
		End Get
	End Property
	
	Public ReadOnly Property UserStamps() As System.Data.Linq.Table(Of UserStamp)
		Get
			Return Me.GetTable(Of UserStamp)
		End Get
	End Property
	
	Public ReadOnly Property States() As System.Data.Linq.Table(Of State)
		Get
			Return Me.GetTable(Of State)
		End Get
	End Property
	
	Public ReadOnly Property Collaterals() As System.Data.Linq.Table(Of Collateral)
		Get
			Return Me.GetTable(Of Collateral)
		End Get
	End Property
	
	Public ReadOnly Property ePackages() As System.Data.Linq.Table(Of ePackage)
		Get
			Return Me.GetTable(Of ePackage)
		End Get
	End Property
	
	Public ReadOnly Property ePackageDocuments() As System.Data.Linq.Table(Of ePackageDocument)
		Get
			Return Me.GetTable(Of ePackageDocument)
		End Get
	End Property
	
	Public ReadOnly Property eVendors() As System.Data.Linq.Table(Of eVendor)
		Get
			Return Me.GetTable(Of eVendor)
		End Get
	End Property
	
	Public ReadOnly Property TitlesEventLogs() As System.Data.Linq.Table(Of TitlesEventLog)
		Get
			Return Me.GetTable(Of TitlesEventLog)
		End Get
	End Property
	
	Public ReadOnly Property ePackageHistories() As System.Data.Linq.Table(Of ePackageHistory)
		Get
			Return Me.GetTable(Of ePackageHistory)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexEntryLocations() As System.Data.Linq.Table(Of AutoIndexEntryLocation)
		Get
			Return Me.GetTable(Of AutoIndexEntryLocation)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexFieldEntries() As System.Data.Linq.Table(Of AutoIndexFieldEntry)
		Get
			Return Me.GetTable(Of AutoIndexFieldEntry)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowFields() As System.Data.Linq.Table(Of WorkflowField)
		Get
			Return Me.GetTable(Of WorkflowField)
		End Get
	End Property
	
	Public ReadOnly Property SubdivisionAlias() As System.Data.Linq.Table(Of SubdivisionAlias)
		Get
			Return Me.GetTable(Of SubdivisionAlias)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexPrompts() As System.Data.Linq.Table(Of AutoIndexPrompt)
		Get
			Return Me.GetTable(Of AutoIndexPrompt)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexPromptTypes() As System.Data.Linq.Table(Of AutoIndexPromptType)
		Get
			Return Me.GetTable(Of AutoIndexPromptType)
		End Get
	End Property
	
	Public ReadOnly Property UserPrints() As System.Data.Linq.Table(Of UserPrint)
		Get
			Return Me.GetTable(Of UserPrint)
		End Get
	End Property
	
	Public ReadOnly Property Transactions() As System.Data.Linq.Table(Of Transaction)
		Get
			Return Me.GetTable(Of Transaction)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSteps() As System.Data.Linq.Table(Of WorkflowStep)
		Get
			Return Me.GetTable(Of WorkflowStep)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowTaskSteps() As System.Data.Linq.Table(Of WorkflowTaskStep)
		Get
			Return Me.GetTable(Of WorkflowTaskStep)
		End Get
	End Property
	
	Public ReadOnly Property GovernmentLots() As System.Data.Linq.Table(Of GovernmentLot)
		Get
			Return Me.GetTable(Of GovernmentLot)
		End Get
	End Property
	
	Public ReadOnly Property DocumentCheckouts() As System.Data.Linq.Table(Of DocumentCheckout)
		Get
			Return Me.GetTable(Of DocumentCheckout)
		End Get
	End Property
	
	Public ReadOnly Property PaymentTypes() As System.Data.Linq.Table(Of PaymentType)
		Get
			Return Me.GetTable(Of PaymentType)
		End Get
	End Property
	
	Public ReadOnly Property TorrensCertificates() As System.Data.Linq.Table(Of TorrensCertificate)
		Get
			Return Me.GetTable(Of TorrensCertificate)
		End Get
	End Property
	
	Public ReadOnly Property ePackageImages() As System.Data.Linq.Table(Of ePackageImage)
		Get
			Return Me.GetTable(Of ePackageImage)
		End Get
	End Property
	
	Public ReadOnly Property MarriageParties() As System.Data.Linq.Table(Of MarriageParty)
		Get
			Return Me.GetTable(Of MarriageParty)
		End Get
	End Property
	
	Public ReadOnly Property BirthAndDeaths() As System.Data.Linq.Table(Of BirthAndDeath)
		Get
			Return Me.GetTable(Of BirthAndDeath)
		End Get
	End Property
	
	Public ReadOnly Property TorrensTransfers() As System.Data.Linq.Table(Of TorrensTransfer)
		Get
			Return Me.GetTable(Of TorrensTransfer)
		End Get
	End Property
	
	Public ReadOnly Property PT55s() As System.Data.Linq.Table(Of PT55)
		Get
			Return Me.GetTable(Of PT55)
		End Get
	End Property
	
	Public ReadOnly Property PT55PartyNames() As System.Data.Linq.Table(Of PT55PartyName)
		Get
			Return Me.GetTable(Of PT55PartyName)
		End Get
	End Property
	
	Public ReadOnly Property Titles() As System.Data.Linq.Table(Of Title)
		Get
			Return Me.GetTable(Of Title)
		End Get
	End Property
	
	Public ReadOnly Property ActionItems() As System.Data.Linq.Table(Of ActionItem)
		Get
			Return Me.GetTable(Of ActionItem)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowTaskActionItems() As System.Data.Linq.Table(Of WorkflowTaskActionItem)
		Get
			Return Me.GetTable(Of WorkflowTaskActionItem)
		End Get
	End Property
	
	Public ReadOnly Property RoleKeys() As System.Data.Linq.Table(Of RoleKey)
		Get
			Return Me.GetTable(Of RoleKey)
		End Get
	End Property
	
	Public ReadOnly Property Roles() As System.Data.Linq.Table(Of Role)
		Get
			Return Me.GetTable(Of Role)
		End Get
	End Property
	
	Public ReadOnly Property UserRoles() As System.Data.Linq.Table(Of UserRole)
		Get
			Return Me.GetTable(Of UserRole)
		End Get
	End Property
	
	Public ReadOnly Property SecurityPaperPrints() As System.Data.Linq.Table(Of SecurityPaperPrint)
		Get
			Return Me.GetTable(Of SecurityPaperPrint)
		End Get
	End Property
	
	Public ReadOnly Property HistoricalIndexImages() As System.Data.Linq.Table(Of HistoricalIndexImage)
		Get
			Return Me.GetTable(Of HistoricalIndexImage)
		End Get
	End Property
	
	Public ReadOnly Property HistoricalIndexListings() As System.Data.Linq.Table(Of HistoricalIndexListing)
		Get
			Return Me.GetTable(Of HistoricalIndexListing)
		End Get
	End Property
	
	Public ReadOnly Property RecorderTermHistories() As System.Data.Linq.Table(Of RecorderTermHistory)
		Get
			Return Me.GetTable(Of RecorderTermHistory)
		End Get
	End Property
	
	Public ReadOnly Property PartyLookups() As System.Data.Linq.Table(Of PartyLookup)
		Get
			Return Me.GetTable(Of PartyLookup)
		End Get
	End Property
	
	Public ReadOnly Property ConcealedPistolLicenses() As System.Data.Linq.Table(Of ConcealedPistolLicense)
		Get
			Return Me.GetTable(Of ConcealedPistolLicense)
		End Get
	End Property
	
	Public ReadOnly Property BusinessRegistrationOwners() As System.Data.Linq.Table(Of BusinessRegistrationOwner)
		Get
			Return Me.GetTable(Of BusinessRegistrationOwner)
		End Get
	End Property
	
	Public ReadOnly Property BusinessRegistrations() As System.Data.Linq.Table(Of BusinessRegistration)
		Get
			Return Me.GetTable(Of BusinessRegistration)
		End Get
	End Property
	
	Public ReadOnly Property DocClasses() As System.Data.Linq.Table(Of DocClass)
		Get
			Return Me.GetTable(Of DocClass)
		End Get
	End Property
	
	Public ReadOnly Property Jurisdictions() As System.Data.Linq.Table(Of Jurisdiction)
		Get
			Return Me.GetTable(Of Jurisdiction)
		End Get
	End Property
	
	Public ReadOnly Property BookVaults() As System.Data.Linq.Table(Of BookVault)
		Get
			Return Me.GetTable(Of BookVault)
		End Get
	End Property
	
	Public ReadOnly Property BookVaultImages() As System.Data.Linq.Table(Of BookVaultImage)
		Get
			Return Me.GetTable(Of BookVaultImage)
		End Get
	End Property
	
	Public ReadOnly Property SubdivisionUnits() As System.Data.Linq.Table(Of SubdivisionUnits)
		Get
			Return Me.GetTable(Of SubdivisionUnits)
		End Get
	End Property
	
	Public ReadOnly Property ReceiptItemReturnTos() As System.Data.Linq.Table(Of ReceiptItemReturnTo)
		Get
			Return Me.GetTable(Of ReceiptItemReturnTo)
		End Get
	End Property
	
	<FunctionAttribute(Name:="dbo.GetPartiesContains", IsComposable:=true)>  _
	Public Function GetPartiesContains(<Parameter(DbType:="NVarChar(4000)")> ByVal keywords As String) As IQueryable(Of GetPartiesContainsResult)
		Return Me.CreateMethodCallQuery(Of GetPartiesContainsResult)(Me, CType(MethodBase.GetCurrentMethod,MethodInfo), keywords)
	End Function
	
	Public Shared Function GetDefaultContext() As ServerDataDC
		Return New ServerDataDC(My.Settings.PrimaryConnectionString)
	End Function
End Class

End Namespace
