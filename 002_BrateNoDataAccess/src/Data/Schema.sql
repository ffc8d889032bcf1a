-- The BrateNo database on SQLite (the SQL Server stand-in, stubs/SqlServer): every table that the
-- maps of the main, service-logging and auditing contexts name and the LINQ to SQL classes of the
-- program read, in the plainest form SQLite takes. Text columns compare case-insensitively
-- (COLLATE NOCASE), as SQL Server's default collation does; an int key that SQL Server numbers
-- itself (IDENTITY) is an INTEGER PRIMARY KEY. Data\BrateNoDatabase.CreateIfNew runs this script on
-- a database file that has no tables yet. The Migrations folder stays as code for SQL Server: its
-- migrations cannot build a database from nothing and EF has no migration SQL for SQLite, so this
-- script, not the migrations, makes the database here. The sections after the main one, each
-- opened by a "-- database:" line, make the public-site county, public-site master and vendor
-- (PriteVik) databases, which their own contexts reach in files of their own.

CREATE TABLE [AccountGroups] (
    [ID] INTEGER PRIMARY KEY,
    [ReportName] varchar(10) COLLATE NOCASE,
    [Description] varchar(50) COLLATE NOCASE,
    [Sort] int DEFAULT 0
);
CREATE TABLE [Accounts] (
    [AccountID] INTEGER PRIMARY KEY,
    [Name] nvarchar(30) COLLATE NOCASE,
    [AccountNumber] nvarchar(25) COLLATE NOCASE,
    [Active] bit,
    [SortOrder] int,
    [AccountType] int,
    [GroupId] int
);
CREATE TABLE [ActionItems] (
    [ID] INTEGER PRIMARY KEY,
    [Title] nvarchar(250) COLLATE NOCASE,
    [Active] bit,
    [Sort] int,
    [Type] int
);
CREATE TABLE [AdditionalDocumentReports] (
    [AdditionalDocumentReportId] INTEGER PRIMARY KEY,
    [InstrumentId] int DEFAULT 0,
    [ReportDefinitionID] int DEFAULT 0
);
CREATE TABLE [AssessorNumbers] (
    [AssessorID] INTEGER PRIMARY KEY,
    [DocID] int,
    [AssessorNumber] nvarchar(30) COLLATE NOCASE,
    [FromReceipt] bit DEFAULT 0,
    [Sort] int DEFAULT 0
);
CREATE TABLE [AssignToWorkflowBatchDocuments] (
    [BatchDocumentId] INTEGER PRIMARY KEY,
    [BatchId] int DEFAULT 0,
    [DocumentId] int DEFAULT 0,
    [WorkflowTaskAssignedFrom] int,
    [LastEventLogId] int DEFAULT 0
);
CREATE TABLE [AssignToWorkflowBatches] (
    [BatchId] INTEGER PRIMARY KEY,
    [UserName] varchar(20) COLLATE NOCASE,
    [Timestamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [FromDocument] varchar(20) COLLATE NOCASE,
    [ToDocument] varchar(20) COLLATE NOCASE,
    [Department] int,
    [DepartmentName] varchar(18) COLLATE NOCASE,
    [WorkflowTaskAssignedTo] int DEFAULT 0
);
CREATE TABLE [AuditRecords] (
    [RecordID] INTEGER PRIMARY KEY,
    [TypeID] int DEFAULT 0,
    [DatabaseName] text COLLATE NOCASE,
    [TableName] text COLLATE NOCASE,
    [PrimaryKey] text COLLATE NOCASE,
    [FieldName] text COLLATE NOCASE,
    [OldValue] text COLLATE NOCASE,
    [NewValue] text COLLATE NOCASE,
    [IdentifyingField] text COLLATE NOCASE,
    [UserName] text COLLATE NOCASE,
    [UpdateDate] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [AutoIndexEntryLocations] (
    [EntryLocationID] INTEGER PRIMARY KEY,
    [FieldEntryID] int DEFAULT 0,
    [FoundTop] int,
    [FoundLeft] int,
    [FoundRight] int,
    [FoundBottom] int,
    [FoundPage] int
);
CREATE TABLE [AutoIndexFieldEntries] (
    [FieldEntryID] INTEGER PRIMARY KEY,
    [DocumentID] int DEFAULT 0,
    [FieldName] nvarchar(50) COLLATE NOCASE,
    [Confidence] int,
    [ItemID] int
);
CREATE TABLE [AutoIndexPrompts] (
    [PromptID] INTEGER PRIMARY KEY,
    [PromptTypeID] int DEFAULT 0,
    [FieldKey] nvarchar(50) COLLATE NOCASE,
    [ValueFound] nvarchar(250) COLLATE NOCASE,
    [FieldEntryID] int,
    [DocID] int DEFAULT 0,
    [Handled] bit
);
CREATE TABLE [AutoIndexPromptTypes] (
    [PromptTypeID] int DEFAULT 0,
    [Prompt] nvarchar(255) COLLATE NOCASE,
    [DialogForm] nvarchar(75) COLLATE NOCASE,
    [Title] nvarchar(75) COLLATE NOCASE,
    [AlertControl] nvarchar(75) COLLATE NOCASE,
    PRIMARY KEY ([PromptTypeID])
);
CREATE TABLE [BirthAndDeath] (
    [BirthDeathID] INTEGER PRIMARY KEY,
    [DocID] int DEFAULT 0,
    [Mother] nvarchar(100) COLLATE NOCASE,
    [Father] nvarchar(100) COLLATE NOCASE,
    [Gender] nvarchar(7) COLLATE NOCASE,
    [Ssn] nvarchar(50) COLLATE NOCASE,
    [BirthDate] datetime,
    [DeathDate] datetime,
    [CityBirth] nvarchar(50) COLLATE NOCASE,
    [CountyBirth] nvarchar(50) COLLATE NOCASE,
    [RecordType] nvarchar(10) COLLATE NOCASE,
    [FirstName] nvarchar(50) COLLATE NOCASE,
    [MiddleName] nvarchar(50) COLLATE NOCASE,
    [LastName] nvarchar(50) COLLATE NOCASE,
    [PlaceOfDeath] nvarchar(250) COLLATE NOCASE,
    [Cemetery] nvarchar(100) COLLATE NOCASE,
    [Plot] nvarchar(200) COLLATE NOCASE,
    [Informant] nvarchar(125) COLLATE NOCASE,
    [Suffix] nvarchar(25) COLLATE NOCASE,
    [MaritalStatusID] int DEFAULT 0,
    [SurvivingSpouseName] varchar(100) COLLATE NOCASE
);
CREATE TABLE [Books] (
    [BookID] INTEGER PRIMARY KEY,
    [BookTypeID] int,
    [BookName] nvarchar(30) COLLATE NOCASE
);
CREATE TABLE [BookTypes] (
    [AutoRoll] bit DEFAULT 0,
    [AllowOverage] bit DEFAULT 0,
    [BookTypeID] INTEGER PRIMARY KEY,
    [TypeName] nvarchar(30) COLLATE NOCASE,
    [AutoNumberFormat] nvarchar(20) COLLATE NOCASE,
    [AutoNumberLength] int,
    [CurrentBookID] int,
    [CurrentBookNumber] int,
    [MaxPagesPerBook] int,
    [NextAvailPage] int,
    [CurrentBookName] nvarchar(30) COLLATE NOCASE,
    [IncrementBy] int,
    [AutoBookEnabled] bit,
    [CurrentVolCertName] nvarchar(10) COLLATE NOCASE,
    [AllowSpanMultipleBooks] bit DEFAULT 0,
    [RowVersion] varbinary DEFAULT (randomblob(8)),
    [PadPage] bit DEFAULT 0,
    [PagePaddingCharacter] varchar(1) COLLATE NOCASE,
    [PagePaddingLength] int
);
-- A rowversion: a new value on each insert and update, which EF reads back and compares.
CREATE TRIGGER [BookTypesRowVersion] AFTER UPDATE ON [BookTypes] BEGIN
    UPDATE [BookTypes] SET [RowVersion] = randomblob(8) WHERE [BookTypeID] = NEW.[BookTypeID];
END;
CREATE TABLE [BookVault] (
    [BookVaultID] INTEGER PRIMARY KEY,
    [Name] nvarchar(100) COLLATE NOCASE,
    [Restricted] bit DEFAULT 0,
    [ParentID] int,
    [Active] bit,
    [Removed] bit DEFAULT 0
);
CREATE TABLE [BookVaultImages] (
    [BookVaultImagesID] INTEGER PRIMARY KEY,
    [RelativePath] nvarchar(255) COLLATE NOCASE,
    [FileName] nvarchar(200) COLLATE NOCASE,
    [PageNumber] int,
    [CreatedDocID] int,
    [BookVaultID] int
);
CREATE TABLE [BusinessRegistrationOwners] (
    [BusinessRegistrationOwnerID] INTEGER PRIMARY KEY,
    [BusinessRegistrationID] int DEFAULT 0,
    [OwnerFirstName] nvarchar(50) COLLATE NOCASE,
    [OwnerLastName] nvarchar(50) COLLATE NOCASE,
    [OwnerAddress] nvarchar(150) COLLATE NOCASE,
    [OwnerCity] nvarchar(50) COLLATE NOCASE,
    [OwnerState] nvarchar(50) COLLATE NOCASE,
    [OwnerZip] nvarchar(15) COLLATE NOCASE,
    [OwnerPhone] nvarchar(14) COLLATE NOCASE,
    [Sort] int
);
CREATE TABLE [BusinessRegistrations] (
    [BusinessRegistrationID] INTEGER PRIMARY KEY,
    [DocID] int,
    [BusinessType] nvarchar(50) COLLATE NOCASE,
    [BusinessName] nvarchar(75) COLLATE NOCASE,
    [BusinessAddress] nvarchar(150) COLLATE NOCASE,
    [BusinessCity] nvarchar(50) COLLATE NOCASE,
    [BusinessState] nvarchar(50) COLLATE NOCASE,
    [BusinessZip] nvarchar(15) COLLATE NOCASE,
    [Phone] nvarchar(14) COLLATE NOCASE,
    [Fax] nvarchar(14) COLLATE NOCASE,
    [MailAddress] nvarchar(150) COLLATE NOCASE,
    [MailCity] nvarchar(50) COLLATE NOCASE,
    [MailState] nvarchar(50) COLLATE NOCASE,
    [MailZip] nvarchar(15) COLLATE NOCASE,
    [ExpirationDate] datetime,
    [DissolutionDate] datetime
);
CREATE TABLE [CashDrawers] (
    [CashDrawerID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Workstation] nvarchar(50) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [Checkouts] (
    [CheckoutID] INTEGER PRIMARY KEY,
    [ItemID] int DEFAULT 0,
    [ItemType] int DEFAULT 0,
    [UserId] int,
    [Workstation] nvarchar(200) COLLATE NOCASE,
    [Expiration] datetime DEFAULT CURRENT_TIMESTAMP,
    [CheckedOut] bit DEFAULT 0,
    [ApplicationId] nvarchar(36) COLLATE NOCASE
);
CREATE TABLE [Cities] (
    [CityID] INTEGER PRIMARY KEY,
    [CityName] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [Classes] (
    [ClassID] INTEGER PRIMARY KEY,
    [ClassName] nvarchar(30) COLLATE NOCASE
);
CREATE TABLE [Collateral] (
    [CollateralID] INTEGER PRIMARY KEY,
    [DocID] int,
    [Year] nvarchar(4) COLLATE NOCASE,
    [Make] nvarchar(20) COLLATE NOCASE,
    [VIN] nvarchar(25) COLLATE NOCASE,
    [Notes] nvarchar(512) COLLATE NOCASE
);
CREATE TABLE [ConcealedPistolLicenses] (
    [ConcealedPistolLicenseId] INTEGER PRIMARY KEY,
    [Status] int,
    [FirstName] nvarchar(50) COLLATE NOCASE,
    [MiddleName] nvarchar(50) COLLATE NOCASE,
    [LastName] nvarchar(50) COLLATE NOCASE,
    [Suffix] nvarchar(50) COLLATE NOCASE,
    [BirthDate] datetime,
    [PreviousName] nvarchar(75) COLLATE NOCASE,
    [DayPhone] nvarchar(15) COLLATE NOCASE,
    [SSN] nvarchar(30) COLLATE NOCASE,
    [DriverLicenseNumber] nvarchar(30) COLLATE NOCASE,
    [PermitNumber] nvarchar(30) COLLATE NOCASE,
    [ApplicationDate] datetime,
    [GunBoardDate] datetime,
    [IssueDate] datetime,
    [ExpirationDate] datetime,
    [SuspendedDate] datetime,
    [DeniedDate] datetime,
    [Duplicate] bit,
    [Renewal] bit,
    [ResidentAddress] nvarchar(200) COLLATE NOCASE,
    [ResidentCity] nvarchar(75) COLLATE NOCASE,
    [ResidentZip] nvarchar(15) COLLATE NOCASE,
    [Race] nvarchar(20) COLLATE NOCASE,
    [Sex] int,
    [Height] nvarchar(5) COLLATE NOCASE,
    [Weight] int,
    [EyeColor] nvarchar(10) COLLATE NOCASE,
    [HairColor] nvarchar(10) COLLATE NOCASE,
    [DocID] int,
    [PistolFreeZone] bit
);
CREATE TABLE [ConversionLog] (
    [LogId] INTEGER PRIMARY KEY,
    [DocID] int,
    [DocNumber] nvarchar(50) COLLATE NOCASE,
    [ConversionSection] nvarchar(50) COLLATE NOCASE,
    [Type] nvarchar(50) COLLATE NOCASE,
    [Comment] text COLLATE NOCASE,
    [ActionTaken] nvarchar(50) COLLATE NOCASE,
    [Corrected] bit DEFAULT 0,
    [EventTime] datetime,
    [OriginalValue] text COLLATE NOCASE,
    [NewValue] text COLLATE NOCASE,
    [Exception] text COLLATE NOCASE,
    [InnerException] text COLLATE NOCASE
);
CREATE TABLE [CustomerGroups] (
    [GroupID] int DEFAULT 0,
    [CustomerID] int DEFAULT 0,
    PRIMARY KEY ([GroupID], [CustomerID])
);
CREATE TABLE [Customers] (
    [CustomerID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Address1] nvarchar(50) COLLATE NOCASE,
    [Address2] nvarchar(50) COLLATE NOCASE,
    [City] nvarchar(50) COLLATE NOCASE,
    [State] nvarchar(2) COLLATE NOCASE,
    [Zip] nvarchar(15) COLLATE NOCASE,
    [Phone] nvarchar(50) COLLATE NOCASE,
    [Fax] nvarchar(50) COLLATE NOCASE,
    [EMail] nvarchar(100) COLLATE NOCASE,
    [Credit] bit,
    [Debit] bit,
    [Limit] int,
    [Active] bit,
    [AccountType] int,
    [PrintReturnLabels] bit,
    [ExternalID] nvarchar(20) COLLATE NOCASE,
    [Contact] nvarchar(50) COLLATE NOCASE,
    [Notes] text COLLATE NOCASE,
    [EmailReceipts] bit,
    [SourceTypeID] int,
    [ReturnMethodID] int,
    [Password] nvarchar(32) COLLATE NOCASE,
    [SelectionName] varchar(100) COLLATE NOCASE
);
CREATE TABLE [CustomFieldGroups] (
    [FieldGroupID] INTEGER PRIMARY KEY,
    [GroupName] nvarchar(20) COLLATE NOCASE,
    [TabName] nvarchar(8) COLLATE NOCASE
);
CREATE TABLE [CustomFields] (
    [FieldID] INTEGER PRIMARY KEY,
    [FieldGroupID] int,
    [FieldName] nvarchar(30) COLLATE NOCASE,
    [FieldType] nvarchar(4) COLLATE NOCASE,
    [MaxLength] int,
    [ListValues] text COLLATE NOCASE,
    [SortOrder] int
);
CREATE TABLE [CustomFieldValues] (
    [FieldValueID] INTEGER PRIMARY KEY,
    [FieldID] int,
    [DocID] int,
    [FieldValue] nvarchar(256) COLLATE NOCASE
);
CREATE TABLE [Dashboards] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [UserID] int,
    [Shared] bit DEFAULT 0,
    [DashboardConfig] text COLLATE NOCASE
);
CREATE TABLE [DataTypes] (
    [DataTypeId] INTEGER PRIMARY KEY,
    [DataTypeDescription] varchar(25) COLLATE NOCASE,
    [VitalsKey] text COLLATE NOCASE
);
CREATE TABLE [Departments] (
    [DeptID] INTEGER PRIMARY KEY,
    [DeptName] nvarchar(18) COLLATE NOCASE,
    [UseAutoNumber] bit,
    [DocNumberPrefix] nvarchar(8) COLLATE NOCASE,
    [DocNumberLength] int,
    [NextAvailNumber] int,
    [Active] bit,
    [ExportToDALDADEX] bit,
    [DocNumberFormat] nvarchar(40) COLLATE NOCASE,
    [DocNumberMask] nvarchar(40) COLLATE NOCASE,
    [DeptCode] nvarchar(10) COLLATE NOCASE,
    [OfficeName] nvarchar(50) COLLATE NOCASE,
    [ExportToiDoc] bit,
    [UseAutoNumberDirectIndex] bit,
    [ShowValidatedDate] bit,
    [ShowValidatedTodayOnSearch] bit,
    [ShowOtherValidatedDateOnSearch] bit,
    [DateValidatedOnSearch] datetime,
    [PriaTranslationValue] int,
    [ResetNextAvailableDocumentNumberYearly] bit DEFAULT 0
);
CREATE TABLE [DeptInstruments] (
    [DeptID] int,
    [DeptInstrumentID] INTEGER PRIMARY KEY,
    [FeeStructureID] int,
    [InstrumentID] int
);
CREATE TABLE [DocClasses] (
    [ClassID] int,
    [DocClassID] INTEGER PRIMARY KEY,
    [DocID] int
);
CREATE TABLE [DocInstruments] (
    [DocInstrumentID] INTEGER PRIMARY KEY,
    [DocID] int DEFAULT 0,
    [InstrumentID] int DEFAULT 0,
    [IsPrimary] bit DEFAULT 0,
    [Book] varchar(30) COLLATE NOCASE,
    [VolCert] varchar(10) COLLATE NOCASE,
    [Page] varchar(10) COLLATE NOCASE
);
CREATE TABLE [DocumentCheckout] (
    [CheckoutID] INTEGER PRIMARY KEY,
    [DocID] int,
    [UserID] int,
    [Expires] datetime,
    [CheckedIn] bit,
    [ApplicationID] nvarchar(36) COLLATE NOCASE,
    [Workstation] nvarchar(200) COLLATE NOCASE
);
CREATE TABLE [Documents] (
    [DocID] INTEGER PRIMARY KEY,
    [DocNumber] varchar(20) COLLATE NOCASE,
    [DepartmentID] int,
    [DocumentDate] datetime,
    [RecordDateTime] datetime,
    [CustomerID] int,
    [ReceiptID] int DEFAULT 0,
    [ReceivedFrom] text COLLATE NOCASE,
    [ReceivedDate] datetime,
    [ReturnToSelectionName] text COLLATE NOCASE,
    [ReturnTo] text COLLATE NOCASE,
    [ReturnAdd1] text COLLATE NOCASE,
    [ReturnAdd2] text COLLATE NOCASE,
    [ReturnCity] text COLLATE NOCASE,
    [ReturnState] varchar(2) COLLATE NOCASE,
    [ReturnZip] text COLLATE NOCASE,
    [DateReturned] datetime,
    [Pages] int,
    [Paid] money,
    [Notes] text COLLATE NOCASE,
    [InternalNotes] text COLLATE NOCASE,
    [Consideration] money,
    [UCCDesc] text COLLATE NOCASE,
    [ReleasedBy] text COLLATE NOCASE,
    [FileNumber] text COLLATE NOCASE,
    [Exempt] bit,
    [Charged] bit,
    [TitleNumber] text COLLATE NOCASE,
    [CreateDateTime] datetime,
    [CreatorID] int,
    [LastModDateTime] datetime,
    [LastModID] int,
    [ValidatedDate] datetime,
    [PrintReturnLabel] bit,
    [eRecorded] bit,
    [EVendorID] int,
    [DocNumberPadded] text COLLATE NOCASE,
    [ExpirationDate] datetime,
    [MortgageAmount] money,
    [Source] text COLLATE NOCASE,
    [ReturnMethod] text COLLATE NOCASE,
    [WasCreatedFromHelperImage] bit DEFAULT 0,
    [AutoIndexed] bit
);
CREATE TABLE [ePackage] (
    [ePackageID] INTEGER PRIMARY KEY,
    [eVendorID] int DEFAULT 0,
    [StatusID] int DEFAULT 0,
    [PackageNumber] nvarchar(150) COLLATE NOCASE,
    [SubmitterName] nvarchar(50) COLLATE NOCASE,
    [DateTimeReceived] datetime,
    [XMLRelativePath] nvarchar(250) COLLATE NOCASE,
    [XMLFileName] nvarchar(150) COLLATE NOCASE,
    [WorkflowTaskID] int,
    [ContactName] nvarchar(50) COLLATE NOCASE,
    [ContactType] nvarchar(25) COLLATE NOCASE,
    [ContactValue] nvarchar(50) COLLATE NOCASE,
    [DocumentCount] int,
    [PriorPackageNumber] text COLLATE NOCASE,
    [IsGovToGov] bit DEFAULT 0,
    [GovToGovePackageFileName] varchar(100) COLLATE NOCASE,
    [UsingRedesign] bit DEFAULT 0
);
CREATE TABLE [ePackageAnnotations] (
    [Id] INTEGER PRIMARY KEY,
    [ePackageId] int DEFAULT 0,
    [DocumentSequence] int DEFAULT 0,
    [PageNumber] int DEFAULT 0,
    [AnnotationData] varbinary,
    [QueueStartAnnotationData] varbinary,
    [PackageAnnotationsLoaded] bit DEFAULT 0,
    [GhostStampsLoaded] bit DEFAULT 0,
    [IsHelperDocument] bit DEFAULT 0,
    [StampSetXML] text COLLATE NOCASE,
    [QueueStartStampSetXML] text COLLATE NOCASE
);
CREATE TABLE [ePackageContactPoints] (
    [EPackageContactPointId] INTEGER PRIMARY KEY,
    [ePackageID] int DEFAULT 0,
    [ContactType] nvarchar(25) COLLATE NOCASE,
    [ContactValue] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [ePackageDocuments] (
    [ePackageDocumentID] INTEGER PRIMARY KEY,
    [ePackageID] int DEFAULT 0,
    [DocID] int DEFAULT 0,
    [DocumentSequence] int DEFAULT 0,
    [WasCreatedFromHelperImage] bit DEFAULT 0
);
CREATE TABLE [ePackageDocumentTaxes] (
    [ID] INTEGER PRIMARY KEY,
    [ePackageID] int,
    [DocSequence] int,
    [DocID] int,
    [Consideration] money,
    [MortgageConsideration] money,
    [DeedTax] money,
    [MortgageTax] money,
    [PublicTrustTax] money
);
CREATE TABLE [ePackageHistory] (
    [ID] INTEGER PRIMARY KEY,
    [StatusID] int DEFAULT 0,
    [ePackageID] int DEFAULT 0,
    [DateTime] datetime,
    [UserID] int DEFAULT 0,
    [Title] text COLLATE NOCASE,
    [Details] nvarchar(255) COLLATE NOCASE,
    [Workstation] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [ePackageImages] (
    [ID] INTEGER PRIMARY KEY,
    [ePackageID] int DEFAULT 0,
    [DocumentSequence] int DEFAULT 0,
    [ImageType] int DEFAULT 0,
    [Image] varbinary,
    [packageAnnotationsLoaded] bit,
    [UserAddedPages] varchar(25) COLLATE NOCASE
);
CREATE TABLE [ePackageRejections] (
    [ID] INTEGER PRIMARY KEY,
    [ePackageID] int DEFAULT 0,
    [DocumentSequence] int,
    [eRejectionReasonID] int DEFAULT 0,
    [eRejectionText] varchar(250) COLLATE NOCASE
);
CREATE TABLE [ePackageStatus] (
    [StatusID] INTEGER PRIMARY KEY,
    [Status] varchar(150) COLLATE NOCASE
);
CREATE TABLE [ePackageXML] (
    [ID] INTEGER PRIMARY KEY,
    [ePackageID] int DEFAULT 0,
    [FullXML] text COLLATE NOCASE
);
CREATE TABLE [eRecording] (
    [eRecordingID] INTEGER PRIMARY KEY,
    [DocID] int,
    [DocGUID] char(36) COLLATE NOCASE
);
CREATE TABLE [ERecordingDocTempFieldTypes] (
    [ERecordingDocTempFieldID] INTEGER PRIMARY KEY,
    [FieldName] text COLLATE NOCASE
);
CREATE TABLE [eRejectionReasons] (
    [eRejectionReasonID] INTEGER PRIMARY KEY,
    [Reason] varchar(150) COLLATE NOCASE,
    [SortOrder] int,
    [Active] bit
);
CREATE TABLE [ERequestDocumentRejectionReasons] (
    [ERequestDocumentRejectionReasonId] INTEGER PRIMARY KEY,
    [ERequestDocumentId] int DEFAULT 0,
    [Reason] nvarchar(500) COLLATE NOCASE
);
CREATE TABLE [eRequestDocuments] (
    [ERequestDocumentId] INTEGER PRIMARY KEY,
    [ERequestId] int DEFAULT 0,
    [DocumentData] text COLLATE NOCASE,
    [ERequestFormId] int,
    [ERequestDocumentStatusId] int DEFAULT 0,
    [DocumentId] int,
    [DocumentSourceId] int DEFAULT 0,
    [IdMeVerifiedName] varchar(250) COLLATE NOCASE,
    [RequestedByName] varchar(100) COLLATE NOCASE,
    [RequestedByStreetAddress1] varchar(250) COLLATE NOCASE,
    [RequestedByStreetAddress2] varchar(250) COLLATE NOCASE,
    [RequestedByCity] varchar(50) COLLATE NOCASE,
    [RequestedByState] varchar(25) COLLATE NOCASE,
    [RequestedByZip] varchar(15) COLLATE NOCASE,
    [RequestedByPhone] text COLLATE NOCASE,
    [RequestedByEmail] text COLLATE NOCASE,
    [NumberOfCopies] int DEFAULT 0,
    [Notes] text COLLATE NOCASE,
    [ReturnTo] varchar(250) COLLATE NOCASE,
    [DateProcessed] datetime,
    [SourceId] int,
    [ReturnMethodId] int,
    [VitalsOrderRequestId] varchar(25) COLLATE NOCASE,
    [ECertify] bit DEFAULT 0,
    [ECertifyProcessed] bit DEFAULT 0,
    [PaperCertifiedCopy] bit DEFAULT 0,
    [ReturnDocumentPageCount] int DEFAULT 0
);
CREATE TABLE [eRequestDocumentSources] (
    [ERequestDocumentSourceId] int DEFAULT 0,
    [Description] varchar(25) COLLATE NOCASE,
    PRIMARY KEY ([ERequestDocumentSourceId])
);
CREATE TABLE [eRequestDocumentStatuses] (
    [eRequestDocumentStatusId] int DEFAULT 0,
    [Name] varchar(25) COLLATE NOCASE,
    PRIMARY KEY ([eRequestDocumentStatusId])
);
CREATE TABLE [ERequestFieldValueOptionSets] (
    [ERequestFieldValueOptionSetId] INTEGER PRIMARY KEY,
    [ERequestFieldValueOptionSetKey] nvarchar(25) COLLATE NOCASE,
    [Name] nvarchar(250) COLLATE NOCASE
);
CREATE TABLE [eRequestForms] (
    [ERequestFormId] INTEGER PRIMARY KEY,
    [ERequestTypeId] int DEFAULT 0,
    [ProductId] text COLLATE NOCASE,
    [PDFPath] varchar(260) COLLATE NOCASE,
    [ReceiptInstrumentId] int DEFAULT 0,
    [DefaultSourceId] int DEFAULT 0,
    [ReceiptDepartmentId] int DEFAULT 0,
    [Name] varchar(250) COLLATE NOCASE
);
CREATE TABLE [eRequestPDFFields] (
    [PDFFieldId] INTEGER PRIMARY KEY,
    [ERequestFormId] int DEFAULT 0,
    [FieldName] varchar(100) COLLATE NOCASE,
    [PDFFileDataType] varchar(25) COLLATE NOCASE,
    [MelriBexFieldId] int,
    [ERequestFieldValueOptionSetId] int,
    [DataTypeId] int DEFAULT 0,
    [AutoLookup] bit DEFAULT 0,
    [IsRequired] bit DEFAULT 0,
    [DisplayText] varchar(100) COLLATE NOCASE
);
CREATE TABLE [ERequestPDFFieldValueOptions] (
    [ERequestFieldValueOptionId] INTEGER PRIMARY KEY,
    [ERequestFieldValueOptionSetId] int DEFAULT 0,
    [Key] varchar(250) COLLATE NOCASE,
    [Value] varchar(250) COLLATE NOCASE
);
CREATE TABLE [ERequestRejectionReasons] (
    [ERequestRejectionReasonId] INTEGER PRIMARY KEY,
    [Reason] nvarchar(500) COLLATE NOCASE
);
CREATE TABLE [eRequests] (
    [ERequestID] INTEGER PRIMARY KEY,
    [RequestNumber] int DEFAULT 0,
    [Customer] varchar(50) COLLATE NOCASE,
    [CustomerEmail] text COLLATE NOCASE,
    [SubmittedDate] datetime DEFAULT CURRENT_TIMESTAMP,
    [StatusId] int DEFAULT 0,
    [ShippingDescription] varchar(250) COLLATE NOCASE,
    [ShippingAmount] decimal DEFAULT 0,
    [OriginalXML] text COLLATE NOCASE,
    [PaymentConfirmationNumber] varchar(100) COLLATE NOCASE,
    [ReceiptId] int,
    [DateProcessed] datetime,
    [PackageRejectionReason] text COLLATE NOCASE
);
CREATE TABLE [eRequestStatuses] (
    [ERequestStatusId] int DEFAULT 0,
    [Name] varchar(50) COLLATE NOCASE,
    PRIMARY KEY ([ERequestStatusId])
);
CREATE TABLE [eRequestTypeMelriBexFields] (
    [eRequestTypeMelriBexFieldId] INTEGER PRIMARY KEY,
    [ERequestTypeId] int DEFAULT 0,
    [MelriBexFieldId] int DEFAULT 0
);
CREATE TABLE [eRequestTypes] (
    [ERequestTypeId] int DEFAULT 0,
    [Name] varchar(30) COLLATE NOCASE,
    PRIMARY KEY ([ERequestTypeId])
);
CREATE TABLE [ErrorLogs] (
    [ErrorLogId] INTEGER PRIMARY KEY,
    [UserName] varchar(20) COLLATE NOCASE,
    [StackTrace] text COLLATE NOCASE,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [Workstation] text COLLATE NOCASE,
    [EmailSent] bit DEFAULT 0,
    [ExceptionType] varchar(1024) COLLATE NOCASE,
    [ExceptionMessage] text COLLATE NOCASE
);
CREATE TABLE [eVendors] (
    [eVendorID] INTEGER PRIMARY KEY,
    [VendorName] nvarchar(50) COLLATE NOCASE,
    [VendorCode] nvarchar(10) COLLATE NOCASE,
    [CustomerID] int DEFAULT 0,
    [PaymentType] nvarchar(25) COLLATE NOCASE,
    [Username] nvarchar(100) COLLATE NOCASE,
    [Password] nvarchar(100) COLLATE NOCASE,
    [IsG2GVendor] bit DEFAULT 0,
    [IsWebRecordingVendor] bit DEFAULT 0
);
CREATE TABLE [EventLevels] (
    [EventLevelID] INTEGER PRIMARY KEY,
    [Description] text COLLATE NOCASE
);
CREATE TABLE [EventLog] (
    [EntryID] INTEGER PRIMARY KEY,
    [Title] text COLLATE NOCASE,
    [UserID] int,
    [EventDateTime] datetime,
    [Details] text COLLATE NOCASE,
    [ItemType] int DEFAULT 0,
    [ItemID] int DEFAULT 0,
    [Workstation] text COLLATE NOCASE,
    [DueDateTime] datetime,
    [WorkflowTaskID] int,
    [EntryDateTime] datetime
);
CREATE TABLE [EventLogFields] (
    [FieldID] INTEGER PRIMARY KEY,
    [Name] varchar(30) COLLATE NOCASE,
    [Template] varchar(128) COLLATE NOCASE
);
CREATE TABLE [EventLogReceiptDetails] (
    [DetailID] INTEGER PRIMARY KEY,
    [EntryID] int,
    [FieldID] int,
    [ReceiptItemID] int,
    [OldValue] nvarchar(50) COLLATE NOCASE,
    [NewValue] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [ExcludedOptionKeys] (
    [ExcludedOptionId] INTEGER PRIMARY KEY,
    [ExcludedOptionKey] varchar(50) COLLATE NOCASE
);
CREATE TABLE [ExportProfiles] (
    [ProfileID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [LastExport] datetime,
    [DeptFilterList] nvarchar(255) COLLATE NOCASE,
    [ControlState] text COLLATE NOCASE,
    [Workstation] nvarchar(50) COLLATE NOCASE,
    [ClassFilterList] nvarchar(255) COLLATE NOCASE,
    [Username] nvarchar(50) COLLATE NOCASE,
    [Password] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [FeeInputs] (
    [FeeInputID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Code] nvarchar(20) COLLATE NOCASE,
    [Type] nvarchar(2) COLLATE NOCASE,
    [InternalType] nvarchar(12) COLLATE NOCASE,
    [SortOrder] int,
    [MaxLength] int,
    [CustomFieldID] int,
    [LookupGroup] nvarchar(50) COLLATE NOCASE,
    [PRIAName] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [FeeItems] (
    [FeeItemID] INTEGER PRIMARY KEY,
    [FeeStructureID] int,
    [AccountID] int,
    [Name] varchar(50) COLLATE NOCASE,
    [Formula] varchar(200) COLLATE NOCASE,
    [Active] bit DEFAULT 0,
    [LabelCode] varchar(10) COLLATE NOCASE,
    [SeparateLineItem] bit DEFAULT 0,
    [MortgageRegReport] bit DEFAULT 0
);
CREATE TABLE [FeeStructures] (
    [Active] bit,
    [FeeStructureID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [RequirePagesInput] bit DEFAULT 0
);
CREATE TABLE [FieldOptions] (
    [FieldID] int DEFAULT 0,
    [FormID] int DEFAULT 0,
    [FieldName] nvarchar(75) COLLATE NOCASE,
    [TabStop] bit DEFAULT 0,
    [SortOrder] int DEFAULT 0,
    PRIMARY KEY ([FieldID], [FormID])
);
CREATE TABLE [FileNumberGroups] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(150) COLLATE NOCASE,
    [FieldLabel] varchar(50) COLLATE NOCASE,
    [AutoFileEnabled] bit DEFAULT 0,
    [NextAvailFileNumber] int,
    [ConditionalStatement] varchar(100) COLLATE NOCASE
);
CREATE TABLE [FormOptions] (
    [FormID] int DEFAULT 0,
    [FormName] nvarchar(75) COLLATE NOCASE,
    PRIMARY KEY ([FormID])
);
CREATE TABLE [GovernmentLots] (
    [ID] INTEGER PRIMARY KEY,
    [TRSID] int DEFAULT 0,
    [Lot] nvarchar(20) COLLATE NOCASE,
    [LegalCompare] bigint,
    [Description] varchar(50) COLLATE NOCASE
);
CREATE TABLE [GridViews] (
    [GridViewID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [UserID] int DEFAULT 0,
    [GridViewTypeID] int DEFAULT 0,
    [ViewData] text COLLATE NOCASE
);
CREATE TABLE [GridViewTypes] (
    [GridViewTypeID] int DEFAULT 0,
    [Name] varchar(25) COLLATE NOCASE,
    PRIMARY KEY ([GridViewTypeID])
);
CREATE TABLE [Groups] (
    [GroupID] INTEGER PRIMARY KEY,
    [Name] nvarchar(150) COLLATE NOCASE,
    [Description] nvarchar(250) COLLATE NOCASE
);
CREATE TABLE [HistoricalIndexImages] (
    [HistoricalIndexImageId] INTEGER PRIMARY KEY,
    [HistoricalIndexListingId] int DEFAULT 0,
    [RelativePath] text COLLATE NOCASE,
    [FileName] text COLLATE NOCASE,
    [PageNumber] int DEFAULT 0,
    [LastModifiedDateTime] datetime
);
CREATE TABLE [HistoricalIndexListings] (
    [HistoricalIndexListingId] INTEGER PRIMARY KEY,
    [Name] nvarchar(100) COLLATE NOCASE,
    [ParentID] int,
    [Restricted] bit,
    [Removed] bit DEFAULT 0,
    [LastModifiedDateTime] datetime
);
CREATE TABLE [HistoricalIndexRecordSyncQueue] (
    [RecordSyncID] INTEGER PRIMARY KEY,
    [HistoricalIndexListingID] int DEFAULT 0,
    [HistoricalIndexImageID] int,
    [TypeID] int DEFAULT 0,
    [ActionID] int DEFAULT 0,
    [ProcessID] int DEFAULT 0,
    [DateTimeStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [LastCheckedDate] datetime,
    [ResponseMessage] text COLLATE NOCASE,
    [BatchId] int DEFAULT 0,
    [BatchFromDate] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [Holidays] (
    [HolidayID] INTEGER PRIMARY KEY,
    [Name] varchar(30) COLLATE NOCASE,
    [Month] int,
    [Day] int,
    [Week] int,
    [DayOfWeek] int
);
CREATE TABLE [Images] (
    [ImageID] INTEGER PRIMARY KEY,
    [DocID] int,
    [RelativePath] text COLLATE NOCASE,
    [Filename] text COLLATE NOCASE,
    [PageNumber] int,
    [ImageTypeID] int DEFAULT 1,
    [LastModified] datetime
);
CREATE TABLE [ImageTypes] (
    [ImageTypeID] INTEGER PRIMARY KEY,
    [Name] nvarchar(30) COLLATE NOCASE,
    [Private] bit DEFAULT 0,
    [ExportToiDoc] bit DEFAULT 0
);
CREATE TABLE [InstrumentForms] (
    [InstrumentID] int DEFAULT 0,
    [ReportDefinitionID] int DEFAULT 0,
    PRIMARY KEY ([InstrumentID], [ReportDefinitionID])
);
CREATE TABLE [InstrumentGroupInstruments] (
    [ID] INTEGER PRIMARY KEY,
    [InstrumentGroupID] int DEFAULT 0,
    [InstrumentID] int DEFAULT 0
);
CREATE TABLE [InstrumentGroups] (
    [ID] INTEGER PRIMARY KEY,
    [Name] nvarchar(150) COLLATE NOCASE,
    [Description] nvarchar(250) COLLATE NOCASE
);
CREATE TABLE [Instruments] (
    [InstrumentID] INTEGER PRIMARY KEY,
    [BookTypeID] int,
    [FeeStructureID] int,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Code] nvarchar(15) COLLATE NOCASE,
    [IsDocumentType] bit,
    [Party1] nvarchar(20) COLLATE NOCASE,
    [Party2] nvarchar(20) COLLATE NOCASE,
    [Active] bit,
    [CanRelease] bit DEFAULT 0,
    [Restricted] bit DEFAULT 0,
    [FieldGroupID] int,
    [ShowMainTab] bit,
    [ShowFeeTab] bit,
    [ShowRelatingTab] bit,
    [ShowLegalsTab] bit,
    [ShowExtendedTab] bit,
    [ShowAssessorTab] bit,
    [ShowCollateralTab] bit,
    [DocLabel] nvarchar(256) COLLATE NOCASE,
    [LienSearch] bit,
    [WorkflowSchemaID] int,
    [DocLabel2] nvarchar(256) COLLATE NOCASE,
    [SalesReport] bit,
    [eRecord] bit,
    [MortgageRegistration] bit,
    [PT55] bit,
    [FileNumberGroupID] int,
    [HasLabelsDefined] bit DEFAULT 0,
    [eRecordingSchemaID] int,
    [ExportToiDoc] bit,
    [ShowBirthTab] bit,
    [ShowDeathTab] bit,
    [ShowCPLTab] bit,
    [ShowBusinessRegistrationTab] bit,
    [ShowNotesTab] bit DEFAULT 0,
    [IsProtected] bit DEFAULT 0,
    [ShowMyDecTab] bit DEFAULT 0
);
CREATE TABLE [Jurisdictions] (
    [JurisdictionID] INTEGER PRIMARY KEY,
    [JurisdictionName] varchar(50) COLLATE NOCASE,
    [JurisdictionCode] varchar(10) COLLATE NOCASE
);
CREATE TABLE [KeyGroups] (
    [KeyGroupID] INTEGER PRIMARY KEY,
    [GroupName] varchar(50) COLLATE NOCASE
);
CREATE TABLE [Keys] (
    [KeyID] varchar(50) COLLATE NOCASE,
    [KeyGroupID] int,
    [KeyName] varchar(50) COLLATE NOCASE,
    [Description] varchar(4096) COLLATE NOCASE,
    [Warning] bit,
    PRIMARY KEY ([KeyID])
);
CREATE TABLE [Legals] (
    [LegalID] INTEGER PRIMARY KEY,
    [DocID] int,
    [CityID] int,
    [SubdivisionID] int,
    [Block] nvarchar(7) COLLATE NOCASE,
    [Lot] nvarchar(10) COLLATE NOCASE,
    [Twp] nvarchar(7) COLLATE NOCASE,
    [Rge] nvarchar(7) COLLATE NOCASE,
    [Sec] nvarchar(2) COLLATE NOCASE,
    [Legal] nvarchar(1024) COLLATE NOCASE,
    [LegalCompare] bigint,
    [Notes] text COLLATE NOCASE,
    [Custom1] nvarchar(20) COLLATE NOCASE,
    [Custom2] nvarchar(20) COLLATE NOCASE,
    [Custom3] nvarchar(20) COLLATE NOCASE,
    [Page] int,
    [Sort] int,
    [AbstractNumber] int,
    [SurveyName] nvarchar(256) COLLATE NOCASE,
    [cnc] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [LicenseKeys] (
    [KeyID] INTEGER PRIMARY KEY,
    [Key] nvarchar(120) COLLATE NOCASE,
    [Module] nvarchar(2) COLLATE NOCASE
);
CREATE TABLE [MaritalStatus] (
    [MaritalStatusID] int DEFAULT 0,
    [Status] varchar(20) COLLATE NOCASE,
    PRIMARY KEY ([MaritalStatusID])
);
CREATE TABLE [MarriageCeremonyType] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [Active] bit,
    [Sort] int
);
CREATE TABLE [MarriageEndReasons] (
    [ReasonID] INTEGER PRIMARY KEY,
    [Reason] nvarchar(50) COLLATE NOCASE,
    [Active] bit,
    [ExportValue] int
);
CREATE TABLE [MarriageFields] (
    [MarriageFieldID] INTEGER PRIMARY KEY,
    [Description] varchar(50) COLLATE NOCASE
);
CREATE TABLE [MarriageFieldTypes] (
    [Description] nvarchar(50) COLLATE NOCASE,
    [MarriageFieldTypeID] INTEGER PRIMARY KEY
);
CREATE TABLE [MarriageGenders] (
    [MarriageGenderID] INTEGER PRIMARY KEY,
    [DisplayText] text COLLATE NOCASE,
    [ExportValue] text COLLATE NOCASE
);
CREATE TABLE [MarriageLicenses] (
    [LicenseID] INTEGER PRIMARY KEY,
    [LicenseNumber] nvarchar(20) COLLATE NOCASE,
    [ApplicationDate] datetime,
    [MarriageDate] datetime,
    [IssuedBy] int,
    [IssuedByTitle] nvarchar(150) COLLATE NOCASE,
    [IssuedByCounty] nvarchar(100) COLLATE NOCASE,
    [PrintStats] bit DEFAULT 0,
    [DocID] int,
    [ReceiptID] int,
    [CeremonyType] nvarchar(50) COLLATE NOCASE,
    [AreApplicantsRelated] bit DEFAULT 0,
    [MaritalStatus] nvarchar(50) COLLATE NOCASE,
    [HowRelated] nvarchar(50) COLLATE NOCASE,
    [CeremonyCity] nvarchar(100) COLLATE NOCASE,
    [CeremonyCounty] nvarchar(100) COLLATE NOCASE,
    [RecordedDocID] int,
    [CeremonyState] int,
    [ReturnedDate] datetime,
    [ReturnedBy] int,
    [ReturnedByTitle] nvarchar(150) COLLATE NOCASE,
    [ResidenceStreet] nvarchar(250) COLLATE NOCASE,
    [ResidenceCity] nvarchar(250) COLLATE NOCASE,
    [ResidenceState] int,
    [ResidenceZip] nvarchar(20) COLLATE NOCASE,
    [HadCounseling] bit,
    [IssueDate] datetime,
    [MarriageLocation] nvarchar(100) COLLATE NOCASE,
    [RecordedDate] datetime,
    [RecordedBy] int,
    [RecordedByTitle] nvarchar(150) COLLATE NOCASE,
    [MailToStreet] nvarchar(250) COLLATE NOCASE,
    [MailToCity] nvarchar(250) COLLATE NOCASE,
    [MailToState] int,
    [MailToZip] nvarchar(20) COLLATE NOCASE,
    [CeremonyPerformedBy] nvarchar(150) COLLATE NOCASE,
    [MarriageType] int,
    [FiveDayWaiver] bit,
    [ThreeDayWaiver] bit,
    [IsResident] bit,
    [MOMSApplicationID] nvarchar(25) COLLATE NOCASE,
    [MasterControlNumber] nvarchar(50) COLLATE NOCASE,
    [ContactEmailAddress] nvarchar(100) COLLATE NOCASE,
    [LastModDateTime] datetime,
    [MarriageNotes] varchar(250) COLLATE NOCASE,
    [IsDirectIndexed] bit DEFAULT 0
);
CREATE TABLE [MarriageParties] (
    [PartyID] INTEGER PRIMARY KEY,
    [LicenseID] int,
    [Type] int DEFAULT 0,
    [FirstName] varchar(250) COLLATE NOCASE,
    [MiddleName] varchar(150) COLLATE NOCASE,
    [LastName] varchar(250) COLLATE NOCASE,
    [MaidenName] varchar(250) COLLATE NOCASE,
    [SSN] varchar(50) COLLATE NOCASE,
    [Street] varchar(150) COLLATE NOCASE,
    [City] varchar(150) COLLATE NOCASE,
    [State] int,
    [Zip] varchar(50) COLLATE NOCASE,
    [POB] int,
    [DOB] datetime,
    [MarriageCount] int,
    [DateEnded] datetime,
    [Education] int,
    [College] int,
    [PrevEndReasonID] int,
    [RaceID] int,
    [ProofTypeID] int,
    [Birthplace] varchar(150) COLLATE NOCASE,
    [CourtType] varchar(50) COLLATE NOCASE,
    [PrevMarriageLocation] varchar(150) COLLATE NOCASE,
    [County] varchar(100) COLLATE NOCASE,
    [ProofDescription] varchar(250) COLLATE NOCASE,
    [BirthName] varchar(50) COLLATE NOCASE,
    [InCityLimits] bit,
    [AlternateStreet] varchar(150) COLLATE NOCASE,
    [AlternateCity] varchar(150) COLLATE NOCASE,
    [AlternateState] int,
    [AlternateZip] varchar(50) COLLATE NOCASE,
    [AltInCityLimits] bit,
    [AlternateCounty] varchar(150) COLLATE NOCASE,
    [AltFirstName] varchar(250) COLLATE NOCASE,
    [AltMiddleName] varchar(150) COLLATE NOCASE,
    [AltLastName] varchar(150) COLLATE NOCASE,
    [PrevFirstName] varchar(250) COLLATE NOCASE,
    [PrevMiddleName] varchar(150) COLLATE NOCASE,
    [PrevLastName] varchar(250) COLLATE NOCASE,
    [HasFelonyConviction] bit DEFAULT 0,
    [FelonyLocation] varchar(250) COLLATE NOCASE,
    [ApproximateEndDate] varchar(50) COLLATE NOCASE,
    [BirthCity] varchar(150) COLLATE NOCASE,
    [BirthCounty] varchar(150) COLLATE NOCASE,
    [TelephoneNumber] varchar(20) COLLATE NOCASE,
    [EmailAddress] varchar(100) COLLATE NOCASE,
    [DivorcedLast30] bit,
    [EitherMarried] bit,
    [DelinquentSupport] bit,
    [RelatedToApplicant] bit,
    [ProofAge] int,
    [Suffix] varchar(25) COLLATE NOCASE,
    [Gender] int,
    [Classification] int,
    [PreviousPartner] varchar(250) COLLATE NOCASE,
    [IsFirstMarriage] bit,
    [OtherNotMarried] bit,
    [VoluntaryContribution] bit,
    [POBForeignState] varchar(50) COLLATE NOCASE,
    [PuertoRican] bit DEFAULT 0,
    [OtherSpanish] bit DEFAULT 0,
    [Mexican] bit DEFAULT 0,
    [Cuban] bit DEFAULT 0,
    [OtherHispanic] varchar(50) COLLATE NOCASE,
    [NotHispanic] bit DEFAULT 0,
    [ChoseNotToAnswerEthnicity] bit DEFAULT 0,
    [Confidentiality] bit DEFAULT 0
);
CREATE TABLE [MarriagePartyParents] (
    [PartyID] int DEFAULT 0,
    [FirstName] varchar(50) COLLATE NOCASE,
    [MiddleName] varchar(50) COLLATE NOCASE,
    [LastName] varchar(50) COLLATE NOCASE,
    [FullName] varchar(150) COLLATE NOCASE,
    [City] varchar(50) COLLATE NOCASE,
    [State] int,
    [POB] int,
    [Type] int DEFAULT 0,
    [ParentID] INTEGER PRIMARY KEY,
    [Location] varchar(150) COLLATE NOCASE,
    [Address] varchar(150) COLLATE NOCASE,
    [Zip] varchar(50) COLLATE NOCASE,
    [MaidenName] varchar(100) COLLATE NOCASE
);
CREATE TABLE [MarriagePartyRaces] (
    [ID] INTEGER PRIMARY KEY,
    [PartyID] int DEFAULT 0,
    [RaceID] int DEFAULT 0,
    [AdditionalRaceText] varchar(50) COLLATE NOCASE
);
CREATE TABLE [MarriageProofTypes] (
    [ProofTypeID] INTEGER PRIMARY KEY,
    [Proof] varchar(50) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [MarriageRaces] (
    [RaceID] INTEGER PRIMARY KEY,
    [Race] nvarchar(50) COLLATE NOCASE,
    [Active] bit,
    [ExportValue] int,
    [AdditionalRace] bit DEFAULT 0,
    [SortOrder] int DEFAULT 0
);
CREATE TABLE [MarriageStateFields] (
    [MarriageStateID] int DEFAULT 0,
    [MarriageFieldID] int DEFAULT 0,
    [MarriageFieldTypeID] int DEFAULT 0,
    [FieldLabel] nvarchar(50) COLLATE NOCASE,
    [WarnProcess] bit DEFAULT 0,
    [RequireProcess] bit DEFAULT 0,
    [SortOrder] int DEFAULT 0,
    [WarnRecord] bit DEFAULT 0,
    [RequireRecord] bit DEFAULT 0,
    PRIMARY KEY ([MarriageStateID], [MarriageFieldID])
);
CREATE TABLE [MarriageStates] (
    [MarriageStateID] INTEGER PRIMARY KEY,
    [StateAbbreviation] nvarchar(2) COLLATE NOCASE
);
CREATE TABLE [MarriageWitnesses] (
    [WitnessID] INTEGER PRIMARY KEY,
    [LicenseID] int DEFAULT 0,
    [Name] varchar(100) COLLATE NOCASE,
    [City] varchar(100) COLLATE NOCASE,
    [County] varchar(50) COLLATE NOCASE,
    [State] int,
    [FirstName] varchar(100) COLLATE NOCASE,
    [LastName] varchar(100) COLLATE NOCASE,
    [Title] varchar(100) COLLATE NOCASE,
    [Street] varchar(100) COLLATE NOCASE,
    [Zip] varchar(20) COLLATE NOCASE,
    [Type] int,
    [CredentialsRecorded] varchar(50) COLLATE NOCASE,
    [TelephoneNumber] varchar(20) COLLATE NOCASE
);
CREATE TABLE [MelriBexFields] (
    [MelriBexFieldId] INTEGER PRIMARY KEY,
    [Table] text COLLATE NOCASE,
    [Column] text COLLATE NOCASE,
    [AlwaysShow] bit DEFAULT 0,
    [FieldCode] text COLLATE NOCASE,
    [Type] int,
    [IsRecordingAccessField] bit DEFAULT 0,
    [IsProtectedField] bit DEFAULT 0,
    [SortOrder] int DEFAULT 0,
    [DocumentTab] text COLLATE NOCASE,
    [ObjectPropertyNames] text COLLATE NOCASE
);
CREATE TABLE [MelriBexProtectedFields] (
    [MelriBexProtectedFieldId] INTEGER PRIMARY KEY,
    [MelriBexFieldId] int DEFAULT 0
);
CREATE TABLE [MenuItems] (
    [MenuItemID] INTEGER PRIMARY KEY,
    [MenuItemTypeID] int DEFAULT 0,
    [DisplayText] varchar(50) COLLATE NOCASE,
    [LookupDisplayText] varchar(50) COLLATE NOCASE,
    [SecurityKey] varchar(50) COLLATE NOCASE,
    [OfficeState] char(2) COLLATE NOCASE,
    [LinkURL] varchar(500) COLLATE NOCASE,
    [ModuleKey] char(2) COLLATE NOCASE
);
CREATE TABLE [MenuItemTypes] (
    [MenuItemTypeID] INTEGER PRIMARY KEY,
    [Description] varchar(25) COLLATE NOCASE
);
CREATE TABLE [MyDecDeclarationInfo] (
    [MyDecDeclarationInfoID] INTEGER PRIMARY KEY,
    [DocumentId] int,
    [DeclarationXML] text COLLATE NOCASE,
    [ConfirmationNo] varchar(25) COLLATE NOCASE,
    [StatusResponse] varchar(50) COLLATE NOCASE,
    [DeclarationId] varchar(50) COLLATE NOCASE,
    [OrderStatus] int DEFAULT 0,
    [IsPaperDec] bit DEFAULT 0,
    [PaperDecStampNumber] varchar(25) COLLATE NOCASE,
    [WasSkipped] bit DEFAULT 0
);
CREATE TABLE [Options] (
    [OptionID] INTEGER PRIMARY KEY,
    [DeptID] int DEFAULT 0,
    [UserID] int DEFAULT 0,
    [Workstation] nvarchar(50) COLLATE NOCASE,
    [OptionKey] nvarchar(50) COLLATE NOCASE,
    [OptionValue] text COLLATE NOCASE,
    [LastModifiedBy] text COLLATE NOCASE,
    [LastModifiedAt] datetime,
    [ValidFrom] datetime DEFAULT CURRENT_TIMESTAMP,
    [ValidTo] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [Parties] (
    [PartyID] INTEGER PRIMARY KEY,
    [DocID] int DEFAULT 0,
    [PartyName] nvarchar(70) COLLATE NOCASE,
    [PartyType] int DEFAULT 0,
    [SortOrder] int DEFAULT 0
);
CREATE TABLE [PartyAddresses] (
    [PartyID] int DEFAULT 0,
    [Address1] nvarchar(50) COLLATE NOCASE,
    [Address2] nvarchar(50) COLLATE NOCASE,
    [City] nvarchar(50) COLLATE NOCASE,
    [State] nvarchar(2) COLLATE NOCASE,
    [Zip] nvarchar(15) COLLATE NOCASE,
    PRIMARY KEY ([PartyID])
);
CREATE TABLE [PartyLookup] (
    [PartyLookupID] INTEGER PRIMARY KEY,
    [PartyName] varchar(70) COLLATE NOCASE,
    [Address1] varchar(50) COLLATE NOCASE,
    [Address2] varchar(50) COLLATE NOCASE,
    [City] varchar(50) COLLATE NOCASE,
    [State] varchar(2) COLLATE NOCASE,
    [Zip] varchar(15) COLLATE NOCASE,
    [PartyCode] varchar(6) COLLATE NOCASE
);
CREATE TABLE [PaymentTypes] (
    [PaymentTypeID] INTEGER PRIMARY KEY,
    [Name] nvarchar(25) COLLATE NOCASE,
    [Reference] nvarchar(25) COLLATE NOCASE,
    [OnAccount] bit,
    [RefRequired] bit,
    [ChargeDefault] bit,
    [NonChargeDefault] bit,
    [Refund] bit,
    [DefaultRefund] bit,
    [NegativeRevenue] bit,
    [AccountNumber] nvarchar(20) COLLATE NOCASE
);
CREATE TABLE [Printers] (
    [PrinterID] INTEGER PRIMARY KEY,
    [Printer] varchar(50) COLLATE NOCASE,
    [PrintGroup] varchar(50) COLLATE NOCASE,
    [Bin] varchar(50) COLLATE NOCASE,
    [Orientation] varchar(50) COLLATE NOCASE,
    [PaperSize] varchar(50) COLLATE NOCASE
);
CREATE TABLE [PrintQueue] (
    [PrintQueueID] INTEGER PRIMARY KEY,
    [PrintQueueStatusID] bigint DEFAULT 0,
    [UserID] int DEFAULT 0,
    [Workstation] nvarchar(50) COLLATE NOCASE,
    [ConfirmationName] nvarchar(100) COLLATE NOCASE,
    [Notes] text COLLATE NOCASE,
    [SubmittedDate] datetime,
    [SubmittedByID] int,
    [ReceiptID] int,
    [SelfCheckout] bit DEFAULT 0
);
CREATE TABLE [PrintQueueItems] (
    [Printed] bit DEFAULT 0,
    [PrintQueueItemID] INTEGER PRIMARY KEY,
    [PrintQueueID] bigint DEFAULT 0,
    [ItemID] int DEFAULT 0,
    [Pages] nvarchar(50) COLLATE NOCASE,
    [NumberOfPages] int,
    [DateStamp] datetime,
    [RequiresCertification] bit DEFAULT 0,
    [Description] nvarchar(500) COLLATE NOCASE,
    [Amount] decimal,
    [ItemTypeID] int DEFAULT 0
);
CREATE TABLE [PrintQueueStatuses] (
    [PrintQueueStatusID] INTEGER PRIMARY KEY,
    [Description] varchar(25) COLLATE NOCASE
);
CREATE TABLE [ProtectedVins] (
    [ProtectedVinID] INTEGER PRIMARY KEY,
    [VIN] varchar(25) COLLATE NOCASE,
    [StartDate] datetime,
    [ExpirationDate] datetime,
    [Reason] varchar(255) COLLATE NOCASE,
    [UserID] int,
    [DateStamp] datetime
);
CREATE TABLE [PT55] (
    [DocID] int DEFAULT 0,
    [SeqNumber] varchar(10) COLLATE NOCASE,
    [ParcelNo] text COLLATE NOCASE,
    [RN] varchar(10) COLLATE NOCASE,
    [ExemptionNo] varchar(20) COLLATE NOCASE,
    [Memo] varchar(4096) COLLATE NOCASE,
    PRIMARY KEY ([DocID])
);
CREATE TABLE [PT55PartyNames] (
    [PartyID] int DEFAULT 0,
    [LastName] varchar(70) COLLATE NOCASE,
    [FirstName] varchar(70) COLLATE NOCASE,
    PRIMARY KEY ([PartyID])
);
CREATE TABLE [QCSteps] (
    [ID] INTEGER PRIMARY KEY,
    [WorkflowStepActionItemID] int DEFAULT 0
);
CREATE TABLE [QCTasks] (
    [ID] INTEGER PRIMARY KEY,
    [Completed] bit DEFAULT 0,
    [InvoiceID] int DEFAULT 0,
    [QCStepID] int DEFAULT 0,
    [WorkflowTaskID] int DEFAULT 0
);
CREATE TABLE [ReceiptAdjustmentTypes] (
    [ReceiptAdjustmentTypeID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Description] nvarchar(250) COLLATE NOCASE,
    [IsNegative] bit DEFAULT 0,
    [AffectsCash] bit DEFAULT 0,
    [RevenueAccountID] int,
    [PaymentTypeID] int
);
CREATE TABLE [ReceiptInputs] (
    [ReceiptInputID] INTEGER PRIMARY KEY,
    [ReceiptItemID] int,
    [FeeInputID] int,
    [Value] nvarchar(70) COLLATE NOCASE
);
CREATE TABLE [ReceiptItemReturnTos] (
    [ReceiptItemReturnToID] INTEGER PRIMARY KEY,
    [ReceiptItemID] int DEFAULT 0,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Address1] nvarchar(50) COLLATE NOCASE,
    [Address2] nvarchar(50) COLLATE NOCASE,
    [City] nvarchar(50) COLLATE NOCASE,
    [State] nvarchar(2) COLLATE NOCASE,
    [Zip] nvarchar(15) COLLATE NOCASE,
    [Source] nvarchar(50) COLLATE NOCASE,
    [ReturnMethod] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [ReceiptItems] (
    [ReceiptItemID] INTEGER PRIMARY KEY,
    [ReceiptID] int,
    [DocID] int,
    [InstrumentID] int,
    [Description] nvarchar(250) COLLATE NOCASE,
    [ChargeTotal] decimal,
    [SortOrder] int,
    [DepartmentID] int,
    [OverrideCharges] bit DEFAULT 0,
    [NoCharges] bit DEFAULT 0
);
CREATE TABLE [Receipts] (
    [ReceiptID] INTEGER PRIMARY KEY,
    [CashDrawerID] int,
    [UserID] int,
    [ReceiptNumber] nvarchar(20) COLLATE NOCASE,
    [Type] nvarchar(20) COLLATE NOCASE,
    [ReceiptDateTime] datetime,
    [CustomerID] int,
    [CustomerName] nvarchar(50) COLLATE NOCASE,
    [CustomerAdd1] nvarchar(50) COLLATE NOCASE,
    [CustomerAdd2] nvarchar(50) COLLATE NOCASE,
    [CustomerCity] nvarchar(50) COLLATE NOCASE,
    [CustomerState] nvarchar(2) COLLATE NOCASE,
    [CustomerZip] nvarchar(15) COLLATE NOCASE,
    [Memo] text COLLATE NOCASE,
    [ReturnName] nvarchar(50) COLLATE NOCASE,
    [ReturnAdd1] nvarchar(50) COLLATE NOCASE,
    [ReturnAdd2] nvarchar(50) COLLATE NOCASE,
    [ReturnCity] nvarchar(50) COLLATE NOCASE,
    [ReturnState] nvarchar(2) COLLATE NOCASE,
    [ReturnZip] nvarchar(15) COLLATE NOCASE,
    [Void] bit DEFAULT 0,
    [Printed] bit,
    [Changed] bit,
    [CreateDateTime] datetime,
    [eRecorded] bit,
    [eVendorID] int,
    [ePackageID] int,
    [CustomerEmail] nvarchar(100) COLLATE NOCASE,
    [CustomerPhone] nvarchar(50) COLLATE NOCASE,
    [LastModDateTime] datetime
);
CREATE TABLE [RecorderTermHistory] (
    [RecorderTermHistoryId] INTEGER PRIMARY KEY,
    [Name] varchar(100) COLLATE NOCASE,
    [TermStart] datetime DEFAULT CURRENT_TIMESTAMP,
    [TermEnd] datetime
);
CREATE TABLE [RecordSyncQueue] (
    [RecordSyncID] INTEGER PRIMARY KEY,
    [DocumentID] int DEFAULT 0,
    [ImageID] int,
    [TypeID] int DEFAULT 0,
    [ActionID] int DEFAULT 0,
    [ProcessID] int DEFAULT 0,
    [DateTimeStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [DepartmentName] text COLLATE NOCASE,
    [DocumentNumber] varchar(20) COLLATE NOCASE,
    [LastCheckedDate] datetime,
    [ResponseMessage] text COLLATE NOCASE,
    [BatchId] int DEFAULT 0,
    [BatchFromDate] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [RelatedDocs] (
    [PrimaryID] INTEGER PRIMARY KEY,
    [RelatedDocID] int DEFAULT 0,
    [DocID] int DEFAULT 0,
    [RelationID] int,
    [RelatedDocNumber] nvarchar(20) COLLATE NOCASE,
    [RelatedBook] nvarchar(30) COLLATE NOCASE,
    [RelatedPage] nvarchar(10) COLLATE NOCASE,
    [PartialRelease] bit,
    [FullRelease] bit,
    [Released] bit,
    [SortOrder] int,
    [RelatedVolCert] nvarchar(10) COLLATE NOCASE,
    [Comments] varchar(100) COLLATE NOCASE
);
CREATE TABLE [ReportDefinitions] (
    [ReportDefinitionID] INTEGER PRIMARY KEY,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Description] nvarchar(1024) COLLATE NOCASE,
    [ReportType] int DEFAULT 0,
    [LayoutData] text COLLATE NOCASE
);
-- The office's plain title and title application layouts (ReportTypeEnum Title and TitleApplication), in the form
-- ReportDefinition.LayoutData keeps, which the title window prints and previews over the title.
INSERT INTO [ReportDefinitions] ([Name], [Description], [ReportType], [LayoutData]) VALUES ('Title', 'Plain title', 3,
    '<ActiveReportsLayout PrintWidth="7.5"><Section Type="PageHeader" Height="0" /><Section Type="Detail" Height="2.8">'
    || '<Control Type="Label" Text="Certificate of Title" Left="0" Top="0" Width="7.5" Height="0.3" />'
    || '<Control Type="Label" Text="Title number:" Left="0" Top="0.4" Width="1.5" /><Control Type="TextBox" DataField="Number" Left="1.5" Top="0.4" Width="3.0" />'
    || '<Control Type="Label" Text="VIN:" Left="0" Top="0.7" Width="1.5" /><Control Type="TextBox" DataField="VIN" Left="1.5" Top="0.7" Width="3.0" />'
    || '<Control Type="Label" Text="Year:" Left="0" Top="1.0" Width="1.5" /><Control Type="TextBox" DataField="Year" Left="1.5" Top="1.0" Width="1.0" />'
    || '<Control Type="Label" Text="Make:" Left="0" Top="1.3" Width="1.5" /><Control Type="TextBox" DataField="Make1" Left="1.5" Top="1.3" Width="1.0" />'
    || '<Control Type="Label" Text="Model:" Left="0" Top="1.6" Width="1.5" /><Control Type="TextBox" DataField="Model" Left="1.5" Top="1.6" Width="1.0" />'
    || '<Control Type="Label" Text="Owners:" Left="0" Top="1.9" Width="1.5" /><Control Type="TextBox" DataField="OwnerName" Left="1.5" Top="1.9" Width="4.0" />'
    || '<Control Type="TextBox" DataField="OwnerName2" Left="1.5" Top="2.2" Width="4.0" />'
    || '<Control Type="Label" Text="Odometer:" Left="0" Top="2.5" Width="1.5" /><Control Type="TextBox" DataField="OdometerRead" Left="1.5" Top="2.5" Width="1.5" />'
    || '</Section><Section Type="PageFooter" Height="0" /></ActiveReportsLayout>');
INSERT INTO [ReportDefinitions] ([Name], [Description], [ReportType], [LayoutData]) VALUES ('Title Application', 'Plain title application', 4,
    '<ActiveReportsLayout PrintWidth="7.5"><Section Type="PageHeader" Height="0" /><Section Type="Detail" Height="3.7">'
    || '<Control Type="Label" Text="Application for Title" Left="0" Top="0" Width="7.5" Height="0.3" />'
    || '<Control Type="Label" Text="Title number:" Left="0" Top="0.4" Width="1.5" /><Control Type="TextBox" DataField="Number" Left="1.5" Top="0.4" Width="3.0" />'
    || '<Control Type="Label" Text="VIN:" Left="0" Top="0.7" Width="1.5" /><Control Type="TextBox" DataField="VIN" Left="1.5" Top="0.7" Width="3.0" />'
    || '<Control Type="Label" Text="Year:" Left="0" Top="1.0" Width="1.5" /><Control Type="TextBox" DataField="Year" Left="1.5" Top="1.0" Width="1.0" />'
    || '<Control Type="Label" Text="Make:" Left="0" Top="1.3" Width="1.5" /><Control Type="TextBox" DataField="Make1" Left="1.5" Top="1.3" Width="1.0" />'
    || '<Control Type="Label" Text="Model:" Left="0" Top="1.6" Width="1.5" /><Control Type="TextBox" DataField="Model" Left="1.5" Top="1.6" Width="1.0" />'
    || '<Control Type="Label" Text="Owners:" Left="0" Top="1.9" Width="1.5" /><Control Type="TextBox" DataField="OwnerName" Left="1.5" Top="1.9" Width="4.0" />'
    || '<Control Type="TextBox" DataField="OwnerName2" Left="1.5" Top="2.2" Width="4.0" />'
    || '<Control Type="Label" Text="Address:" Left="0" Top="2.5" Width="1.5" /><Control Type="TextBox" DataField="OwnerAddress1" Left="1.5" Top="2.5" Width="4.0" />'
    || '<Control Type="TextBox" DataField="OwnerAddress2" Left="1.5" Top="2.8" Width="4.0" />'
    || '<Control Type="TextBox" DataField="OwnerCity" Left="1.5" Top="3.1" Width="2.0" /><Control Type="TextBox" DataField="OwnerState" Left="3.6" Top="3.1" Width="0.5" /><Control Type="TextBox" DataField="OwnerZip" Left="4.2" Top="3.1" Width="1.2" />'
    || '<Control Type="Label" Text="Odometer:" Left="0" Top="3.4" Width="1.5" /><Control Type="TextBox" DataField="OdometerRead" Left="1.5" Top="3.4" Width="1.5" />'
    || '</Section><Section Type="PageFooter" Height="0" /></ActiveReportsLayout>');
CREATE TABLE [ReportSubDefinitions] (
    [ReportSubDefinitionID] INTEGER PRIMARY KEY,
    [ReportDefinitionID] int DEFAULT 0,
    [Name] nvarchar(50) COLLATE NOCASE,
    [LayoutData] text COLLATE NOCASE
);
CREATE TABLE [ReturnMethods] (
    [ReturnMethodID] INTEGER PRIMARY KEY,
    [ReturnMethodName] varchar(50) COLLATE NOCASE,
    [PrintBatchReturnLabel] bit DEFAULT 0,
    [PrintReceiptReturnLabel] bit DEFAULT 0
);
CREATE TABLE [ReturnValidationBatchDocuments] (
    [BatchID] int DEFAULT 0,
    [DocID] int DEFAULT 0,
    [Type] text COLLATE NOCASE,
    [OriginalValidationDate] datetime,
    [OriginalReturnDate] datetime,
    PRIMARY KEY ([BatchID], [DocID])
);
CREATE TABLE [ReturnValidationBatches] (
    [BatchID] INTEGER PRIMARY KEY,
    [NewValidationDate] datetime,
    [NewReturnDate] datetime,
    [Username] text COLLATE NOCASE,
    [CriteriaBeginDocumentNumber] text COLLATE NOCASE,
    [CriteriaEndDocumentNumber] text COLLATE NOCASE,
    [CriteriaBeginRecordDateTime] text COLLATE NOCASE,
    [CriteriaEndRecordDateTime] text COLLATE NOCASE,
    [CriteriaDepartment] text COLLATE NOCASE,
    [CriteriaBook] text COLLATE NOCASE,
    [CriteriaStartPage] text COLLATE NOCASE,
    [CriteriaEndPage] text COLLATE NOCASE,
    [Timestamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [CriteriaVolCert] text COLLATE NOCASE
);
CREATE TABLE [RoleKeys] (
    [RoleKeyID] INTEGER PRIMARY KEY,
    [RoleID] int,
    [KeyID] nvarchar(50) COLLATE NOCASE
);
CREATE TABLE [Roles] (
    [RoleID] INTEGER PRIMARY KEY,
    [RoleName] varchar(20) COLLATE NOCASE,
    [Description] varchar(125) COLLATE NOCASE
);
CREATE TABLE [SectionTemplates] (
    [SectionTemplateID] INTEGER PRIMARY KEY,
    [Name] varchar(40) COLLATE NOCASE,
    [NW1] varchar(4) COLLATE NOCASE,
    [NW2] varchar(4) COLLATE NOCASE,
    [NW3] varchar(4) COLLATE NOCASE,
    [NW4] varchar(4) COLLATE NOCASE,
    [NW5] varchar(4) COLLATE NOCASE,
    [NW6] varchar(4) COLLATE NOCASE,
    [NW7] varchar(4) COLLATE NOCASE,
    [NW8] varchar(4) COLLATE NOCASE,
    [NE1] varchar(4) COLLATE NOCASE,
    [NE2] varchar(4) COLLATE NOCASE,
    [NE3] varchar(4) COLLATE NOCASE,
    [NE4] varchar(4) COLLATE NOCASE,
    [NE5] varchar(4) COLLATE NOCASE,
    [NE6] varchar(4) COLLATE NOCASE,
    [NE7] varchar(4) COLLATE NOCASE,
    [NE8] varchar(4) COLLATE NOCASE,
    [SW1] varchar(4) COLLATE NOCASE,
    [SW2] varchar(4) COLLATE NOCASE,
    [SW3] varchar(4) COLLATE NOCASE,
    [SW4] varchar(4) COLLATE NOCASE,
    [SW5] varchar(4) COLLATE NOCASE,
    [SW6] varchar(4) COLLATE NOCASE,
    [SW7] varchar(4) COLLATE NOCASE,
    [SW8] varchar(4) COLLATE NOCASE,
    [SE1] varchar(4) COLLATE NOCASE,
    [SE2] varchar(4) COLLATE NOCASE,
    [SE3] varchar(4) COLLATE NOCASE,
    [SE4] varchar(4) COLLATE NOCASE,
    [SE5] varchar(4) COLLATE NOCASE,
    [SE6] varchar(4) COLLATE NOCASE,
    [SE7] varchar(4) COLLATE NOCASE,
    [SE8] varchar(4) COLLATE NOCASE
);
CREATE TABLE [SecurityPaperPrints] (
    [ID] INTEGER PRIMARY KEY,
    [ItemID] int DEFAULT 0,
    [TypeID] int,
    [IssuedByID] int,
    [ReceiptID] int,
    [Workstation] varchar(50) COLLATE NOCASE,
    [SerialNumber] varchar(50) COLLATE NOCASE,
    [IssuedTo] varchar(75) COLLATE NOCASE,
    [Relationship] varchar(50) COLLATE NOCASE,
    [Void] bit,
    [VoidReason] varchar(150) COLLATE NOCASE,
    [PrintDateTime] datetime
);
CREATE TABLE [ServerInfo] (
    [ID] INTEGER PRIMARY KEY,
    [SQLServerName] nvarchar(250) COLLATE NOCASE,
    [SQLServerVersion] nvarchar(500) COLLATE NOCASE,
    [OS] nvarchar(250) COLLATE NOCASE,
    [DPServerVersion] nvarchar(25) COLLATE NOCASE,
    [Memory] nvarchar(250) COLLATE NOCASE,
    [CPU] nvarchar(1000) COLLATE NOCASE,
    [FreeDiskSpace] nvarchar(250) COLLATE NOCASE,
    [ImagesDirectorySpaceUsed] nvarchar(100) COLLATE NOCASE,
    [NumberOfTIFFFilesInImageDirectory] int DEFAULT 0,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [ServerName] nvarchar(100) COLLATE NOCASE,
    [ServerIP] nvarchar(250) COLLATE NOCASE,
    [ServerPublicIPAddress] text COLLATE NOCASE
);
CREATE TABLE [ServiceEventLogs] (
    [EventLogID] INTEGER PRIMARY KEY,
    [CountyDatabase] text COLLATE NOCASE,
    [CountyKey] text COLLATE NOCASE,
    [EventLevelID] int DEFAULT 0,
    [Exception] text COLLATE NOCASE,
    [StackTrace] text COLLATE NOCASE,
    [Service] text COLLATE NOCASE,
    [Endpoint] text COLLATE NOCASE,
    [Method] text COLLATE NOCASE,
    [Message] text COLLATE NOCASE,
    [UserID] int DEFAULT 0,
    [Username] text COLLATE NOCASE,
    [Datestamp] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [SourceReturnMethods] (
    [SourceID] int DEFAULT 0,
    [ReturnMethodID] int DEFAULT 0,
    PRIMARY KEY ([SourceID], [ReturnMethodID])
);
CREATE TABLE [Sources] (
    [SourceID] INTEGER PRIMARY KEY,
    [SourceName] varchar(50) COLLATE NOCASE,
    [DefaultReturnTypeID] int
);
CREATE TABLE [StateDeedTypeAssociations] (
    [StateDeedTypeAssociationId] INTEGER PRIMARY KEY,
    [StateDeedTypeId] int DEFAULT 0,
    [InstrumentId] int DEFAULT 0
);
CREATE TABLE [StateDeedTypes] (
    [StateDeedTypeId] INTEGER PRIMARY KEY,
    [FieldId] int DEFAULT 0,
    [Abbreviation] varchar(2) COLLATE NOCASE,
    [Description] varchar(40) COLLATE NOCASE
);
CREATE TABLE [States] (
    [StateID] int DEFAULT 0,
    [Abbreviation] nvarchar(2) COLLATE NOCASE,
    [Name] nvarchar(50) COLLATE NOCASE,
    [Entry] nvarchar(50) COLLATE NOCASE,
    [Code] int,
    PRIMARY KEY ([StateID])
);
-- The states of the US with their postal abbreviations (IDs 1-51 by name, DC included); the address lists read them,
-- the title window's prior states those up to 52. The database updates add the other countries' rows from 53 on.
INSERT INTO [States] ([StateID], [Abbreviation], [Name]) VALUES
    (1, 'AL', 'Alabama'), (2, 'AK', 'Alaska'), (3, 'AZ', 'Arizona'), (4, 'AR', 'Arkansas'),
    (5, 'CA', 'California'), (6, 'CO', 'Colorado'), (7, 'CT', 'Connecticut'), (8, 'DE', 'Delaware'),
    (9, 'DC', 'District of Columbia'), (10, 'FL', 'Florida'), (11, 'GA', 'Georgia'), (12, 'HI', 'Hawaii'),
    (13, 'ID', 'Idaho'), (14, 'IL', 'Illinois'), (15, 'IN', 'Indiana'), (16, 'IA', 'Iowa'),
    (17, 'KS', 'Kansas'), (18, 'KY', 'Kentucky'), (19, 'LA', 'Louisiana'), (20, 'ME', 'Maine'),
    (21, 'MD', 'Maryland'), (22, 'MA', 'Massachusetts'), (23, 'MI', 'Michigan'), (24, 'MN', 'Minnesota'),
    (25, 'MS', 'Mississippi'), (26, 'MO', 'Missouri'), (27, 'MT', 'Montana'), (28, 'NE', 'Nebraska'),
    (29, 'NV', 'Nevada'), (30, 'NH', 'New Hampshire'), (31, 'NJ', 'New Jersey'), (32, 'NM', 'New Mexico'),
    (33, 'NY', 'New York'), (34, 'NC', 'North Carolina'), (35, 'ND', 'North Dakota'), (36, 'OH', 'Ohio'),
    (37, 'OK', 'Oklahoma'), (38, 'OR', 'Oregon'), (39, 'PA', 'Pennsylvania'), (40, 'RI', 'Rhode Island'),
    (41, 'SC', 'South Carolina'), (42, 'SD', 'South Dakota'), (43, 'TN', 'Tennessee'), (44, 'TX', 'Texas'),
    (45, 'UT', 'Utah'), (46, 'VT', 'Vermont'), (47, 'VA', 'Virginia'), (48, 'WA', 'Washington'),
    (49, 'WV', 'West Virginia'), (50, 'WI', 'Wisconsin'), (51, 'WY', 'Wyoming');
CREATE TABLE [SubdivisionAliases] (
    [AliasID] INTEGER PRIMARY KEY,
    [SubdivisionID] int DEFAULT 0,
    [AliasText] varchar(100) COLLATE NOCASE
);
CREATE TABLE [Subdivisions] (
    [SubdivisionID] INTEGER PRIMARY KEY,
    [CityID] int,
    [SubdivisionName] nvarchar(70) COLLATE NOCASE,
    [SubCode] nvarchar(10) COLLATE NOCASE,
    [Twp] nvarchar(5) COLLATE NOCASE,
    [Rge] nvarchar(5) COLLATE NOCASE,
    [Sec] nvarchar(2) COLLATE NOCASE,
    [Condo] bit,
    [JurisdictionID] int,
    [Description] nvarchar(50) COLLATE NOCASE,
    [Notes] text COLLATE NOCASE
);
CREATE TABLE [SubdivisionUnits] (
    [ID] INTEGER PRIMARY KEY,
    [SubdivisionID] int,
    [Block] nvarchar(4) COLLATE NOCASE,
    [Lot] nvarchar(10) COLLATE NOCASE,
    [Notes] text COLLATE NOCASE,
    [Status] bit DEFAULT 0,
    [PartyID] int DEFAULT 0,
    [DocID] int,
    [PartyName] varchar(70) COLLATE NOCASE,
    [PartyType] int,
    [SortOrder] int
);
CREATE TABLE [SyncActions] (
    [ActionID] int DEFAULT 0,
    [ActionDescription] nvarchar(50) COLLATE NOCASE,
    PRIMARY KEY ([ActionID])
);
CREATE TABLE [SyncItemTypes] (
    [TypeID] int DEFAULT 0,
    [TypeName] nvarchar(50) COLLATE NOCASE,
    PRIMARY KEY ([TypeID])
);
CREATE TABLE [SyncProcesses] (
    [ProcessID] int DEFAULT 0,
    [Name] nvarchar(50) COLLATE NOCASE,
    PRIMARY KEY ([ProcessID])
);
CREATE TABLE [TemporaryERecordingDocumentFields] (
    [TemporaryERecordingFieldID] INTEGER PRIMARY KEY,
    [ePackageId] int DEFAULT 0,
    [ERecordingDocTempFieldID] int DEFAULT 0,
    [SequenceNumber] int DEFAULT 0,
    [FieldValue] text COLLATE NOCASE
);
CREATE TABLE [TitleBodyTypes] (
    [ID] INTEGER PRIMARY KEY,
    [Code] varchar(6) COLLATE NOCASE,
    [Name] varchar(30) COLLATE NOCASE,
    [Active] bit,
    [UseVINCheck] bit
);
CREATE TABLE [TitleBrands] (
    [ID] INTEGER PRIMARY KEY,
    [Alpha] varchar(1) COLLATE NOCASE,
    [Code] int,
    [Name] varchar(30) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [TitleColors] (
    [ID] INTEGER PRIMARY KEY,
    [Code] varchar(5) COLLATE NOCASE,
    [Name] varchar(30) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [TitleLiens] (
    [ID] INTEGER PRIMARY KEY,
    [TitleID] int DEFAULT 0,
    [Number] nvarchar(40) COLLATE NOCASE,
    [Line1] nvarchar(46) COLLATE NOCASE,
    [Line2] nvarchar(46) COLLATE NOCASE,
    [Line3] nvarchar(46) COLLATE NOCASE,
    [Line4] nvarchar(46) COLLATE NOCASE,
    [Released] bit,
    [ReleaseDateTime] datetime,
    [Notes] nvarchar(256) COLLATE NOCASE,
    [DocID] int,
    [Amount] decimal,
    [Pages] int,
    [LienHolder] nvarchar(70) COLLATE NOCASE,
    [NumberOfTitles] int,
    [TermDocID] int,
    [ReceivedDate] datetime,
    [IsMobileHome] bit DEFAULT 0,
    [LienHolderSelectionName] nvarchar(100) COLLATE NOCASE DEFAULT '',
    [CreatedBy] int
);
CREATE TABLE [TitleMakes] (
    [ID] INTEGER PRIMARY KEY,
    [Code] varchar(6) COLLATE NOCASE,
    [Name] varchar(30) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [TitleModels] (
    [ID] INTEGER PRIMARY KEY,
    [Code] varchar(5) COLLATE NOCASE,
    [Name] varchar(40) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [TitleOdometerFlags] (
    [ID] INTEGER PRIMARY KEY,
    [Code] varchar(2) COLLATE NOCASE,
    [Name] varchar(30) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [Titles] (
    [ID] INTEGER PRIMARY KEY,
    [Number] nvarchar(20) COLLATE NOCASE,
    [TypeCode] nvarchar(1) COLLATE NOCASE,
    [IssueDate] datetime,
    [Color1] nvarchar(5) COLLATE NOCASE,
    [Color2] nvarchar(5) COLLATE NOCASE,
    [Make1] nvarchar(6) COLLATE NOCASE,
    [Make2] nvarchar(6) COLLATE NOCASE,
    [Year] int,
    [Body] nvarchar(6) COLLATE NOCASE,
    [Model] nvarchar(5) COLLATE NOCASE,
    [VIN] nvarchar(25) COLLATE NOCASE,
    [IsNew] bit,
    [FactoryPrice] decimal,
    [PurchaseDate] datetime,
    [State] nvarchar(2) COLLATE NOCASE,
    [Country] nvarchar(8) COLLATE NOCASE,
    [OwnerName] nvarchar(40) COLLATE NOCASE,
    [OwnerName2] nvarchar(40) COLLATE NOCASE,
    [OwnerAddress1] nvarchar(40) COLLATE NOCASE,
    [OwnerAddress2] nvarchar(40) COLLATE NOCASE,
    [OwnerCity] nvarchar(20) COLLATE NOCASE,
    [OwnerState] nvarchar(2) COLLATE NOCASE,
    [OwnerZip] nvarchar(15) COLLATE NOCASE,
    [SellerName] nvarchar(50) COLLATE NOCASE,
    [SellerAddress1] nvarchar(50) COLLATE NOCASE,
    [SellerAddress2] nvarchar(50) COLLATE NOCASE,
    [SellerCity] nvarchar(50) COLLATE NOCASE,
    [SellerState] nvarchar(2) COLLATE NOCASE,
    [SellerZip] nvarchar(15) COLLATE NOCASE,
    [PriorTitleNumber] nvarchar(20) COLLATE NOCASE,
    [OdometerRead] int,
    [OdometerFlag] nvarchar(2) COLLATE NOCASE,
    [DamageDisclose] bit,
    [SalesTaxNumber] nvarchar(10) COLLATE NOCASE,
    [Fee] decimal,
    [Branded] nvarchar(30) COLLATE NOCASE,
    [VinInspect] bit,
    [JTWROS] bit,
    [JTWROSConjunction] varchar(7) COLLATE NOCASE DEFAULT '',
    [Notes1] nvarchar(35) COLLATE NOCASE,
    [Notes2] nvarchar(35) COLLATE NOCASE,
    [Notes3] nvarchar(35) COLLATE NOCASE,
    [Released] bit,
    [ReleasedDateTime] datetime,
    [Weight] int,
    [Cancelled] bit,
    [CancelledDateTime] datetime,
    [CancelledDescription] nvarchar(50) COLLATE NOCASE,
    [EnteredDateTime] datetime,
    [Paid] bit,
    [PaidDateTime] datetime,
    [PaidBy] int,
    [RefundFlag] nvarchar(12) COLLATE NOCASE,
    [ReceiptID] int,
    [DuplicateNumber] nvarchar(20) COLLATE NOCASE,
    [InLieuOfNumber] nvarchar(20) COLLATE NOCASE,
    [Trust1] nvarchar(30) COLLATE NOCASE,
    [Trust2] nvarchar(30) COLLATE NOCASE,
    [Trust3] nvarchar(30) COLLATE NOCASE,
    [Trust4] nvarchar(30) COLLATE NOCASE,
    [BrandAlpha] nvarchar(1) COLLATE NOCASE,
    [BrandCode] int,
    [Comments1] nvarchar(30) COLLATE NOCASE,
    [Comments2] nvarchar(30) COLLATE NOCASE,
    [Comments3] nvarchar(30) COLLATE NOCASE,
    [GUIComments] text COLLATE NOCASE,
    [DocID] int,
    [ReturnToName] nvarchar(50) COLLATE NOCASE,
    [ReturnToAddress1] nvarchar(50) COLLATE NOCASE,
    [ReturnToAddress2] nvarchar(50) COLLATE NOCASE,
    [ReturnToAddress3] nvarchar(50) COLLATE NOCASE,
    [ReturnToCity] nvarchar(50) COLLATE NOCASE,
    [ReturnToState] nvarchar(2) COLLATE NOCASE,
    [ReturnToZip] nvarchar(15) COLLATE NOCASE,
    [ReturnToPhone] nvarchar(22) COLLATE NOCASE,
    [ReturnedByMail] bit,
    [ReturnedInPerson] bit,
    [VesselType] nvarchar(1) COLLATE NOCASE,
    [HullType] nvarchar(1) COLLATE NOCASE,
    [PropType] nvarchar(1) COLLATE NOCASE,
    [EngineType] nvarchar(1) COLLATE NOCASE,
    [PhoneNumber] nvarchar(22) COLLATE NOCASE,
    [NoCharge] bit,
    [ReturnDate] datetime,
    [IssuedBy] int,
    [SellerCustomerId] int,
    [ReturnToCustomerId] int,
    [SellerName2] nvarchar(50) COLLATE NOCASE,
    [InspectionType] nvarchar(50) COLLATE NOCASE,
    [Surrendered] bit,
    [SurrenderDateTime] datetime,
    [SurrenderReason] nvarchar(50) COLLATE NOCASE,
    [LastModDateTime] datetime,
    [VINValidationResponse] int DEFAULT 0,
    [BrandCodeId] int,
    [UserDefinedModelName] varchar(40) COLLATE NOCASE DEFAULT ''
);
CREATE TABLE [TitlesEventLog] (
    [EntryID] INTEGER PRIMARY KEY,
    [Title] nvarchar(50) COLLATE NOCASE,
    [UserID] int,
    [EventDateTime] datetime,
    [Details] nvarchar(255) COLLATE NOCASE,
    [TitleID] int DEFAULT 0,
    [Workstation] nvarchar(50) COLLATE NOCASE,
    [EntryDateTime] datetime,
    [ActionType] nvarchar(25) COLLATE NOCASE
);
CREATE TABLE [TorrensCertificateInternalTypes] (
    [InternalTypeID] INTEGER PRIMARY KEY,
    [Name] text COLLATE NOCASE
);
CREATE TABLE [TorrensCertificates] (
    [CertificateID] INTEGER PRIMARY KEY,
    [DeedDocID] int,
    [CertificateNumber] text COLLATE NOCASE,
    [CertificateDate] datetime DEFAULT CURRENT_TIMESTAMP,
    [CertificateType] int,
    [CreatedByUser] text COLLATE NOCASE,
    [Owner] text COLLATE NOCASE,
    [OwnerAddress] text COLLATE NOCASE,
    [OwnerCity] text COLLATE NOCASE,
    [OwnerCounty] text COLLATE NOCASE,
    [OwnerState] int,
    [OwnerType] text COLLATE NOCASE,
    [ConsiderationType] int,
    [Consideration] decimal(18,2),
    [Legal] text COLLATE NOCASE,
    [Status] int DEFAULT 0,
    [CancelledDate] datetime,
    [CancelledByUser] int,
    [OwnerZip] text COLLATE NOCASE,
    [RecordedDocID] int,
    [FileNumber] text COLLATE NOCASE,
    [Volume] text COLLATE NOCASE,
    [Page] text COLLATE NOCASE,
    [Notes] text COLLATE NOCASE,
    [TypeReferenceNumber] text COLLATE NOCASE,
    [AutoUpdateDocument] bit,
    [LastModDateTime] datetime
);
CREATE TABLE [TorrensCertificateTypes] (
    [CertificateTypeID] INTEGER PRIMARY KEY,
    [CertificateTypeName] text COLLATE NOCASE,
    [Active] bit,
    [ReportDefinitionID] int,
    [InternalTypeID] int
);
CREATE TABLE [TorrensConsiderationTypes] (
    [ConsiderationID] INTEGER PRIMARY KEY,
    [Name] varchar(150) COLLATE NOCASE,
    [Active] bit
);
CREATE TABLE [TorrensMemorials] (
    [MemorialID] INTEGER PRIMARY KEY,
    [CertificateID] int DEFAULT 0,
    [DocumentID] int DEFAULT 0,
    [DocumentNumber] varchar(50) COLLATE NOCASE,
    [InstrumentType] varchar(50) COLLATE NOCASE,
    [RecordDateTime] datetime,
    [DocumentDate] datetime,
    [Consideration] decimal(18,2),
    [RunningFavor] text COLLATE NOCASE,
    [Signature] varchar(150) COLLATE NOCASE,
    [SortOrder] int,
    [Notes] varchar(150) COLLATE NOCASE
);
CREATE TABLE [TorrensTransfers] (
    [TransferID] INTEGER PRIMARY KEY,
    [TransferFromID] int,
    [TransferToID] int,
    [TransferredFromCertificateNumber] varchar(150) COLLATE NOCASE,
    [TransferDate] datetime,
    [TransferredFromBook] varchar(30) COLLATE NOCASE,
    [TransferredFromPage] varchar(10) COLLATE NOCASE
);
CREATE TABLE [Transactions] (
    [AffectsCash] bit DEFAULT 0,
    [TransactionID] INTEGER PRIMARY KEY,
    [ReceiptID] int,
    [ReceiptItemID] int,
    [AccountID] int,
    [DocumentID] int,
    [FeeItemID] int,
    [RefTransID] int,
    [POAReceiptID] int,
    [Amount] money,
    [PaymentReference] varchar(20) COLLATE NOCASE,
    [PaymentType] varchar(20) COLLATE NOCASE,
    [Private] bit DEFAULT 0,
    [TransactionType] varchar(50) COLLATE NOCASE,
    [Void] bit DEFAULT 0,
    [ReceiptVoid] bit,
    [CreatedDateStamp] datetime
);
CREATE TABLE [TRS] (
    [TRSID] INTEGER PRIMARY KEY,
    [Township] text COLLATE NOCASE,
    [TwpDir] text COLLATE NOCASE,
    [TwpFrac] text COLLATE NOCASE,
    [Range] text COLLATE NOCASE,
    [RgeDir] text COLLATE NOCASE,
    [RgeFrac] text COLLATE NOCASE,
    [Section] text COLLATE NOCASE,
    [SectionTemplateId] int
);
CREATE TABLE [UserDashboardWidgets] (
    [ID] INTEGER PRIMARY KEY,
    [DashboardId] bigint DEFAULT 0,
    [UserID] int,
    [DocumentName] text COLLATE NOCASE,
    [DisplayStack] int DEFAULT 0,
    [DisplayIndex] int DEFAULT 0,
    [WidgetId] bigint DEFAULT 0
);
CREATE TABLE [UserDept] (
    [UserDeptID] INTEGER PRIMARY KEY,
    [UserID] int,
    [DeptID] int,
    [Default] bit
);
CREATE TABLE [UserEmailAddresses] (
    [UserID] int DEFAULT 0,
    [EmailAddress] nvarchar(100) COLLATE NOCASE,
    [LastUsedDateTime] datetime,
    PRIMARY KEY ([UserID], [EmailAddress])
);
CREATE TABLE [UserPrints] (
    [UserPrintID] INTEGER PRIMARY KEY,
    [UserID] int DEFAULT 0,
    [DocID] int DEFAULT 0,
    [Page] int DEFAULT 0,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [WorkStation] varchar(75) COLLATE NOCASE
);
CREATE TABLE [UserRoles] (
    [UserRoleID] INTEGER PRIMARY KEY,
    [UserID] int,
    [RoleID] int
);
CREATE TABLE [Users] (
    [UserID] INTEGER PRIMARY KEY,
    [UserName] varchar(20) COLLATE NOCASE,
    [FullName] varchar(50) COLLATE NOCASE,
    [Password] varchar(50) COLLATE NOCASE,
    [CashDrawerID] int,
    [Active] bit,
    [Internal] bit,
    [RequireReceiptLogin] bit,
    [WorkflowEnabled] bit,
    [LockDeptFilter] bit,
    [Title] text COLLATE NOCASE,
    [SystemUser] bit,
    [TrackPrinting] bit,
    [PublicPrinting] bit DEFAULT 0,
    [EmailSignature] text COLLATE NOCASE
);
CREATE TABLE [UserStamps] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int,
    [Filename] varchar(150) COLLATE NOCASE
);
CREATE TABLE [UserWorkflowTasks] (
    [UserWorkflowTaskID] INTEGER PRIMARY KEY,
    [UserID] int,
    [TaskID] int,
    [DefaultView] bit
);
CREATE TABLE [WidgetCatalog] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE
);
CREATE TABLE [WidgetCatalogWidgets] (
    [CatalogID] bigint DEFAULT 0,
    [WidgetID] bigint DEFAULT 0,
    PRIMARY KEY ([CatalogID], [WidgetID])
);
CREATE TABLE [Widgets] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [ViewSecurityKeyID] varchar(50) COLLATE NOCASE,
    [InternalKey] int DEFAULT 0
);
CREATE TABLE [WorkflowFields] (
    [FieldId] INTEGER PRIMARY KEY,
    [FieldName] nvarchar(50) COLLATE NOCASE,
    [FieldKey] nvarchar(25) COLLATE NOCASE,
    [MinAutoIndexConfidence] int,
    [ControlName] nvarchar(50) COLLATE NOCASE,
    [IsContainer] bit,
    [ParentControl] nvarchar(50) COLLATE NOCASE,
    [AllowUserMaintenance] bit
);
CREATE TABLE [WorkflowSchemaFields] (
    [SchemaFieldID] INTEGER PRIMARY KEY,
    [SchemaID] int,
    [FieldID] int,
    [Required] bit,
    [ReKey] bit,
    [Warning] bit
);
CREATE TABLE [WorkflowSchemas] (
    [SchemaID] INTEGER PRIMARY KEY,
    [SchemaName] varchar(20) COLLATE NOCASE,
    [HelperDeptID] int,
    [HelperInstrumentID] int,
    [HelperPrivateImage] bit DEFAULT 0,
    [HelperSameBookPageAsParent] bit DEFAULT 0,
    [HelperIndexFileNumberOnParent] bit DEFAULT 0,
    [HelperSameDocumentAsParent] bit DEFAULT 0,
    [HelperRelateToParentDocument] bit DEFAULT 0,
    [WritePackageInternalNotesToDocument] bit DEFAULT 0
);
CREATE TABLE [WorkflowSchemaTasks] (
    [WorkflowSchemaTaskID] INTEGER PRIMARY KEY,
    [SchemaID] int,
    [TaskID] int,
    [TaskOrder] int,
    [DueInHours] int
);
CREATE TABLE [WorkflowSteps] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(250) COLLATE NOCASE,
    [Instance] varchar(1000) COLLATE NOCASE,
    [Description] varchar(1000) COLLATE NOCASE,
    [Active] bit,
    [Sort] int,
    [IsUserDefined] bit DEFAULT 0
);
CREATE TABLE [WorkflowStepActionItems] (
    [ID] INTEGER PRIMARY KEY,
    [WorkflowStepID] int DEFAULT 0
);
CREATE TABLE [WorkflowTaskActionItems] (
    [ID] INTEGER PRIMARY KEY,
    [TaskID] int DEFAULT 0,
    [ActionItemID] int DEFAULT 0
);
CREATE TABLE [WorkflowTaskOptions] (
    [OptionId] INTEGER PRIMARY KEY,
    [OptionName] varchar(50) COLLATE NOCASE
);
CREATE TABLE [WorkflowTaskOptionValues] (
    [ID] INTEGER PRIMARY KEY,
    [WorkflowTaskID] int DEFAULT 0,
    [WorkflowTaskOptionId] int DEFAULT 0,
    [OptionValue] varchar(50) COLLATE NOCASE
);
CREATE TABLE [WorkflowTasks] (
    [TaskID] INTEGER PRIMARY KEY,
    [TaskName] nvarchar(20) COLLATE NOCASE,
    [ReportSort] int,
    [Group] int,
    [Type] int,
    [TaskKey] int,
    [WorkflowTaskTypeId] int DEFAULT 0
);
CREATE TABLE [WorkflowTaskSteps] (
    [ID] INTEGER PRIMARY KEY,
    [WorkflowTaskID] int DEFAULT 0,
    [WorkflowStepID] int DEFAULT 0
);
CREATE TABLE [WorkstationDetails] (
    [ID] INTEGER PRIMARY KEY,
    [WorkstationName] nvarchar(25) COLLATE NOCASE,
    [WindowsUser] nvarchar(25) COLLATE NOCASE,
    [OS] nvarchar(100) COLLATE NOCASE,
    [Memory] nvarchar(25) COLLATE NOCASE,
    [CPU] nvarchar(250) COLLATE NOCASE,
    [IsInternetConnected] bit DEFAULT 0,
    [DPVersion] nvarchar(15) COLLATE NOCASE,
    [FirstRunDateTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [ScreenResolution] nvarchar(250) COLLATE NOCASE,
    [CPUArchitechture] nvarchar(3) COLLATE NOCASE,
    [ComputerDescription] nvarchar(150) COLLATE NOCASE,
    [Domain] nvarchar(50) COLLATE NOCASE,
    [MaxDotNet] varchar(15) COLLATE NOCASE,
    [ShellVersion] varchar(15) COLLATE NOCASE
);
CREATE TABLE [ZipCodes] (
    [ZipCodeID] INTEGER PRIMARY KEY,
    [Zip] varchar(15) COLLATE NOCASE,
    [City] varchar(30) COLLATE NOCASE,
    [State] varchar(2) COLLATE NOCASE,
    [County] varchar(30) COLLATE NOCASE,
    [Lat] varchar(255) COLLATE NOCASE,
    [Lon] varchar(255) COLLATE NOCASE,
    [Type] varchar(12) COLLATE NOCASE,
    [WeatherDotGovGridId] varchar(12) COLLATE NOCASE,
    [WeatherDotGOvGridX] varchar(12) COLLATE NOCASE,
    [WeatherDotGovGridY] varchar(12) COLLATE NOCASE,
    [WeatherDotGovStationIdentifier] varchar(12) COLLATE NOCASE
);

-- The first rows a new county starts from: one department, and an administrator who signs in
-- as admin with the password admin (stored as its MD5 hash, as the sign-in compares it) and holds
-- every security key through the Administrators role; and the system user that batch processes run
-- under (the first user with SystemUser set), inactive, so no login takes it.
INSERT INTO [Departments] ([DeptID], [DeptName], [UseAutoNumber], [DocNumberPrefix], [DocNumberLength], [NextAvailNumber], [DocNumberFormat], [Active], [UseAutoNumberDirectIndex]) VALUES (1, 'Recording', 1, '', 6, 1, '[year]-[inc:6]', 1, 0);
INSERT INTO [Users] ([UserID], [UserName], [FullName], [Password], [Active], [Internal], [RequireReceiptLogin], [WorkflowEnabled], [LockDeptFilter], [SystemUser], [TrackPrinting], [PublicPrinting]) VALUES (1, 'admin', 'Administrator', '21232f297a57a5a743894a0e4a801fc3', 1, 0, 0, 1, 0, 0, 0, 0);
INSERT INTO [Users] ([UserID], [UserName], [FullName], [Active], [SystemUser]) VALUES (2, 'system', 'System', 0, 1);
INSERT INTO [UserDept] ([UserDeptID], [UserID], [DeptID], [Default]) VALUES (1, 1, 1, 1);
INSERT INTO [Roles] ([RoleID], [RoleName], [Description]) VALUES (1, 'Administrators', 'Every right in the program');
INSERT INTO [UserRoles] ([UserRoleID], [UserID], [RoleID]) VALUES (1, 1, 1);
-- Fee input 1 is the page count: the receipt letter, ReceiptHelper and ReceiptLayout print an entry's pages from
-- its input of FeeInputID 1, so the inputs a clerk makes take 2 and up.
INSERT INTO [FeeInputs] ([FeeInputID], [Name], [Code], [Type], [InternalType], [SortOrder]) VALUES (1, 'Pages', '[pages]', 'i', 'pages', 1);
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('batch_scan_previous_images', 'ProcessBatchWithPreviousImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('batch_scan_allow_erase', 'BatchScanningAllowErase');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('batch_scan_allow_brightendarken', 'BatchScanningAllowLightenDarken');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_add', 'AddReceipts');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_access', 'AccessReceipts');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_received_stamp', 'AccessReceivedDateTimeStamp');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('adj_add', 'AddAdjustment');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_suspend', 'AddSuspendedReceipt');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('adj_void_otheruser', 'VoidOthersAdjustments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('adj_void_own', 'VoidOwnAdjustments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_delete_suspended', 'DeleteSuspendedReceipt');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_access', 'AccessDocuments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_edit', 'EditDocument');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('direct_indexing', 'AllowDirectIndexing');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('print_doc_labels', 'PrintDocumentLabels');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('email_images', 'EmailImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('documents_view_internal_notes', 'ViewInternalNotes');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_nonvalidated', 'ViewNonValidatedDocuments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_nonvalidated_images', 'ViewNonValidatedImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_res', 'ViewRestrictedDocuments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_private_fee_items', 'ViewPrivateFeeItems');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('img_view_private', 'ViewPrivateImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_access_protected_fields', 'AccessProtectedFields');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_allow_show_party_addresses', 'AllowShowPartyAddresses');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_AccessWebAPI', 'AllowWebAPIAccess');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('image_allow_crop', 'AllowCropImage');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('image_allow_erase', 'AllowEraseImage');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('documents_allow_brightendarken', 'AllowLightenDarkenImage');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ShowTransRedactions', 'ShowTransparentRedactions');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('allow_print_forms', 'AllowPrintForms');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_business_registration', 'AccessBusinessRegistrations');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_business_renewal_designer', 'AccessRenewalDesigner');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_business_forms_designer', 'AccessFormsDesigner');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_book_vault', 'AccessBookVault');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_add_records', 'AddRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_create_documents', 'CreateDocuments');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_edit_records', 'EditRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_edit_images', 'EditImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_export', 'ExportRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_remove_records', 'RemoveRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_restricted_book_vault', 'ViewRestricted');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('bv_view_inactivate_records', 'ViewInactive');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_concealed_pistol_designer', 'AccessLicenseDesigner');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_historical_index', 'AccessHistoricalIndex');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_add_records', 'AddRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_edit_records', 'EditRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_export', 'ExportRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_remove_records', 'RemoveRecords');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_restricted_historical_index', 'ViewRestricted');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_delete_image', 'DeleteImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_edit_image', 'EditImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_print_image', 'PrintImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_redact_image', 'RedactImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hi_email_image', 'EmailHIImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_access', 'AccessMarriageLicenses');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_license_designer', 'AccessMarriageLicenseDesigner');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_add_license', 'AddLicense');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_delete_license', 'DeleteMarriageLicense');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('win_frmMain_x', 'MainFormLocationX');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('win_frmMain_y', 'MainFormLocationY');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('win_ReturnToForm_x', 'ReturnToFormLocationX');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('win_ReturnToForm_y', 'ReturnToFormLocationY');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('marriage_export_date_updated', 'MarriageExportDateUpdated');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_export_images', 'MarriageExportImages');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_export_only_recorded', 'MarriageExportOnlyRecordedLicenses');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_issuing_county', 'MarriageLicenseIssuingCounty');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_control_type', 'MarriageLicenseState');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_export_skip_validation', 'MarriageSkipExportValidation');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_export_password', 'MarriageExportPassword');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('license_reset_incremental_yearly', 'MarriageResetIncrementalAtYearStart');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('marriage_ssn_encryption_updated', 'MarriageSSNEncryptionUpdated');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_edit_default_dashboard', 'EditCountyDashboard');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_view_default_dashboard', 'ViewDefaultDashboard');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('current_dash_config', 'CurrentDashboardConfigurationKey');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_edit_public_dashboard', 'EditPublicDashboard');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_view_shared', 'ViewSharedDashboards');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_add_dashboard', 'AddDashboard');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_view_rss_feed', 'ViewNewsFeedWidget');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_config_general', 'ConfigureGeneralInfoWidget');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_config_contactInfo', 'ConfigureContactInfoWidget');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('dash_config_findit_shortcuts', 'MaintainFindItWidgetShortcuts');
-- The pay on account rights the POA window checks.
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('poa_add', 'AddPOA');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('poa_edit_own', 'EditOwnPOA');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('poa_edit_otheruser', 'EditOthersPOA');
-- The right to add, edit and void a birth record's copies in the document window.
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('birthdeath_override_copies', 'OverrideBirthCopies');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_add', 'AddNewTitle');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_edit', 'EditTitles');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('titles_verify_protected_vin', 'VerifyProtectedVINS');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_cancel_report', 'CancelledTitlesReportAccess');
-- The eRecording workflow: who may work its queues (the management window lists users holding it), and the steps
-- a queue can run, as the eRecording queue database update installs them.
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('er_access', 'eRecordingAccess');
INSERT INTO [WorkflowSteps] ([Name], [Instance], [Description], [Active], [Sort]) VALUES ('Create eRecording Receipt', 'ERecordingModule.Workflow.CreateReceipt', 'Creates a receipt using the current package information.', 1, 1);
INSERT INTO [WorkflowSteps] ([Name], [Instance], [Description], [Active], [Sort]) VALUES ('Finalize Acceptance/Rejection', 'ERecordingModule.Workflow.ChangeStatus', 'Checks the package for any rejection reasons and will set the status of the package to Rejected if there are any rejection reasons, and Accepted if there are no rejection reasons.', 1, 2);
INSERT INTO [WorkflowSteps] ([Name], [Instance], [Description], [Active], [Sort]) VALUES ('Reject Package at Current Queue', 'ERecordingModule.Workflow.RejectPackage', 'When placed in a Queues path the package will be set to Rejected status if there are any rejection reasons.', 1, 3);
INSERT INTO [WorkflowSteps] ([Name], [Instance], [Description], [Active], [Sort]) VALUES ('Move To Next Queue', 'ERecordingModule.Workflow.MovePackage', 'Attempts to move the package to the next Queue if the status is still Received.', 1, 4);
INSERT INTO [WorkflowSteps] ([Name], [Instance], [Description], [Active], [Sort]) VALUES ('Close viewing tab', 'ERecordingModule.Workflow.CloseTab', 'Closes the current tab that the package information is displayed in.', 1, 5);
-- The document workflow: a document task (Type 1) for each task the program completes (WorkflowTaskKeys), its
-- TaskID its key, and one schema holding them in key order, which an instrument type can take.
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (1, 'Created', 1, 1, 1, 1);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (2, 'Scanned', 2, 1, 2, 2);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (3, 'Indexed', 3, 1, 3, 3);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (4, 'Validated', 4, 1, 4, 4);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (5, 'Returned', 5, 1, 5, 5);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (7, 'AutoIndexed', 7, 1, 7, 7);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskName], [ReportSort], [Type], [TaskKey], [WorkflowTaskTypeId]) VALUES (8, 'EaIntegration', 8, 1, 8, 8);
INSERT INTO [WorkflowSchemas] ([SchemaID], [SchemaName]) VALUES (1, 'Document Workflow');
INSERT INTO [WorkflowSchemaTasks] ([SchemaID], [TaskID], [TaskOrder]) SELECT 1, [TaskID], [TaskKey] FROM [WorkflowTasks] WHERE [Type] = 1;
-- The other rights the program checks.
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('access_watermark_default', 'AccessWatermarkDefault');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('allow_preserve_export', 'AllowPreserveExport');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_filenum', 'ModifyFileNumber');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_inst', 'ModifyInstrument');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_num', 'ModifyDocumentNumber');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('eRecording_AllowEditEVendors', 'eRecordingAllowEditEVendors');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('eRecording_AllowEditRecordDate', 'eRecordingAllowEditRecordDate');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('eRecording_AllowEditRecordTime', 'eRecordingAllowEditRecordTime');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('erequests_access', 'AccessERequests');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_rec_date', 'ModifyRecordDate');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_rec_time', 'ModifyRecordTime');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_ret_date', 'ModifyReturnedDate');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_val_date', 'ModifyValidatedDate');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('no_charge_item', 'NoChargeItem');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_mod_cd', 'ManageCashDrawers');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('slideshow_interval', 'ChangeSlideshowInterval');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('util_validate', 'ValidateDocuments');
-- The widgets the program holds (Widgets.InternalKey is the WidgetControls value), in the General catalog.
INSERT INTO [WidgetCatalog] ([ID], [Name]) VALUES (1, 'General');
INSERT INTO [Widgets] ([ID], [Name], [ViewSecurityKeyID], [InternalKey]) VALUES (1, 'Contact Information', NULL, 3);
INSERT INTO [Widgets] ([ID], [Name], [ViewSecurityKeyID], [InternalKey]) VALUES (2, 'Citizen Activities', NULL, 4);
INSERT INTO [Widgets] ([ID], [Name], [ViewSecurityKeyID], [InternalKey]) VALUES (3, 'Weather', NULL, 5);
INSERT INTO [Widgets] ([ID], [Name], [ViewSecurityKeyID], [InternalKey]) VALUES (4, 'Documents Recorded', NULL, 6);
INSERT INTO [WidgetCatalogWidgets] ([CatalogID], [WidgetID]) SELECT 1, [ID] FROM [Widgets];
INSERT INTO [RoleKeys] ([RoleID], [KeyID]) SELECT 1, [KeyID] FROM [Keys];
-- The office's one label definition: every document prints the label layout DocumentLabel.xml of the labels folder.
INSERT INTO [Options] ([DeptID], [UserID], [OptionKey], [OptionValue]) VALUES (0, 0, 'label_definitions', '<Labels><Label Name="Document Label" FileName="DocumentLabel.xml" PrinterType="1" BatchScanning="false" Condition="" /></Labels>');
-- A database made from this script holds every table the program's database updates add, so it
-- starts at the newest version and patch level that DatabaseVersion knows.
INSERT INTO [Options] ([DeptID], [UserID], [OptionKey], [OptionValue]) VALUES (0, 0, 'db_ver', '480');
INSERT INTO [Options] ([DeptID], [UserID], [OptionKey], [OptionValue]) VALUES (0, 0, 'db_patch_ver', '9');

