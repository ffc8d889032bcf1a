' Enumerates the application's menu entries, each tagged with a System.ComponentModel Description
' attribute that holds its display caption, such as "Return & Validate Documents" for
' ReturnAndValidateDocuments. Only the first member has an explicit value. Every later member
' takes the previous value plus one, so the list runs from 1 to 100 in declaration order. A
' caption and its member name can differ, so neither should be derived from the other.
Imports System.ComponentModel

Namespace AlbeTec.Enums
''' <summary>
''' Menu items.
''' </summary>
''' <remarks></remarks>
Public Enum MenuItems
    ''' <summary>
    ''' Starting at 1 leaves 0 unused, so a default MenuItems variable, which is 0, matches no menu
    ''' entry.
    ''' </summary>
    <Description("Batch Scan")> BatchScan = 1
    ''' <summary>
    ''' Implicitly 2, one more than BatchScan; the count carries on down the list, so GlobalOptions
    ''' is 10 and ManageSecurity is 34.
    ''' </summary>
    <Description("Return & Validate Documents")> ReturnAndValidateDocuments
    <Description("Add Receipt")> AddReceipt
    <Description("Manage Book Types")> ManageBookTypes
    <Description("Manage Cities & Subdivisions")> ManageCitiesAndSubdivisions
    <Description("Manage Party Lookup")> ManagePartyLookup
    <Description("Fee & Reception Report")> FeeAndReceptionReport
    <Description("Lien Search Report")> LienSearchReport
    <Description("Sales Report")> SalesReport
    <Description("Global Options")> GlobalOptions
    <Description("Manage Marriage Races")> ManageMarriageRaces
    <Description("Manage Marriage End Reasons")> ManageMarriageEndReasons
    <Description("Manage Marriage Proof Types")> ManageMarriageProofTypes
    <Description("Manage Marriage Options")> ManageMarriageOptions
    ''' <summary>
    ''' Value 15; inserting a member anywhere above this point would shift this value and every
    ''' later value by one, so new entries belong at the end.
    ''' </summary>
    <Description("Direct Indexing")> DirectIndexing
    <Description("Government Lot Display")> GovernmentLotDisplay
    <Description("Add Regular Title")> AddRegularTitle
    <Description("Add Watercraft Title")> AddWatercraftTitle
    <Description("Add Marriage License")> AddMarriageLicense
    <Description("Add Torrens Certificate")> AddTorrensCertificate
    <Description("Add New Birth Certificate")> AddNewBirthCertificate
    <Description("Add New Death Certificate")> AddNewDeathCertificate
    <Description("Search Titles")> SearchTitles
    ''' <summary>
    ''' SearchReceipts is 24, right after SearchTitles at 23, while the other search entries start
    ''' much later at 94.
    ''' </summary>
    <Description("Search Receipts")> SearchReceipts
    <Description("Manage Instrument Types")> ManageInstrumentTypes
    <Description("Manage Adjustment Types")> ManageAdjustmentTypes
    <Description("Manage Cash Drawers")> ManageCashDrawers
    <Description("Manage Customers")> ManageCustomers
    <Description("Manage Fee Structures")> ManageFeeStructures
    <Description("Manage Payment Types")> ManagePaymentTypes
    <Description("Manage Revenue Accounts")> ManageRevenueAccounts
    <Description("Manage Source & Return Methods")> ManageSourceAndReturnMethods
    <Description("Manage Workstations Settings")> ManageWorkstationsSettings
    <Description("Manage Security")> ManageSecurity
    <Description("Receipt Reports")> ReceiptReports
    <Description("Index Report")> IndexReport
    <Description("Birth and Death Report")> BirthAndDeathReport
    <Description("Auto-Index Audit Report")> AutoIndexAuditReport
    <Description("Turn Around Time Report")> TurnAroundTimeReport
    ''' <summary>
    ''' The member name ends in Report but the caption "Customer Statements" does not;
    ''' AccountBalancesReport below differs the same way.
    ''' </summary>
    <Description("Customer Statements")> CustomerStatementsReport
    <Description("Account Balances")> AccountBalancesReport
    <Description("Pay Order Report")> PayOrderReport
    <Description("Workflow Statistics Report")> WorkflowStatisticsReport
    <Description("Mortgage Registration Report")> MortgageRegistrationReport
    ''' <summary>
    ''' The caption keeps the hyphen in "PT-55", which an identifier cannot hold, so a lookup by
    ''' caption and a lookup by name need different strings.
    ''' </summary>
    <Description("PT-55 Report")> PT55Report
    <Description("Deed Reports")> DeedReports
    <Description("eRecording Fees Report")> ERecordingFeesReport
    <Description("Print Statistics Report")> PrintStatisticsReport
    <Description("Receipt Audit Log Report")> ReceiptAuditLogReport
    <Description("Customer Listing Report")> CustomerListingReport
    <Description("Document Report")> DocumentReport
    <Description("Document Statistics Report")> DocumentStatisticsReport
    <Description("Time Check Report")> TimeCheckReport
    <Description("Marriage Applications Report")> MarriageApplicationsReport
    <Description("Cancelled Titles Report")> CancelledTitlesReport
    <Description("VIN Inspection Report")> VINInspectionReport
    <Description("Birth Copies Report")> BirthCopiesReport
    ''' <summary>
    ''' The slash in this caption cannot appear in an identifier, so the member name simply joins
    ''' the words; ReceivedDateTimeStamp follows the same pattern.
    ''' </summary>
    <Description("City/Subdivision Listing Report")> CitySubdivisionListingReport
    <Description("Instrument List Report")> InstrumentListReport
    <Description("Party Lookup List Report")> PartyLookupListReport
    ''' <summary>
    ''' Value 61; management entries are not kept together, and this one follows the report members,
    ''' so numeric order says nothing about grouping by kind.
    ''' </summary>
    <Description("Manage Departments")> ManageDepartments
    <Description("Manage eRecording Rejection Reasons")> ManageERecordingRejectionReasons
    <Description("Manage eRecording Vendors")> ManageERecordingVendors
    <Description("Manage eRecording Workflow")> ManageERecordingWorkflow
    <Description("Manage Extended Fields")> ManageExtendedFields
    <Description("Manage File Number Groups")> ManageFileNumberGroups
    <Description("Manage Titles Body Types")> ManageTitlesBodyTypes
    <Description("Manage Titles Brands")> ManageTitlesBrands
    <Description("Manage Titles Colors")> ManageTitlesColors
    <Description("Manage Titles Makes")> ManageTitlesMakes
    <Description("Manage Titles Models")> ManageTitlesModels
    <Description("Manage Titles Odometer Flags")> ManageTitlesOdometerFlags
    <Description("Manage Titles Protected VINs")> ManageTitlesProtectedVINs
    <Description("Manage Torrens Consideration Types")> ManageTorrensConsiderationTypes
    <Description("Manage Torrens Certificate Types")> ManageTorrensCertificateTypes
    <Description("Manage Torrens Options")> ManageTorrensOptions
    <Description("Manage TRS")> ManageTRS
    <Description("Manage Workflow")> ManageWorkflow
    <Description("Print Document Labels")> PrintDocumentLabels
    <Description("Process Title Cancellation File")> ProcessTitleCancellationFile
    <Description("Locked Record Admin")> LockedRecordAdmin
    <Description("Assign Batch to Workflow")> AssignBatchToWorkflow
    <Description("Received Date/Time Stamp")> ReceivedDateTimeStamp
    <Description("Label Designer")> LabelDesigner
    <Description("Marriage License Designer")> MarriageLicenseDesigner
    <Description("Receipt Designer")> ReceiptDesigner
    <Description("Title Designer")> TitleDesigner
    <Description("Title Application Designer")> TitleApplicationDesigner
    <Description("Torrens Certificate Designer")> TorrensCertificateDesigner
    <Description("Business Registration Renewal Designer")> BusinessRegistrationRenewalDesigner
    <Description("Business Registration Forms Designer")> BusinessRegistrationFormsDesigner
    <Description("Email Settings")> EmailSettings
    <Description("User Alerts")> UserAlerts
    ''' <summary>
    ''' Value 94, the start of the later search entries, which run through SearchDocuments at 98.
    ''' </summary>
    <Description("Search Birth & Death Records")> SearchBirthAndDeathRecords
    <Description("Search Torrens")> SearchTorrens
    <Description("Search Business Registrations")> SearchBusinessRegistrations
    <Description("Search Marriage Licenses")> SearchMarriageLicenses
    <Description("Search Documents")> SearchDocuments
    <Description("My Workflow Statistics Report")> MyWorkflowStatisticsReport
    ''' <summary>
    ''' Last member, value 100; entries appended after it take 101 onward and leave every value
    ''' above unchanged.
    ''' </summary>
    <Description("Purge SVQ Documents")> PurgeSVQDocuments
End Enum
End Namespace
