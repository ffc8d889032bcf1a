' Holds plain report data with no validation or behavior beyond two computed display properties.
' RevenueSummaryReportItem describes one receipt or transaction row for revenue summaries. The
' InitializationInfo classes carry flags and label text that a report or subreport reads to set
' its layout. FeeAndReceptionReportInitializationInfo nests the legals subreport settings, so one
' object can configure both the report and its subreport. Unset members keep their type defaults:
' False, 0, or Nothing.
Namespace BrateNo.Common.Reports.POCO
    Public Class RevenueSummaryReportItem
        Public Property AccountGroupId As Integer
        Public Property CustomerName As String
        ''' <summary>
        ''' Caps the display name at 30 characters. A 35-character name becomes its first 27
        ''' characters plus "...", which is exactly 30, while a name of 30 or fewer characters is
        ''' returned whole.
        ''' </summary>
        Public ReadOnly Property CustomerNameTruncated() As String
            Get
                Dim truncatedName = If(CustomerName, String.Empty)

                ' A null CustomerName is shown as an empty name.
                If truncatedName.Length > 30 Then
                    ' Using CustomerName directly here cannot fail on Nothing, because a length
                    ' over 30 means the coalesced value was not the empty string.
                    truncatedName = String.Format("{0}...", CustomerName.Substring(0, 27))
                End If

                Return truncatedName
            End Get
        End Property
        Public Property DepartmentId As Integer?
        ''' <summary>
        ''' "MMM" gives the month abbreviation of the current culture, so the same receipt can
        ''' display differently on machines with different regional settings.
        ''' </summary>
        Public ReadOnly Property MonthAndYearDisplay() As String
            Get
                Return ReceiptDateTime.ToString("MMM yyyy")
            End Get
        End Property
        Public Property PaymentType As String
        Public Property ReceiptNumber As String
        Public Property ReceiptDateTime As DateTime
        Public Property ReceiptTotal As Decimal
        ''' <summary>
        ''' ReceiptDay, ReceiptMonth, ReceiptYear and ReceiptYearAndMonth are stored separately from
        ''' ReceiptDateTime. Nothing in this class derives them from it or keeps them in agreement.
        ''' </summary>
        Public Property ReceiptDay As Date
        Public Property ReceiptMonth As Integer
        Public Property ReceiptYear As Integer
        Public Property ReceiptYearAndMonth As String
        Public Property TransactionId As Integer
        Public Property Voided As Boolean
        Public Property ReceiptType As String
        Public Property TransactionVoided As Boolean
        ''' <summary>
        ''' This list is not created by the class and stays Nothing until it is assigned.
        ''' </summary>
        Public Property InstrumentGroupIds As List(Of Integer)
        Public Property NumberOfPages As Integer
        Public Property NumberOfInstruments As Integer

        Public Property DocumentId As Nullable(Of Integer)

    End Class

End Namespace

Namespace BrateNo.Common.Reports.InitializationInfo
    Public Class AdjustmentSubreportInitializationInfo

        Public Property UseLongTimeFormat As Boolean

    End Class

    Public Class TractIndexReportInitializationInfo

        Public Property ShowVolCert As Boolean
        Public Property VolCertLabelText As String

    End Class


    Public Class UserPrintsReportCriteriaFormInitializationInfo

        ''' <summary>
        ''' These are public fields rather than properties, and UserFilters is Nothing until a list
        ''' is assigned.
        ''' </summary>
        Public FormState As String
        Public UserFilters As List(Of BrateNo.Common.POCO.Lookups.StandardComboBoxItem)

    End Class

    ''' <summary> 
    ''' Represents the initialization information passed to a fee and reception legal
    ''' subreports to control its formatting and behavior via dependency injection
    ''' </summary>
    Public Class FeeAndReceptionLegalsSubreportInitializationInfo

        Public Property CustomLabel1 As String
        Public Property CustomLabel2 As String
        Public Property CustomLabel3 As String
        Public Property LegalSubdivisionOnly As Boolean
        Public Property ShowCustomLabel1 As Boolean
        Public Property ShowCustomLabel2 As Boolean
        Public Property ShowCustomLabel3 As Boolean
        Public Property UseSectionTownshipRange As Boolean

    End Class

    Public Class FeeAndReceptionRelatedInformationSubreportInitializationInfo
        Public Property BookLabel As String
        Public Property PageLabel As String
    End Class

    ''' <summary> Represents the initialization information passed to a fee and reception report via dependency injection </summary>
    Public Class FeeAndReceptionReportInitializationInfo

        Public Property AssessorLabel As String
        Public Property BookLabel As String
        Public Property CriteriaString As String
        Public Property CountyName As String
        Public Property Disclaimer As String
        Public Property DoShading As Boolean
        Public Property InstrumentSummary As Boolean
        ''' <summary>
        ''' The nested settings object is not created automatically, so this property is Nothing
        ''' until a caller assigns one.
        ''' </summary>
        Public Property LegalsSubreportInitializationInfo As FeeAndReceptionLegalsSubreportInitializationInfo
        Public Property PageLabel As String
        Public Property ReceiptSummary As Boolean
        Public Property ShowAccountBreakdown As Boolean
        Public Property ShowAddresses As Boolean
        Public Property ShowAllParties As Boolean
        Public Property ShowAssessorInfo As Boolean
        Public Property ShowClasses As Boolean
        Public Property ShowCollateralInfo As Boolean
        Public Property ShowConsideration As Boolean
        Public Property ShowDisclaimer As Boolean
        Public Property ShowExtendedFields As Boolean
        Public Property ShowFullReturnTo As Boolean
        Public Property ShowLegals As Boolean
        Public Property ShowNotes As Boolean
        Public Property ShowRelatedDocuments As Boolean
        Public Property ShowReturnDate As Boolean
        Public Property ShowVolumeCert As Boolean
        Public Property UseLongTimeFormat As Boolean
        Public Property UseMetesAndBounds As Boolean
        Public Property IsSummaryReport As Boolean


    End Class

End Namespace