-- database: iDocCounty
CREATE TABLE [Activities] (
    [ActivityID] INTEGER PRIMARY KEY,
    [SessionID] int DEFAULT 0,
    [Type] int DEFAULT 0,
    [PrintedOn] datetime,
    [DocNumber] varchar(50) COLLATE NOCASE
);
CREATE TABLE [ActivityDetails] (
    [ActivityDetailID] INTEGER PRIMARY KEY,
    [ActivityID] int DEFAULT 0,
    [PageNumber] int,
    [PrintType] int DEFAULT 0,
    [Details] varchar(50) COLLATE NOCASE
);
CREATE TABLE [AssessorNumbers] (
    [AssessorID] INTEGER PRIMARY KEY,
    [DocID] int,
    [AssessorNumber] varchar(20) COLLATE NOCASE
);
CREATE TABLE [Collateral] (
    [CollateralID] INTEGER PRIMARY KEY,
    [DocID] int,
    [Year] varchar(4) COLLATE NOCASE,
    [Make] varchar(20) COLLATE NOCASE,
    [VIN] varchar(20) COLLATE NOCASE,
    [Notes] varchar(512) COLLATE NOCASE
);
CREATE TABLE [CustomFields] (
    [CustomFieldID] INTEGER PRIMARY KEY,
    [DocID] int,
    [FieldName] varchar(30) COLLATE NOCASE,
    [FieldValue] varchar(256) COLLATE NOCASE
);
CREATE TABLE [DocClasses] (
    [DocClassID] INTEGER PRIMARY KEY,
    [DocID] int,
    [ClassName] varchar(30) COLLATE NOCASE
);
CREATE TABLE [Documents] (
    [DocID] INTEGER PRIMARY KEY,
    [MelriBexDocumentId] int,
    [DocNumber] varchar(20) COLLATE NOCASE,
    [RecordDateTime] datetime,
    [DocumentDate] datetime,
    [Instrument] varchar(50) COLLATE NOCASE,
    [Book] varchar(50) COLLATE NOCASE,
    [Page] varchar(50) COLLATE NOCASE,
    [Pages] int DEFAULT 0,
    [BookType] varchar(30) COLLATE NOCASE,
    [Notes] text COLLATE NOCASE,
    [ReturnName] varchar(50) COLLATE NOCASE,
    [ReturnAdd1] varchar(50) COLLATE NOCASE,
    [ReturnAdd2] varchar(50) COLLATE NOCASE,
    [ReturnCity] varchar(50) COLLATE NOCASE,
    [ReturnState] varchar(2) COLLATE NOCASE,
    [ReturnZip] varchar(15) COLLATE NOCASE,
    [ReturnDate] datetime,
    [ValidatedDate] datetime,
    [Department] varchar(30) COLLATE NOCASE,
    [FileNumber] varchar(20) COLLATE NOCASE,
    [Consideration] money,
    [Description] varchar(40) COLLATE NOCASE,
    [TotalFees] money,
    [ReleasedBy] varchar(20) COLLATE NOCASE,
    [MortgageAmount] money,
    [ExpirationDate] date,
    [VolCert] varchar(10) COLLATE NOCASE,
    [LastModifiedDate] datetime,
    [IsProtectedDocument] bit DEFAULT 0
);
CREATE TABLE [EventLog] (
    [EventId] INTEGER PRIMARY KEY,
    [EventDate] datetime,
    [EventTime] varchar(50) COLLATE NOCASE,
    [Type] varchar(150) COLLATE NOCASE,
    [Description] text COLLATE NOCASE,
    [Message] text COLLATE NOCASE,
    [EventUser] varchar(100) COLLATE NOCASE
);
CREATE TABLE [GovernmentLots] (
    [ID] INTEGER PRIMARY KEY,
    [Township] varchar(10) COLLATE NOCASE,
    [Range] varchar(10) COLLATE NOCASE,
    [Section] varchar(2) COLLATE NOCASE,
    [Lot] varchar(20) COLLATE NOCASE,
    [LegalCompare] bigint
);
CREATE TABLE [HistoricalIndex] (
    [HistoricalIndexID] int DEFAULT 0,
    [Name] varchar(100) COLLATE NOCASE,
    [ParentID] int,
    [Restricted] bit,
    [Removed] bit DEFAULT 0,
    PRIMARY KEY ([HistoricalIndexID])
);
CREATE TABLE [HistoricalIndexImages] (
    [HistoricalIndexImageID] INTEGER PRIMARY KEY,
    [HistoricalIndexID] int DEFAULT 0,
    [RelativePath] varchar(255) COLLATE NOCASE,
    [Filename] varchar(200) COLLATE NOCASE,
    [PageNumber] int DEFAULT 0,
    [MelriBexImageId] int DEFAULT 0
);
CREATE TABLE [Images] (
    [ImageID] INTEGER PRIMARY KEY,
    [MelriBexImageId] int,
    [DocID] int,
    [RelativePath] varchar(50) COLLATE NOCASE,
    [Filename] varchar(50) COLLATE NOCASE,
    [PageNumber] int,
    [IsPrivate] bit DEFAULT 0
);
CREATE TABLE [Instruments] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [Group] varchar(150) COLLATE NOCASE
);
CREATE TABLE [Keys] (
    [KeyID] varchar(30) COLLATE NOCASE,
    [KeyName] varchar(50) COLLATE NOCASE,
    [Description] varchar(4096) COLLATE NOCASE,
    PRIMARY KEY ([KeyID])
);
CREATE TABLE [Legals] (
    [LegalID] INTEGER PRIMARY KEY,
    [DocID] int,
    [City] varchar(50) COLLATE NOCASE,
    [Subdivision] varchar(70) COLLATE NOCASE,
    [Block] varchar(7) COLLATE NOCASE,
    [Lot] varchar(10) COLLATE NOCASE,
    [Twp] varchar(7) COLLATE NOCASE,
    [Rge] varchar(7) COLLATE NOCASE,
    [Sec] varchar(2) COLLATE NOCASE,
    [Legal] varchar(1024) COLLATE NOCASE,
    [LegalCompare] bigint,
    [Notes] text COLLATE NOCASE,
    [Custom1] varchar(20) COLLATE NOCASE,
    [Custom2] varchar(20) COLLATE NOCASE,
    [Custom3] varchar(20) COLLATE NOCASE,
    [Sort] int,
    [AbstractNumber] int,
    [SurveyName] varchar(256) COLLATE NOCASE
);
CREATE TABLE [Options] (
    [OptionID] INTEGER PRIMARY KEY,
    [OptionKey] varchar(50) COLLATE NOCASE,
    [OptionValue] text COLLATE NOCASE
);
CREATE TABLE [Parties] (
    [PartyID] INTEGER PRIMARY KEY,
    [DocID] int,
    [PartyType] int,
    [PartyName] varchar(450) COLLATE NOCASE
);
CREATE TABLE [RelatedDocs] (
    [RelatedID] INTEGER PRIMARY KEY,
    [DocID] int DEFAULT 0,
    [DocNumber] varchar(20) COLLATE NOCASE,
    [Book] varchar(30) COLLATE NOCASE,
    [Page] varchar(10) COLLATE NOCASE,
    [PartialRelease] bit DEFAULT 0,
    [FullRelease] bit DEFAULT 0,
    [VolCert] varchar(10) COLLATE NOCASE
);
CREATE TABLE [RoleKeys] (
    [RoleKeyID] INTEGER PRIMARY KEY,
    [RoleID] int,
    [KeyID] varchar(30) COLLATE NOCASE
);
CREATE TABLE [Roles] (
    [RoleID] INTEGER PRIMARY KEY,
    [RoleName] varchar(20) COLLATE NOCASE,
    [Description] varchar(125) COLLATE NOCASE
);
CREATE TABLE [Users] (
    [UserID] INTEGER PRIMARY KEY,
    [UserName] varchar(20) COLLATE NOCASE,
    [Password] varchar(50) COLLATE NOCASE,
    [FullName] varchar(50) COLLATE NOCASE,
    [Company] varchar(50) COLLATE NOCASE,
    [RoleId] int,
    [Active] bit DEFAULT 0
);
CREATE TABLE [UserSessions] (
    [SessionID] INTEGER PRIMARY KEY,
    [UserID] int DEFAULT 0,
    [IPAddress] varchar(50) COLLATE NOCASE,
    [Started] datetime,
    [Ended] datetime
);

