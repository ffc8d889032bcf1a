' Plain parameter objects that bundle the inputs for individual operations: workstation details,
' adjustment voids, web recording payment and status updates, batch reversal previews,
' auto-booking, revenue summary footers, cropping and lien termination. They carry data only. The
' one exception is the revenue summary footer's constructor, which prepares its group totals list.
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Arguments
	Public Class UpdateWorkstationDetailsArgs
		Public Property CPU As String
		Public Property BrateNoVersion As String
		''' <summary>
		''' This flag is typed as String like the other workstation details, so it holds text rather
		''' than a Boolean; CustomerId is the only non-String property here.
		''' </summary>
		Public Property IsInternetConnected As String
		Public Property Memory As String
		Public Property OperatingSystem As String
		Public Property WindowsUser As String
		Public Property WorkstationName As String
		Public Property ScreenResolution As String
		Public Property CPUArchitechture As String
		Public Property ComputerDescription As String
		Public Property Domain As String
		Public Property MaxDotNetVersion As String
		Public Property ShellVersion As String
		Public Property CustomerId As Integer
	End Class
	Public Class VoidAdjustmentArgs
		Public Property ReceiptId As Integer
		''' <summary>
		''' Starts as Nothing until the caller assigns a list.
		''' </summary>
		Public Property TransactionIds As List(Of Integer)
		Public Property UserId As Integer
		Public Property VoidReason As String
		Public Property Workstation As String
	End Class
	''' <summary>
	''' This class and WebRecordingStatusUpdateArgs repeat the same five connection properties
	''' without a shared base, so a change to one set must also be made in the other.
	''' </summary>
	Public Class WebRecordingInitiatePaymentArgs
		Public Property AccessToken As String
		Public Property WebRecordingSubmissionBaseURL As String
		Public Property WebRecordingCustomerId As String
		Public Property TimesToRetryOnFail As Integer
		Public Property RecordingSystemIdentifier As String
		Public Property Amount As Decimal
	End Class

	Public Class WebRecordingStatusUpdateArgs
		Public Property AccessToken As String
		Public Property WebRecordingSubmissionBaseURL As String
		Public Property WebRecordingCustomerId As String
		Public Property TimesToRetryOnFail As Integer
		Public Property RecordingSystemIdentifier As String
		Public Property WebRecordingStatus As Integer
	End Class
	Public Class WebRecordingLocalStatusUpdateArgs
		Public Property PackageNumber As String
		''' <summary>
		''' Typed as the WebRecordingPackageStatus enum, while WebRecordingStatusUpdateArgs carries
		''' its status as a plain Integer.
		''' </summary>
		Public Property WebRecordingStatus As WebRecordingPackageStatus
	End Class

	Public Class WorkflowBatchAssignmentReversalPreviewArgs
		Public Property BatchId As Integer
		Public Property ReturnAll As Boolean
	End Class

	Public Class AutoBookArgs
		''' <summary>
		''' Nullable, so an unset instrument or flag differs from 0 or False; PageCount is not
		''' nullable and defaults to 0.
		''' </summary>
		Public Property InstrumentId As Integer?
		Public Property AutoBookEnabled As Boolean?
		Public Property PageCount As Integer
	End Class
	Public Class RevenueSummaryFooterSubreportArgs
		''' <summary>
		''' Only this constructor is excluded from coverage measurement.
		''' </summary>
		<ExcludeFromCodeCoverage>
		Public Sub New()
			' Starts the list empty so totals can be added without a null check, unless a caller
			' later sets it to Nothing.
			GroupTotals = New List(Of RevenueSummaryReportGroupTotal)
		End Sub

		Public Property AsOfDate As String
		''' <summary>
		''' Formulas and subtotal labels are five fixed numbered slots rather than collections, so a
		''' sixth needs a new property.
		''' </summary>
		Public Property Formula1 As String
		Public Property Formula2 As String
		Public Property Formula3 As String
		Public Property Formula4 As String
		Public Property Formula5 As String
		Public Property GroupTotals As List(Of RevenueSummaryReportGroupTotal)
		Public Property State As String
		Public Property SubtotalLabel1 As String
		Public Property SubtotalLabel2 As String
		Public Property SubtotalLabel3 As String
		Public Property SubtotalLabel4 As String
		Public Property SubtotalLabel5 As String
		Public Property ShowSubtotals As Boolean
		Public Property ShowCertification As Boolean
	End Class

	Public Class CropOptionArgs
		Public Property CropOption As CropOptions
		Public Property Landscape As Boolean
	End Class
	Public Class LienTerminationArguments
		''' <summary>
		''' Not initialized; this stays Nothing until assigned.
		''' </summary>
		Public Property Liens As List(Of LienTermination)
		Public Property TerminationDocumentId As Integer
		Public Property UserId As Integer
		Public Property Workstation As String
	End Class


End Namespace
