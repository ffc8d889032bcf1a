' Plain data holders for fee setup, document images, document parties and indexing records, passed
' between layers of the application. Only FeeStructure holds logic: its active and inactive counts
' are worked out from its FeeItems list each time they are read. Its constructor gives both of its
' lists empty starting values. DocumentsGridParty exposes its PartyInformation through the
' IProtectedParty interface.
Imports System.IO

Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO


    Public Class FeeInput
        Public Property Code As String
        Public Property CustomFieldId As Integer?
        Public Property FeeInputId As Integer
        Public Property InternalType As String
        Public Property LookupGroup As String
        Public Property MaxLength As Integer?
        Public Property Name As String
        Public Property PRIAName As String
        Public Property SortOrder As Integer?
        Public Property Type As String

    End Class


    Public Class FeeItem
        Public Property AccountId As Integer?
        Public Property AccountName As String
        Public Property FeeItemId As Integer
        Public Property FeeStructureId As Integer
        Public Property Formula As String
        Public Property IsActive As Boolean
        Public Property LabelCode As String
        Public Property Name As String
        Public Property SeparateLineItem As Boolean
        Public Property AccountGroupName As String
        Public Property IncludeInMortgageRegistrationReportTotals As Boolean

    End Class

    Public Class FeeStructure
        ''' <summary>
        ''' Recomputed on every read by filtering FeeItems, so it reflects items added or toggled
        ''' after construction. FeeItems must not be Nothing when this is read, or the LINQ call
        ''' throws.
        ''' </summary>
        Public ReadOnly Property ActiveFeeItemCount As Integer
            Get
                Return FeeItems.Where(Function(item) item.IsActive).Count()
            End Get
        End Property

        Public Property FeeItems As List(Of FeeItem)
        Public Property FeeStructureId As Integer
        ''' <summary>
        ''' Complements ActiveFeeItemCount. For items flagged True, False, True, the active count is
        ''' 2 and this one is 1, and the two always add up to FeeItems.Count.
        ''' </summary>
        Public ReadOnly Property InactiveFeeItemCount As Integer
            Get
                Return FeeItems.Where(Function(item) Not item.IsActive).Count()
            End Get
        End Property

        Public Property IsActive As Boolean
        Public Property RequirePagesInput As Boolean
        ''' <summary>
        ''' Starting both lists empty lets callers add items at once. It also lets the counts return
        ''' 0 instead of failing on a fresh instance.
        ''' </summary>
        Public Sub New()
            DepartmentInstruments = New List(Of DepartmentInstrument)
            FeeItems = New List(Of FeeItem)
        End Sub
        Public Property DepartmentInstruments As List(Of DepartmentInstrument)

        Public Property Name As String
    End Class

    Public Class ImageInfo
        Public Property DocumentId As Integer
        Public Property ImageId As Integer
        Public Property RelativePath As String
        Public Property Filename As String
        Public Property LastModified As Date?
        Public Property PageNumber As Integer?
    End Class

    Public Class DocumentIdNumberRecordDate
        Public Property DocumentID As Integer
        Public Property DocumentNumber As String
        Public Property RecordDate As Date?
    End Class

    Public Class DocumentsGridParty
        Implements IProtectedParty
        Public Property DocumentId As Integer
        Public Property PartyName As String
        Public Property PartyType As Integer
        Public Property SortOrder As Integer
        ''' <summary>
        ''' The Implements clause lets code that holds an IProtectedParty read and set this value
        ''' without knowing the concrete grid type.
        ''' </summary>
        Public Property PartyInformation As String Implements IProtectedParty.PartyInformation


    End Class

    Public Class Document
        Public Property DepartmentId As Integer

        Public Property DocumentId As Integer

    End Class

    Public Class DocumentImage
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property ImagePath As String
        Public Property IsPrivate As Boolean
        Public Property OriginalFileBytes As Long
        Public Property PageNumber As Integer
        ''' <summary>
        ''' Both image properties keep their content fully in memory alongside the rest of the
        ''' record, so large images stay loaded for as long as this object is referenced.
        ''' </summary>
        Public Property PDFImage As MemoryStream
        Public Property TiffImageStream As MemoryStream
        Public Property WatermarkCreated As Boolean
        Public Property LastModifiedDate As Date?
        Public Property FileName As String
        Public Property IsExtra As Boolean

    End Class

    Public Class DocumentIndexedBy
        Public Property DocumentId As Integer
        Public Property IndexedByUsername As String

    End Class

End Namespace