-- database: IDocMaster
CREATE TABLE [Accounts] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(64) COLLATE NOCASE,
    [AuthorizeProfileID] bigint
);
CREATE TABLE [APIEvents] (
    [ID] INTEGER PRIMARY KEY,
    [EventTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [AccessKey] char(10) COLLATE NOCASE,
    [IPAddress] char(15) COLLATE NOCASE,
    [QueryString] nvarchar(512) COLLATE NOCASE,
    [UpdateTime] datetime,
    [APIUserID] int,
    [CountyKey] varchar(32) COLLATE NOCASE
);
CREATE TABLE [APIUsers] (
    [ID] INTEGER PRIMARY KEY,
    [Entity] varchar(200) COLLATE NOCASE,
    [Username] varchar(150) COLLATE NOCASE,
    [Password] varchar(50) COLLATE NOCASE,
    [SearchAPI] bit DEFAULT 0
);
CREATE TABLE [BlockedRequests] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int DEFAULT 0,
    [CountyID] int DEFAULT 0,
    [DocID] int DEFAULT 0,
    [FileName] varchar(200) COLLATE NOCASE,
    [UserName] varchar(100) COLLATE NOCASE,
    [DateStamp] date DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [Counties] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(20) COLLATE NOCASE,
    [State] nchar(2) COLLATE NOCASE,
    [Key] varchar(32) COLLATE NOCASE,
    [DatabaseServer] varchar(30) COLLATE NOCASE,
    [DatabaseName] varchar(30) COLLATE NOCASE,
    [ImagePath] varchar(256) COLLATE NOCASE,
    [AllowBasicSearch] bit DEFAULT 0,
    [SearchNotice] text COLLATE NOCASE,
    [Terms] text COLLATE NOCASE,
    [DataAvailability] nvarchar(1024) COLLATE NOCASE,
    [LastUpdated] datetime,
    [ValidatedThrough] datetime,
    [IndexedThrough] datetime,
    [Active] bit,
    [DisplayDates] text COLLATE NOCASE,
    [MoreInfoURL] nvarchar(1024) COLLATE NOCASE,
    [PaymentReportedThrough] datetime,
    [WatermarkText] varchar(150) COLLATE NOCASE,
    [ExactLegalSearch] bit DEFAULT 0,
    [MonthlyHostingFee] decimal(10,2) DEFAULT 0,
    [ACHTotalFees] bit DEFAULT 0,
    [GISUrl] varchar(255) COLLATE NOCASE,
    [RestrictPrintResults] bit DEFAULT 0,
    [LicensedForDocumentAlerts] bit DEFAULT 0,
    [LastDocAlert] datetime,
    [LastiDocSync] datetime,
    [LastHistoricalSync] datetime,
    [DocAlertExclusions] text COLLATE NOCASE,
    [OnlySendDocumentAlertsOnValidatedDocuments] bit DEFAULT 0
);
CREATE TABLE [CountyFields] (
    [ID] INTEGER PRIMARY KEY,
    [FieldID] int,
    [CountyID] int,
    [DisplayName] varchar(50) COLLATE NOCASE,
    [Visible] bit
);
CREATE TABLE [CountyGISAPIIntegration] (
    [IntegrationAPIID] numeric DEFAULT 0,
    [CountyID] int DEFAULT 0,
    [IPAddress] varchar(16) COLLATE NOCASE,
    [KeyName] varchar(50) COLLATE NOCASE,
    PRIMARY KEY ([IntegrationAPIID])
);
CREATE TABLE [CountyPasswordChangeLog] (
    [CountyPasswordChangeLogId] INTEGER PRIMARY KEY,
    [CountyID] int DEFAULT 0,
    [Username] varchar(50) COLLATE NOCASE,
    [EncryptedPassword] varchar(50) COLLATE NOCASE,
    [UpdatedOn] datetime DEFAULT CURRENT_TIMESTAMP,
    [Server] varchar(50) COLLATE NOCASE,
    [Database] varchar(50) COLLATE NOCASE
);
CREATE TABLE [DocumentAlertHistory] (
    [DocumentAlertHistoryId] INTEGER PRIMARY KEY,
    [UserId] int DEFAULT 0,
    [CountyID] int DEFAULT 0,
    [TriggerCondition] varchar(1500) COLLATE NOCASE,
    [AlertDate] datetime DEFAULT CURRENT_TIMESTAMP,
    [DocNumber] varchar(20) COLLATE NOCASE,
    [Department] varchar(30) COLLATE NOCASE,
    [Email] varchar(50) COLLATE NOCASE,
    [EmailSuccess] bit DEFAULT 0,
    [Message] text COLLATE NOCASE,
    [DocumentId] int DEFAULT 0,
    [UserDocumentAlertSettingId] bigint DEFAULT 0
);
CREATE TABLE [FAQ] (
    [ID] INTEGER PRIMARY KEY,
    [Question] varchar(512) COLLATE NOCASE,
    [Answer] varchar(2048) COLLATE NOCASE,
    [Sort] int
);
CREATE TABLE [Fields] (
    [ID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [InternalKey] varchar(30) COLLATE NOCASE
);
CREATE TABLE [GISAPIRequests] (
    [ID] INTEGER PRIMARY KEY,
    [CountyKey] varchar(32) COLLATE NOCASE,
    [IPAddress] varchar(15) COLLATE NOCASE,
    [EncryptedDocumentID] varchar(500) COLLATE NOCASE,
    [DocumentID] varchar(20) COLLATE NOCASE,
    [TimeStamp] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [History] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int,
    [DateTime] datetime,
    [Type] int,
    [ItemID] int,
    [CountyID] int
);
CREATE TABLE [LoginTracking] (
    [ID] INTEGER PRIMARY KEY,
    [UserId] int,
    [Username] varchar(50) COLLATE NOCASE,
    [IPAddress] varchar(25) COLLATE NOCASE,
    [CausedLock] bit DEFAULT 0,
    [ValidCredentials] bit DEFAULT 0,
    [WasLoggedIn] bit DEFAULT 0,
    [Timestamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [UnlockedByAdmin] bit DEFAULT 0,
    [UnlockTimestamp] datetime,
    [PasswordChangeLogID] bigint,
    [FailedDueToLock] bit DEFAULT 0,
    [UnlockedByUserName] varchar(50) COLLATE NOCASE
);
CREATE TABLE [Orders] (
    [ID] INTEGER PRIMARY KEY,
    [BatchNumber] varchar(15) COLLATE NOCASE,
    [PaidOn] datetime,
    [CardLast4] varchar(15) COLLATE NOCASE
);
CREATE TABLE [PasswordChangeLog] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int DEFAULT 0,
    [Timestamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [NewPassword] nchar(64) COLLATE NOCASE
);
CREATE TABLE [PasswordResetKeys] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int,
    [ResetKey] varchar(10) COLLATE NOCASE,
    [Expires] datetime
);
CREATE TABLE [PaymentSources] (
    [ID] INTEGER PRIMARY KEY,
    [AccountID] int DEFAULT 0,
    [Type] varchar(16) COLLATE NOCASE,
    [MaskedNumber] nchar(20) COLLATE NOCASE,
    [Expiration] varchar(10) COLLATE NOCASE,
    [Valid] bit,
    [Default] bit,
    [AuthNetPaymentProfileID] int,
    [LastVerified] datetime
);
CREATE TABLE [ProductPurchases] (
    [ID] INTEGER PRIMARY KEY,
    [SubscriptionID] int DEFAULT 0,
    [SubscriptionProductID] int,
    [PurchasingUserID] int DEFAULT 0,
    [PurchasedOn] datetime DEFAULT CURRENT_TIMESTAMP,
    [PaidOn] datetime,
    [Price] money,
    [ItemID] int,
    [ItemType] int,
    [ReversalDate] datetime,
    [BatchNumber] varchar(15) COLLATE NOCASE,
    [CardLast4] varchar(15) COLLATE NOCASE,
    [HistoricalIndex] bit DEFAULT 0,
    [IsPrintChargePerDocument] bit DEFAULT 0
);
CREATE TABLE [PurchaseHistory] (
    [ID] INTEGER PRIMARY KEY,
    [CountyID] int,
    [UserID] int,
    [PurchaseType] int,
    [Product] nvarchar(50) COLLATE NOCASE,
    [SubscriptionID] int,
    [DocID] int,
    [DocNumber] nvarchar(20) COLLATE NOCASE,
    [Instrument] nvarchar(70) COLLATE NOCASE,
    [PurchasedOn] datetime,
    [Price] money,
    [CountySharePercent] decimal(18,2),
    [CountyRevenue] money,
    [Fees] money,
    [IsSubscriber] bit,
    [ImageID] int,
    [Page] int,
    [CreatedDate] datetime,
    [BatchNumber] varchar(15) COLLATE NOCASE,
    [CardLast4] varchar(15) COLLATE NOCASE,
    [HistoricalIndex] bit DEFAULT 0,
    [AuthorieNetTransactionId] text COLLATE NOCASE,
    [Comment] text COLLATE NOCASE,
    [IsPrintChargePerDocument] bit DEFAULT 0
);
CREATE TABLE [SiteTerms] (
    [ID] INTEGER PRIMARY KEY,
    [Type] int,
    [CountyID] int,
    [Terms] text COLLATE NOCASE,
    [EffectiveDate] date
);
CREATE TABLE [States] (
    [StateID] int DEFAULT 0,
    [Abbreviation] varchar(2) COLLATE NOCASE,
    [Name] varchar(50) COLLATE NOCASE,
    [Active] bit DEFAULT 0,
    PRIMARY KEY ([StateID])
);
CREATE TABLE [SubscriptionDefinitions] (
    [ID] INTEGER PRIMARY KEY,
    [CountyID] int,
    [Name] nvarchar(64) COLLATE NOCASE,
    [Price] money,
    [Duration] int,
    [DurationCode] char(1) COLLATE NOCASE,
    [CountySharePercent] int,
    [IncludedViews] int,
    [IncludedPrints] int,
    [IsPrintChargePerDocument] bit DEFAULT 0,
    [Private] bit,
    [AllowPreview] bit,
    [AllowAutoRenew] bit,
    [AutoRenewByDefault] bit,
    [SubscriptionType] int,
    [ReportName] varchar(50) COLLATE NOCASE,
    [Sort] int,
    [AllowPrintFromPreview] bit,
    [WatermarkImages] bit,
    [ShowGISLink] bit DEFAULT 0
);
CREATE TABLE [SubscriptionProducts] (
    [ID] INTEGER PRIMARY KEY,
    [SubscriptionDefinitionID] int,
    [Type] int,
    [Price] money,
    [Name] text COLLATE NOCASE,
    [ReportName] text COLLATE NOCASE,
    [Sort] int
);
CREATE TABLE [Subscriptions] (
    [ID] INTEGER PRIMARY KEY,
    [AccountID] int DEFAULT 0,
    [CountyID] int DEFAULT 0,
    [SubscriptionDefinitionID] int,
    [PurchasedOn] datetime,
    [StartsOn] datetime,
    [ExpiresOn] datetime,
    [PaidOn] datetime,
    [PurchasedOnUTC] datetime,
    [StartsOnUTC] datetime,
    [ExpiresOnUTC] datetime,
    [Price] money,
    [AutoRenew] bit DEFAULT 0,
    [RemainingViews] int DEFAULT 0,
    [RemainingPrints] int DEFAULT 0,
    [AllowPreview] bit,
    [RenewalReminderSent] bit,
    [RenewalComplete] bit,
    [ReversalDate] datetime,
    [AllowPrintFromPreview] bit,
    [BatchNumber] varchar(15) COLLATE NOCASE,
    [CardLast4] varchar(15) COLLATE NOCASE
);
CREATE TABLE [SystemMessages] (
    [ID] INTEGER PRIMARY KEY,
    [Message] text COLLATE NOCASE,
    [StartDate] datetime DEFAULT CURRENT_TIMESTAMP,
    [ExpireDate] datetime DEFAULT CURRENT_TIMESTAMP,
    [Type] int DEFAULT 0
);
CREATE TABLE [UserDocumentAlertSettingFields] (
    [UserDocumentAlertSettingFieldId] INTEGER PRIMARY KEY,
    [UserDocumentAlertSettingId] bigint DEFAULT 0,
    [DocumentAlertFieldId] int DEFAULT 0,
    [DocumentAlertFieldValue] varchar(255) COLLATE NOCASE
);
CREATE TABLE [UserDocumentAlertSettings] (
    [UserDocumentAlertSettingId] INTEGER PRIMARY KEY,
    [UserId] int DEFAULT 0,
    [CountyId] int DEFAULT 0,
    [DateAdded] datetime DEFAULT CURRENT_TIMESTAMP,
    [DateRemoved] datetime
);
CREATE TABLE [UserRights] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int DEFAULT 0,
    [CountyID] int,
    [Admin] bit
);
CREATE TABLE [Users] (
    [ID] INTEGER PRIMARY KEY,
    [AccountID] int DEFAULT 0,
    [FirstName] text COLLATE NOCASE,
    [LastName] text COLLATE NOCASE,
    [Email] text COLLATE NOCASE,
    [Password] text COLLATE NOCASE,
    [AuthToken] text COLLATE NOCASE,
    [IsAdmin] bit DEFAULT 0,
    [SiteAdmin] bit
);
CREATE TABLE [UserTermsAgreements] (
    [ID] INTEGER PRIMARY KEY,
    [UserID] int,
    [SiteTermsID] int,
    [AgreedOn] datetime,
    [IPAddress] text COLLATE NOCASE
);

