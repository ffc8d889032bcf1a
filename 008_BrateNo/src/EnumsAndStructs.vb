' Shared value types and enums used across the program: account kinds, receipt change fields, data
' server kinds, workflow task keys and document open sources, plus records for fees, log messages,
' legal descriptions, related documents, custom fields, parties, instruments and customers. The
' structures contain only public fields and have no behaviour. Assigning one copies all of its
' fields, so changing a copy leaves the original unchanged. A new instance has Nothing in every
' String field, zero in every number and False in every Boolean.
Namespace BrateNo

    ''' <summary>
    ''' Because these types are nested in a Module, code in the namespace can refer to them without
    ''' naming the module.
    ''' </summary>
    Public Module EnumsAndStructs


        ''' <summary>
        ''' Numbering starts at 1, so an unassigned AccountType variable holds 0, which matches no
        ''' named member.
        ''' </summary>
        Public Enum AccountType
            Cash = 1
            Credit = 2
            Debit = 3
        End Enum

        Public Enum RevenueAccountType
            Revenue = 1
            Receivable = 2
        End Enum

        ''' <summary>
        ''' Each member names one kind of receipt edit; the values start at 1, so 0 again means no
        ''' named change.
        ''' </summary>
        Public Enum ReceiptChangeField
            CustomerName = 1
            DateTime = 2
            ItemFees = 3
            PaymentAdded = 4
            PaymentRemoved = 5
            RefundAdded = 6
            RefundRemoved = 7
        End Enum

        Public Structure FeeItem
            Public FeeItemID As Integer
            Public FeeName As String
            Public Formula As String
            Public AccountID As Integer
            Public AccountName As String
            Public Active As Boolean
            Public LabelCode As String
        End Structure

        ''' <summary>
        ''' EventType comes from the enum in BrateNo.Common.Enums, not from this module.
        ''' </summary>
        Public Structure LoggingMessage
            Public Title As String
            Public Message As String
            Public EventType As BrateNo.Common.Enums.EventItemTypes
            Public ItemID As Integer
        End Structure

        Public Structure ClassInfo
            Public ClassID As Long
            Public ClassName As String
        End Structure

        ''' <summary>
        ''' Declared As Long, so converting a member to a number gives a Long rather than an
        ''' Integer.
        ''' </summary>
        Public Enum DataServer As Long
            MSSQL = 1
            Jet = 2
        End Enum

        ''' <summary>
        ''' A place is carried both as text (City, Subdivision) and as numeric IDs (CityID,
        ''' SubdivisionID), so code that changes one should keep the other in step.
        ''' </summary>
        Public Structure LegalInfo
            Public City As String
            Public Subdivision As String
            Public CityID As Integer
            Public SubdivisionID As Integer
            Public Lot As String
            Public Block As String
            Public Twp As String
            Public Rge As String
            Public Sec As String
            Public Abstract As String
            Public Survey As String
            Public Legal As String
            Public LegalCompare As Long
            Public Custom1 As String
            Public Custom2 As String
            Public Custom3 As String
            Public Notes As String
            Public Sort As Long
            Public Page As Integer
            Public LegalID As Integer
        End Structure

        Public Structure CityState
            Public City As String
            Public State As String
        End Structure

        ''' <summary>
        ''' Values are explicit up to Custom, and 6 is not used.
        ''' </summary>
        Public Enum WorkflowTaskKeys
            ''' <summary>No current workflow task.</summary>
            Unknown = 0
            Created = 1
            Scanned = 2
            Indexed = 3
            Validated = 4
            Returned = 5
            AutoIndexed = 7
            EaIntegration = 8
            Custom = 99
            ''' <summary>
            ''' With no value given, members continue from the previous one:
            ''' Ea_ExtractForAutoIndexing is 100, NotificationMessagesSent is 101 and Submitted is
            ''' 102. Adding a member above Custom therefore leaves these values unchanged, but
            ''' inserting one after Custom shifts them.
            ''' </summary>
            Ea_ExtractForAutoIndexing
            NotificationMessagesSent
            Submitted
        End Enum

        ''' <summary>
        ''' Grid is 0, so a DocOpenSource variable that was never assigned reads as Grid.
        ''' </summary>
        Public Enum DocOpenSource
            Grid = 0
            Search = 1
            IndexQueue = 2
            ScanQueue = 3
            ValidationQueue = 4
            ReturnQueue = 5
            OtherWorkflow = 6
        End Enum

        Public Structure RelatedDocInfo
            Public DocID As Long
            Public DocNumber As String
            Public InstrumentType As String
            Public Book As String
            Public Page As String
            Public VolCert As String
            Public PartialRelease As Boolean
            Public FullRelease As Boolean
            Public Released As Boolean
            Public Sort As Long
            Public PrimaryID As Integer
            Public OriginalRelease As Boolean
        End Structure

        Public Structure CustomField
            Public FieldID As Integer
            Public FieldName As String
            Public FieldType As String
            Public MaxLength As Integer
            Public ListValues As String
            Public SortOrder As Integer
        End Structure

        Public Structure PartyDetails
            Public PartyName As String
            Public Address1 As String
            Public Address2 As String
            Public City As String
            Public State As String
            Public Zip As String
        End Structure

        ''' <summary>
        ''' The HasChanged and UseAuto flags sit beside the instrument data, so each copy of an
        ''' InstrumentInfo keeps its own flags.
        ''' </summary>
        Public Structure InstrumentInfo
            Public Instrument As String
            Public Book As String
            Public Page As String
            Public VolCert As String
            Public InstrumentID As Long
            Public BookID As String
            Public Primary As Boolean
            Public UseAuto As Boolean
            Public HasChanged As Boolean
            Public CanRelease As Boolean
        End Structure

        ''' <summary>
        ''' CustomerID is a String, unlike the numeric IDs in the other structures.
        ''' </summary>
        Public Structure CustomerInfo
            Public CustomerID As String
            Public Name As String
            Public Address1 As String
            Public Address2 As String
            Public City As String
            Public State As String
            Public Zip As String
            Public Email As String
            Public DefaultEmail As Boolean

        End Structure

    End Module

End Namespace
