' Runs read-only checks and one update against the e-recording tables. Each method opens its own
' BrateNoDataContext from _connectionString and disposes it before returning, so no tracked
' entities carry over between calls. Most methods answer yes-or-no questions with Any, which lets
' the query stop at the first matching row. MarkUsingRedesign is the only member that writes.
Imports BrateNo.Common.Entities
Imports System.Data.Entity
Imports BrateNo.Common

Namespace DAL

Partial Public Class ERecordingDal

    Public Function GetUserAddedPagesForDocument(ByVal packageNumber As String, ByVal documentSequence As Integer _
                                                 , ByVal imageType As Common.Enums.eRecordingImageTypes, ByVal eVendorID As Integer) As String
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Images are tied to their package through EPackageId, and the enum is compared by its
            ' integer value. SingleOrDefault returns Nothing when no image matches and throws when
            ' more than one does, so package, vendor, sequence and type together must identify at
            ' most one image.
            Return (From epie In context.EPackageImageEntities
                    Join ep In context.EPackageEntities On epie.EPackageId Equals ep.EPackageID
                    Where ep.PackageNumber = packageNumber And ep.EVendorID = eVendorID And epie.DocumentSequence = documentSequence _
                        And epie.ImageType = CInt(imageType)
                    Select epie.UserAddedPages).SingleOrDefault
        End Using
    End Function

    Public Function IsERejectionReasonUsedOnEPackage(ByVal reasonId As Integer) As Boolean
        Using context As New Data.BrateNoDataContext(_connectionString)
            Return (From epre In context.EPackageRejectionEntities Where epre.ERejectionReasonId = reasonId Select epre.Id).Any()
        End Using
    End Function

    Public Function IsRejectionReasonSortUsed(ByVal sortOrder As Integer, ByVal reasonIdToIgnore As Integer) As Boolean
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Rows with no SortOrder never count as a clash. The reasonIdToIgnore row is left out
            ' so a reason can keep its own sort order: with sortOrder 3 and reasonIdToIgnore 7,
            ' reason 7 at 3 gives False, but reason 9 at 3 gives True.
            Return (From err In context.ERejectionReasonEntities Where err.SortOrder.HasValue AndAlso err.SortOrder.Value = sortOrder AndAlso _
                        err.ERejectionReasonId <> reasonIdToIgnore Select err.ERejectionReasonId).Any()
        End Using
    End Function

    Public Function IsPackageNumberUsed(ByVal packageNumber As String) As Boolean
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Matches on PackageNumber alone, across all vendors, unlike the vendor-scoped image
            ' lookup above.
            Return (From epe In context.EPackageEntities
                    Where epe.PackageNumber = packageNumber
                    Select epe.EPackageID).Any()
        End Using
    End Function

    Public Function IsEVendorCodeValid(ByVal vendorCode As String) As Boolean
        Using context As New Data.BrateNoDataContext(_connectionString)
            Return (From eve In context.EVendorEntities
                    Where eve.VendorCode = vendorCode
                    Select eve.EVendorID).Any()
        End Using
    End Function

    Public Function IsVendorUsedInAnyPackages(eVendorID As Integer) As Boolean
        Using context As New Data.BrateNoDataContext(_connectionString)
            Return (From epe In context.EPackageEntities
                    Where epe.EVendorID = eVendorID
                    Select epe.EPackageID).Any
        End Using
    End Function

<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1704:IdentifiersShouldBeSpelledCorrectly", _
            MessageId:="Epe")> _
    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.Automatic)>
    Public Sub MarkUsingRedesign(ByVal ePackageId As Integer, ByVal useRedesign As Boolean)
        Using context As New Data.BrateNoDataContext(_connectionString)
            Dim epe As EPackageEntity = (From epe1 In context.EPackageEntities Where epe1.EPackageID = ePackageId Select epe1).SingleOrDefault
            ' An unknown package ID is ignored: nothing is saved and no error is raised.
            If epe IsNot Nothing Then
                epe.IsUsingRedesign = useRedesign
                context.SaveChanges()
            End If
        End Using
    End Sub
End Class

End Namespace
