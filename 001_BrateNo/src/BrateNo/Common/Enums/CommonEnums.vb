' Declares the shared enumerations for widgets, searches, scanning, workflow, receipting, reports,
' sync, printing, devices and vehicle-number lookups. No enum refers to another enum, and nothing
' here holds state or needs calls in any order. A member without an explicit value takes the
' previous value plus one, and the first member starts at 0, so inserting or reordering members
' shifts every later value. Many members carry a DescriptionAttribute holding readable text;
' members without the attribute have no such text.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' None is 0, the default of an unset field of this type, and its description is prompt text
    ''' rather than the name of a range.
    ''' </summary>
    Public Enum RecordingVolumeBySourceTimeRanges

        <Description("Select Range")>
        None
        <Description("Multi Year")>
        MultiYear
        <Description("Year")>
        Year
        <Description("Month")>
        Month

    End Enum

    ''' <summary>
    ''' Values run General 1, Public 2, Metrics 4, Workflow 5, eRecording 6, eRequests 7, HOME 8,
    ''' PendingTasks 9; no member has 0 or 3, so a zero field is undefined.
    ''' </summary>
    Public Enum WidgetCatalogs

        <Description("General")>
        General = 1
        ''' <summary>
        ''' The brackets let the Public keyword serve as a member name; the brackets inside the
        ''' Description text are literal characters.
        ''' </summary>
        <Description("[Public]")>
        [Public]
        <Description("Metrics")>
        Metrics = 4
        <Description("Workflow")>
        Workflow
        <Description("eRecording")>
        eRecording
        <Description("eRequests")>
        eRequests

        ''' <summary>
        ''' HOME and PendingTasks carry no Description attribute.
        ''' </summary>
        HOME
        PendingTasks
    End Enum

    ''' <summary>
    ''' NewWidget is fixed at 0 and the rest count up from 1, so FindIt is 10 and
    ''' PendingErequestTasks is 12.
    ''' </summary>
    Public Enum WidgetControls

        <Description("New")>
        NewWidget = 0
        <Description("Community News Feed")>
        CommunityNewsFeed = 1
        <Description("General Information")>
        GeneralInformation
        <Description("Contact Information")>
        ContactInformation
        <Description("Citizen Activities")>
        CitizenActivityLinks
        <Description("Weather")>
        Weather
        <Description("Documents Recorded")>
        DocumentsRecorded
        <Description("Recording Volume By Source")>
        RecordingVolumeBySource
        <Description("Pending Workflow Tasks")>
        PendingWorkflowTasks
        <Description("Server Clock")>
        ServerClock
        <Description("Find It")>
        FindIt
        <Description("Pending eRecording Tasks")>
        PendingErecordingTasks
        <Description("Pending eRequest Tasks")>
        PendingErequestTasks

        ''' <summary>
        ''' ePendingSubmissions (13) and PendingTaskeRequest (14) carry no Description attribute.
        ''' </summary>
        ePendingSubmissions
        PendingTaskeRequest
    End Enum

    ''' <summary>
    ''' SingleFull is 0 and ThreeColumn is 4, so declaration order sets every value.
    ''' </summary>
    Public Enum WidgetLayouts

        SingleFull
        DoubleFull
        WideLeft
        WideRight
        ThreeColumn

    End Enum

    Public Enum RevneueSummaryReceiptReportOptions

        <Description("By Receipt")>
        ByReceipt
        <Description("By Day")>
        ByDay
        <Description("By Month")>
        ByMonth

    End Enum

    ''' <summary>
    ''' Values run 0 to 6 in declared order; BeginsWith (1) has the description "Starts With", so
    ''' the member name and its text differ.
    ''' </summary>
    Public Enum SearchTypes

        <Description("Contains")>
        Contains
        <Description("Starts With")>
        BeginsWith
        <Description("Ends With")>
        EndsWith
        <Description("Smart")>
        Smart
        <Description("Equals")>
        Equals
        <Description("Contains All From List")>
        ContainsAllFromList
        <Description("Contains - Any Order")>
        ContainsAnyOrder


    End Enum

    Public Enum SearchOperators

        ''' <summary>
        ''' Numbering starts at 1, so 0 is not a valid operator, and OperatorOr is 2.
        ''' BrateNo.Enums.SearchOperators repeats these values as a separate type.
        ''' </summary>
        OperatorAnd = 1
        OperatorOr

        ''' <summary>
        ''' Equal takes 3 and has no counterpart in BrateNo.Enums.SearchOperators, so converting 3
        ''' to that type gives a value with no member name.
        ''' </summary>
        Equal
    End Enum

    Public Enum RevenueAccountTypes
        None
        Revenue
        Receivable
        Charge
        LocalShare
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so 0, the default of an unset field, matches no member; MultipleUsers
    ''' is 3.
    ''' </summary>
    Public Enum AuditUserFilterType

        Everyone = 1
        SingleUser
        MultipleUsers

    End Enum

    ''' <summary>
    ''' DocumentForm is 1 and BatchScan is 4; no member has 0.
    ''' </summary>
    Public Enum ScanSourceEnum

        DocumentForm = 1
        HistoricalIndex
        BookVault
        BatchScan

    End Enum

    ''' <summary>
    ''' Numbering starts at 0, so an unset field means InsertBefore; Replace is 4.
    ''' </summary>
    Public Enum ScanLocationEnum

        InsertBefore
        InsertAfter
        InsertFirst
        InsertLast
        Replace
    End Enum
    ''' <summary>
    ''' NotStarted is 0 and is therefore the default; ErrorOccurred is 4.
    ''' </summary>
    Public Enum ScanServiceStatuses

        NotStarted
        Started
        Scanning
        ScanComplete
        ErrorOccurred

    End Enum

    ''' <summary>
    ''' Insert is 1 and Print is 5; no member has 0.
    ''' </summary>
    Public Enum RecordActionTypes

        Insert = 1
        Update
        Delete
        Submit
        Print

    End Enum

    Public Enum BookVaultLocation

        Essex
        Westex
        Heritage
        Arcus

    End Enum

    ''' <summary>
    ''' The unique index for WorkflowTask records, and constant identified for these record types
    ''' </summary>
    Public Enum WorkflowTaskKeys
        ''' <summary>
        ''' Created through EaIntegration run 1 to 8; this is the same Description attribute used
        ''' elsewhere, written with its namespace.
        ''' </summary>
        <ComponentModel.Description("Created")>
        Created = 1
        <ComponentModel.Description("Scanned")>
        Scanned
        <ComponentModel.Description("Indexed")>
        Indexed
        <ComponentModel.Description("Validated")>
        Validated
        <ComponentModel.Description("Returned")>
        Returned
        <ComponentModel.Description("Exported")>
        Exported
        <ComponentModel.Description("AutoIndexed")>
        AutoIndexed
        <ComponentModel.Description("EaIntegration")>
        EaIntegration
        ''' <summary>
        ''' Custom jumps to 99, and the undescribed members after it continue from there: AutoIndex
        ''' 100, RerunAutoIndex 101, UnlockWorkflow 102, Indexing 103. AutoIndex (100) and
        ''' AutoIndexed (7) are different values.
        ''' </summary>
        <ComponentModel.Description("Custom")>
        Custom = 99
        AutoIndex
        RerunAutoIndex
        UnlockWorkflow
        Indexing
    End Enum

    Public Enum TorrensCertificateDefaultTypes
        None
        Regular
        Exchange
        Residue
        First
    End Enum

    ''' <summary>
    ''' Residue is 1 here but 3 in TorrensCertificateDefaultTypes, so converting between the two
    ''' types must go by name, not by value.
    ''' </summary>
    Public Enum TorrensCertificateInternalTypes
        None
        Residue
    End Enum

    Public Enum DrawerTypes
        LetterDrawer
        LetterStackingDrawer
        PlatDrawer
    End Enum

    ''' <summary>
    ''' The primary names run from None 0 to CustomForm 8.
    ''' </summary>
    Public Enum ReportTypes

        None
        Receipt
        Torrens
        Title
        TitleApplication
        ConcealedPistolLicenseRenewal
        BusinessRegistrationRenewal
        BusinessRegistrationForm
        CustomForm

        ' Other names the callers give the same report types (the instrument type options save and read
        ' its formats under them; the report designer saves the definitions under the names above).
        CPLRenewal = ConcealedPistolLicenseRenewal
        ''' <summary>
        ''' Each alias shares a value with a primary name, so comparisons and stored numbers treat
        ''' the two as one report type, and ToString on a shared value may return either name.
        ''' </summary>
        BusinessRegistration = BusinessRegistrationForm
        BusinessRegistrationRenewalForm = BusinessRegistrationRenewal
        ''' <summary>
        ''' CustomDocument is 12, not CustomForm's 8, so unlike the other aliases it is a value of
        ''' its own.
        ''' </summary>
        CustomDocument = 12
        CPL_Renewal = ConcealedPistolLicenseRenewal
        BusRegRenewal = BusinessRegistrationRenewal
        BusRegForm = BusinessRegistrationForm
    End Enum

    ''' <summary>
    ''' Values run 0 to 3 in declared order.
    ''' </summary>
    Public Enum ReportFormats

        PreloadedActiveReports
        CustomActiveReports
        DPR

        Stimulsoft
    End Enum

    ''' <summary>
    ''' Change 0, Refund 1, POA 2, Payment 3, Adjustment 4, Fee 5.
    ''' </summary>
    Public Enum TransactionTypes

        Change
        Refund
        POA

        Payment
        Adjustment
        Fee
    End Enum

    ''' <summary>
    ''' Charge is 0 and Payment is 4; only OnAccount carries a Description.
    ''' </summary>
    Public Enum PaymentTypes

        Charge
        <Description("On Account")>
        OnAccount
        Cash

        Ach
        Payment
    End Enum

    ''' <summary>
    ''' None is 0, Suspended is 5 and Arrear is 6.
    ''' </summary>
    Public Enum ReceiptTypes

        None
        Receipt
        POA
        ROA
        Adjustment
        Suspended

        Arrear
    End Enum

    ''' <summary>
    ''' None is 0 and is described as "No Record"; Delete is 3.
    ''' </summary>
    Public Enum SyncActions
        <Description("No Record")>
        None
        <Description("Insert")>
        Insert
        <Description("Update")>
        Update
        <Description("Delete")>
        Delete
    End Enum

    Public Enum SyncProcesses
        <Description("iDoc")>
        iDoc = 1
    End Enum

    ''' <summary>
    ''' All values are explicit, so reordering these lines keeps each item's number.
    ''' </summary>
    Public Enum SyncItemTypes
        <Description("Document")>
        Document = 1
        <Description("Image")>
        Image = 2
        <Description("Historical Index Listing")>
        HistoricalIndexListing = 3
        <Description("Historical Index Image")>
        HistoricalIndexmage = 4
    End Enum

    ''' <summary>
    ''' None 0, Documents 1, eQueues 2, Recording 3, eRecording 4.
    ''' </summary>
    Public Enum WorkflowTaskTypes

        None
        Documents
        eQueues

        Recording
        eRecording
    End Enum

    ''' <summary>
    ''' RunService follows at 130.
    ''' </summary>
    Public Enum ServiceCustomCommandCodes
        UpdateService = 129
        RunService
    End Enum

    ''' <summary>
    ''' The only member, so it is 0 and every unset field holds it.
    ''' </summary>
    Public Enum NameFormats
        LastFirstMiddleSuffix
    End Enum

    Public Enum PrintQueueFilters
        Open
        CompletedToday
        CompletedYesterday
        CompletedThisWeek
        CompletedLastWeek
        CompletedThisMonth
        CompletedLastMonth
    End Enum

    ''' <summary>
    ''' Open is 1 and OpenPublic is 4; no member has 0.
    ''' </summary>
    Public Enum PrintQueueStatuses
        Open = 1
        Submitted
        Completed
        OpenPublic
    End Enum

    Public Enum PublicPrintingItemTypes
        Document = 1
        HistoricalIndex
    End Enum

    ''' <summary>
    ''' The brackets let the Single keyword serve as a member name; Multiple is 0, the default.
    ''' </summary>
    Public Enum PublicPrintingReceiptingModes
        Multiple
        [Single]
    End Enum

    ''' <summary>
    ''' UnknownObject is 0 and EncryptingPIN is 7.
    ''' </summary>
    Public Enum DeviceTypes
        UnknownObject
        NotPluggedIn
        MultifunctionPeripheral
        SEEFullPC
        SEEOPOS
        Scanner
        FingerPrintReader
        EncryptingPIN
    End Enum

    Public Enum FingerPrintEventCodes

        Scanning = 1
        Scanned = 2
        Matched = 3

    End Enum

    ''' <summary>
    ''' NoCompression is 1 and LZW is 5.
    ''' </summary>
    Public Enum TIFCompressionTypes

        NoCompression = 1
        CCITTGroup3
        FaxCompatibleCCITTG3
        FaxCompatibleCCITTG4
        LZW

    End Enum

    ''' <summary>
    ''' InProgress is 1 and AutoRejected is 5; no member has 0.
    ''' </summary>
    Public Enum WebRecordingPackageStatus

        <Description("In Progress")>
        InProgress = 1
        <Description("Approved")>
        Approved
        <Description("Rejected")>
        Rejected
        <Description("Waiting for Approval")>
        WaitingApproval
        <Description("Auto-Rejected")>
        AutoRejected

    End Enum

    ''' <summary>
    ''' The first seven members run 0 to 6. ValidationNeverAttempted restarts at 10, so 7 to 9 name
    ''' nothing, and the rest follow at 11, 12, 13 and 14.
    ''' </summary>
    Public Enum VINTelligenceReturnCodes

        <Description("Decoded clean. Check digit (9th position) is correct")>
        DecodedCleanCheckDigitMatches
        <Description("Decoded clean. Check digit does not calculate properly")>
        DecodedCleanCheckDigitDoesNotCalculateProperly
        <Description("Correction suggested. Check digit calculates properly")>
        CorrectedCheckDigitCalculatesCorrectly
        <Description("Correction suggested. Check digit does not calculate properly")>
        CorrectedCheckDigitDoesNotCalculateProperly
        <Description("Could not decode. Check digit calculates properly")>
        CouldNotDecodeCheckDigitCalculatesProperly
        <Description("Could not decode. Check digit does not calculate properly")>
        CouldNotDecodeCheckDigitDoesNotCalculateProperly
        <Description("Customer is not licensed to receive data")>
        CustomerNotLicensed
        <Description("VIN has never been validated")>
        ValidationNeverAttempted = 10
        <Description("Connection to service failed")>
        ConnectionFailed
        <Description("Exception occurred")>
        ExceptionOccurred
        <Description("Unauthorized credentials were provided. Please check your VINTelligence credentials in Global Options or if you have recently updated the VINTelligence URL please close and reopen MelriBex in order to obtain a new authorization token.")>
        Unauthorized

        ''' <summary>
        ''' NotBeValidated carries no Description attribute.
        ''' </summary>
        NotBeValidated
    End Enum

    Public Enum eRecordingImageTypes

        ''' <summary>
        ''' Primary is 1 and Helper is 2.
        ''' </summary>
        Primary = 1
        Helper

    End Enum

End Namespace
