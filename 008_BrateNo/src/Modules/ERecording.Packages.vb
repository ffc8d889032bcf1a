' The eRecording module's packages as the package screens (the WPF views) read them: a stored
' package with its vendor, submitter and dates, the packages of a queue, the stamps a package
' names, and its documents' action items.
Imports ERecordingModule.TypeDefinition

Namespace ERecordingModule

    Partial Public Interface IRequestPackage
        ''' <summary>When the package was received (ePackage.DateTimeReceived).</summary>
        ReadOnly Property DateTimeOf As Date?
        ReadOnly Property SubmitterName As String
        ''' <summary>The vendor that sent the package.</summary>
        ReadOnly Property SubmittingParty As Domain.PackageParty
        ReadOnly Property DocumentCount As Integer?
        ''' <summary>True for a package sent again after a rejection (it names its prior package).</summary>
        ReadOnly Property HasPriorRejection As Boolean
        ''' <summary>When the package entered its queue: its last history entry, else its receipt.</summary>
        ReadOnly Property QueueDateTime As Date?
    End Interface

    Partial Public Interface IERecordDocument
        Property PublicTrustTaxAmount As Decimal?
        ''' <summary>The checks the queue asks of the document.</summary>
        ReadOnly Property ActionItems As List(Of IActionItem)
    End Interface

    ''' <summary>A check of the queue's action items on one document; Nothing until checked.</summary>
    Public Interface IActionItem
        Property IsValidated As Boolean?
    End Interface

    ''' <summary>A package as it is stored (ePackage).</summary>
    Public Class RequestPackage
        Implements IRequestPackage

        Public Property ePackageId As Integer Implements IRequestPackage.ePackageId
        Public Property PackageNumber As String Implements IRequestPackage.PackageNumber
        Public Property CurrentQueueId As Integer Implements IRequestPackage.CurrentQueueId
        Public Property Status As PackageStatus Implements IRequestPackage.Status
        Public Property DateTimeOf As Date? Implements IRequestPackage.DateTimeOf
        Public Property SubmitterName As String Implements IRequestPackage.SubmitterName
        Public Property SubmittingParty As New Domain.PackageParty Implements IRequestPackage.SubmittingParty
        Public Property DocumentCount As Integer? Implements IRequestPackage.DocumentCount
        Public Property HasPriorRejection As Boolean Implements IRequestPackage.HasPriorRejection
        Public Property QueueDateTime As Date? Implements IRequestPackage.QueueDateTime
    End Class

    Public Module PackageStatusExtensions

        ''' <summary>The status's description (its Description attribute), else its name.</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function Description(ByVal status As PackageStatus) As String
            Dim field = GetType(PackageStatus).GetField(status.ToString())
            Dim attribute = If(field Is Nothing, Nothing, CType(System.Attribute.GetCustomAttribute(field, GetType(System.ComponentModel.DescriptionAttribute)), System.ComponentModel.DescriptionAttribute))
            Return If(attribute Is Nothing, status.ToString(), attribute.Description)
        End Function

    End Module

    Partial Public NotInheritable Class Repository

        Partial Public NotInheritable Class Packages

            ''' <summary>The stored package; Nothing when there is none of that id.</summary>
            Public Shared Function RetrievePackageFromStorage(ByVal ePackageId As Integer) As IRequestPackage
                Return GetPackages(Function(p) p.ePackageID = ePackageId).FirstOrDefault()
            End Function

            ''' <summary>The packages of the filter's queue (all queues without one) in its status, oldest first.</summary>
            Public Shared Function GetPackagesForQueue(ByVal filter As Domain.PackageFilter) As List(Of IRequestPackage)
                Dim status = CInt(filter.Status)
                If filter.QueueId.HasValue Then
                    Return GetPackages(Function(p) p.StatusID = status AndAlso p.WorkflowTaskID = filter.QueueId.Value)
                End If
                Return GetPackages(Function(p) p.StatusID = status)
            End Function

            Private Shared Function GetPackages(ByVal condition As System.Linq.Expressions.Expression(Of Func(Of BrateNo.ePackage, Boolean))) As List(Of IRequestPackage)
                Using dc As New BrateNo.ServerDataDC
                    Dim result As New List(Of IRequestPackage)
                    For Each p In dc.ePackages.Where(condition).OrderBy(Function(x) x.DateTimeReceived).ToList()
                        Dim id = p.ePackageID
                        Dim vendor = dc.eVendors.Where(Function(v) v.eVendorID = p.eVendorID).FirstOrDefault()
                        Dim lastEntry = dc.ePackageHistories.Where(Function(h) h.ePackageID = id).OrderByDescending(Function(h) h.DateTime).FirstOrDefault()
                        result.Add(New RequestPackage With {
                            .ePackageId = id, .PackageNumber = p.PackageNumber, .CurrentQueueId = If(p.WorkflowTaskID, 0),
                            .Status = CType(If(p.StatusID, 0), PackageStatus), .DateTimeOf = p.DateTimeReceived,
                            .SubmitterName = p.SubmitterName, .DocumentCount = p.DocumentCount,
                            .SubmittingParty = New Domain.PackageParty With {.UnparsedName = If(vendor Is Nothing, Nothing, vendor.VendorName)},
                            .HasPriorRejection = Not String.IsNullOrEmpty(p.PriorPackageNumber),
                            .QueueDateTime = If(lastEntry Is Nothing, p.DateTimeReceived, lastEntry.DateTime)})
                    Next
                    Return result
                End Using
            End Function

        End Class

    End Class

End Namespace

Namespace ERecordingModule.Domain

    ''' <summary>A party of a package, by its name as given.</summary>
    Public Class PackageParty
        Public Property UnparsedName As String
    End Class

    ''' <summary>Which packages a queue list shows: those of one queue (all queues without one) in one status.</summary>
    Public Class PackageFilter
        Public Property QueueId As Integer?
        Public Property Status As PackageStatus = PackageStatus.Received
    End Class

    ''' <summary>The filter the eRecording queue list is loaded with.</summary>
    Public NotInheritable Class ERecordingPackages
        Public Shared Property Filter As New PackageFilter
    End Class

    ''' <summary>
    ''' A stamp that relates a page to an earlier document of its package (its number, record date,
    ''' book or page): the stamp type, the document's sequence in the package and the package's
    ''' lowest sequence, where it sits (inches) and its size (pixels).
    ''' </summary>
    Public Class RelatedStamp
        Public Property StampType As String
        Public Property DocumentSequence As Integer
        Public Property LowestSequence As Integer
        Public Property TempText As String
        Public Property Top As Double
        Public Property Left As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property IsUserAdded As Boolean
    End Class

End Namespace