-- database: PriteVik
CREATE TABLE [BrateNoUserCredentialChangeLog] (
    [CredentialChangeLogId] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [EncryptedPassword] varchar(250) COLLATE NOCASE,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [CountyServerInfo] (
    [ID] INTEGER PRIMARY KEY,
    [CountyID] int DEFAULT 0,
    [SQLServerName] varchar(50) COLLATE NOCASE,
    [SQLServerVersion] varchar(350) COLLATE NOCASE,
    [OS] varchar(100) COLLATE NOCASE,
    [DPServerVersion] varchar(25) COLLATE NOCASE,
    [Memory] varchar(25) COLLATE NOCASE,
    [CPU] varchar(250) COLLATE NOCASE,
    [FreeDiskSpace] varchar(250) COLLATE NOCASE,
    [ServerName] varchar(50) COLLATE NOCASE,
    [ServerIP] varchar(15) COLLATE NOCASE,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [CountyWorkstationDetails] (
    [ID] INTEGER PRIMARY KEY,
    [CountyID] int DEFAULT 0,
    [WorkstationName] varchar(25) COLLATE NOCASE,
    [WindowsUser] varchar(25) COLLATE NOCASE,
    [OS] varchar(100) COLLATE NOCASE,
    [Memory] varchar(25) COLLATE NOCASE,
    [CPU] varchar(250) COLLATE NOCASE,
    [IsInternetConnected] bit DEFAULT 0,
    [DPVersion] varchar(15) COLLATE NOCASE,
    [FirstRunDateTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [ScreenResolution] varchar(250) COLLATE NOCASE,
    [CPUArchitechture] varchar(3) COLLATE NOCASE,
    [ComputerDescription] varchar(150) COLLATE NOCASE,
    [Domain] varchar(255) COLLATE NOCASE,
    [MaxDotNet] varchar(15) COLLATE NOCASE,
    [ShellVersion] varchar(15) COLLATE NOCASE
);
CREATE TABLE [CustomerProducts] (
    [ID] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [ProductID] int DEFAULT 0,
    [CurrentVersionID] int,
    [UpdatedBy] text COLLATE NOCASE,
    [ActualVersionID] int
);
CREATE TABLE [Customers] (
    [CustomerID] INTEGER PRIMARY KEY,
    [CustomerName] varchar(50) COLLATE NOCASE,
    [CustomerState] varchar(2) COLLATE NOCASE,
    [CustomerKey] varchar(10) COLLATE NOCASE,
    [HardwareKey] varchar(8) COLLATE NOCASE,
    [UpdatePath] varchar(512) COLLATE NOCASE,
    [FTPInstallFolder] varchar(50) COLLATE NOCASE,
    [LastKeyRequest] datetime,
    [LastNewsRequest] datetime,
    [iDocURL] text COLLATE NOCASE,
    [CustomerTypeID] int DEFAULT 0,
    [LastGetStatsQueriesRequest] datetime,
    [LastSetStatsRequest] datetime,
    [InstallDate] datetime,
    [Population] bigint,
    [LastUpdateCheck] datetime,
    [BratenoVersion] varchar(50) COLLATE NOCASE,
    [UpdateDate] datetime
);
CREATE TABLE [CustomerTypes] (
    [CustomerTypeID] INTEGER PRIMARY KEY,
    [Description] varchar(50) COLLATE NOCASE
);
CREATE TABLE [CustomerUpdateLogs] (
    [RecordID] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [FromVersion] text COLLATE NOCASE,
    [ToVersion] text COLLATE NOCASE,
    [UpdateResult] bit DEFAULT 0,
    [Details] text COLLATE NOCASE,
    [ErrorMessage] text COLLATE NOCASE,
    [Timestamp] datetime DEFAULT CURRENT_TIMESTAMP,
    [UpdatedBy] text COLLATE NOCASE
);
CREATE TABLE [DocumentAlertEmailHistory] (
    [DocumentAlertEmailHistoryID] INTEGER PRIMARY KEY,
    [CustomerKey] text COLLATE NOCASE,
    [NumberOfEmailsSent] int DEFAULT 0,
    [NumberOfAlertsSent] int DEFAULT 0,
    [StartTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [EndTime] datetime,
    [Success] bit DEFAULT 0,
    [Message] text COLLATE NOCASE
);
CREATE TABLE [EVendorCredentialsChangeLog] (
    [CredentialChangeLogId] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [EncryptedPassword] varchar(100) COLLATE NOCASE,
    [EVendorName] varchar(50) COLLATE NOCASE,
    [ChangedByUser] varchar(20) COLLATE NOCASE,
    [EVendorCode] varchar(10) COLLATE NOCASE,
    [EvendorUserName] varchar(100) COLLATE NOCASE,
    [DateStamp] datetime DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE [HistoricalIndexSyncHistory] (
    [HistoricalIndexSyncHistoryID] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [RecordsAdded] int DEFAULT 0,
    [RecordsUpdated] int DEFAULT 0,
    [RecordsDeleted] int DEFAULT 0,
    [ImagesAdded] int DEFAULT 0,
    [ImagesUpdated] int DEFAULT 0,
    [ImagesDeleted] int DEFAULT 0,
    [Errors] int DEFAULT 0,
    [StartTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [EndTime] datetime,
    [Completed] bit DEFAULT 0,
    [GeneralErrorMessage] text COLLATE NOCASE,
    [Manual] bit DEFAULT 0
);
CREATE TABLE [iDocProducts] (
    [iDocProductId] INTEGER PRIMARY KEY,
    [ProductDescription] varchar(250) COLLATE NOCASE
);
CREATE TABLE [iDocProductUtilization] (
    [RowID] INTEGER PRIMARY KEY,
    [CustomerID] int,
    [iDocProductId] int DEFAULT 0,
    [SourceID] int DEFAULT 0,
    [HasFeature] bit DEFAULT 0,
    [IDMCustomerKey] text COLLATE NOCASE
);
CREATE TABLE [iDocSyncDocumentHistory] (
    [iDocSyncDocumentHistoryID] INTEGER PRIMARY KEY,
    [CountyKey] text COLLATE NOCASE,
    [DocumentID] int DEFAULT 0,
    [DocumentNumber] text COLLATE NOCASE,
    [ActionType] int DEFAULT 0,
    [iDocSyncHistoryID] int DEFAULT 0
);
CREATE TABLE [iDocSyncHistory] (
    [iDocSyncHistoryID] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [DocsAdded] int DEFAULT 0,
    [DocsUpdated] int DEFAULT 0,
    [DocsDeleted] int DEFAULT 0,
    [ImagesAdded] int DEFAULT 0,
    [ImagesUpdated] int DEFAULT 0,
    [ImagesDeleted] int DEFAULT 0,
    [Errors] int DEFAULT 0,
    [StartTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [EndTime] datetime,
    [Completed] bit DEFAULT 0,
    [GeneralErrorMessage] text COLLATE NOCASE,
    [Manual] bit DEFAULT 0
);
CREATE TABLE [iDocSyncImageHistory] (
    [iDocSyncImageHistoryID] INTEGER PRIMARY KEY,
    [CountyKey] text COLLATE NOCASE,
    [DocumentID] int DEFAULT 0,
    [DocumentNumber] text COLLATE NOCASE,
    [ActionType] int DEFAULT 0,
    [FileName] text COLLATE NOCASE,
    [iDocSyncHistoryID] int DEFAULT 0
);
CREATE TABLE [IDocSyncNotificationEntities] (
    [Id] INTEGER PRIMARY KEY,
    [CustomerId] int DEFAULT 0,
    [Type] text COLLATE NOCASE,
    [RecordCount] int DEFAULT 0,
    [Message] text COLLATE NOCASE,
    [StartDateTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [EndDateTime] datetime,
    [Success] bit DEFAULT 0,
    [RanFromScheduler] bit
);
CREATE TABLE [MelriBexExportNotifications] (
    [ID] INTEGER PRIMARY KEY,
    [CustomerID] int DEFAULT 0,
    [Recipient] text COLLATE NOCASE,
    [RecordCount] int DEFAULT 0,
    [Message] text COLLATE NOCASE,
    [StartDateTime] datetime DEFAULT CURRENT_TIMESTAMP,
    [EndDateTime] datetime,
    [Success] bit DEFAULT 0,
    [RanFromScheduler] bit
);
CREATE TABLE [Options] (
    [OptionKey] varchar(25) COLLATE NOCASE,
    [OptionValue] varchar(250) COLLATE NOCASE,
    PRIMARY KEY ([OptionKey])
);
CREATE TABLE [Products] (
    [ProductID] INTEGER PRIMARY KEY,
    [Name] varchar(50) COLLATE NOCASE,
    [Description] varchar(1024) COLLATE NOCASE,
    [Key] varchar(100) COLLATE NOCASE
);
CREATE TABLE [ProductVersions] (
    [ID] INTEGER PRIMARY KEY,
    [ProductID] int DEFAULT 0,
    [Version] text COLLATE NOCASE,
    [VersionNumber] int,
    [Released] datetime,
    [PackagePath] text COLLATE NOCASE,
    [MinimumBratenoVersionID] int
);
