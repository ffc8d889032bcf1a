' Runs read-only lookups over the e-recording tables for vendors, packages, package documents and
' rejections. Each call opens its own BrateNoDataContext from _connectionString and disposes it
' when its Using block ends. The methods share no state beyond that connection string, so they can
' be called in any order.
Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class ERecordingDal

        ''' <summary>
        ''' Returns True when any other vendor already has this username. Passing the vendor's own
        ''' ID excludes that vendor, so keeping an unchanged name on edit is not a clash. Any()
        ''' stops at the first match.
        ''' </summary>
        Public Function DoesEVendorUsernameExist(username As String, vendorIdToIgnore As Integer) As Boolean
            Using ctx = New BrateNoDataContext(_connectionString)
                Return (From ve In ctx.EVendorEntities
                    Where ve.Username = username AndAlso ve.EVendorID <> vendorIdToIgnore
                    Select ve.EVendorID).Any()
            End Using
        End Function

        ''' <summary>
        ''' SingleOrDefault returns 0 when no package has this number for this vendor, and throws if
        ''' more than one does.
        ''' </summary>
        Public Function GetEPackageIDFromNumberAndVendor(ePackageNumber As String, eVendorID As Integer) As Long
            Using ctx = New BrateNoDataContext(_connectionString)
                Return (From ePackage In ctx.EPackageEntities
                    Where ePackage.PackageNumber = ePackageNumber AndAlso ePackage.EVendorID = eVendorID
                    Select ePackage.EPackageID).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Gives 0 when no document sits at this package and sequence, and throws if the pair is
        ''' not unique.
        ''' </summary>
        Public Function GetDocumentId(packageId As Integer, sequence As Integer) As Integer
            Using ctx = New BrateNoDataContext(_connectionString)
                Return (From epde In ctx.EPackageDocumentEntities
                    Where epde.EPackageID = packageId AndAlso epde.DocumentSequence = sequence
                    Select epde.DocumentID).SingleOrDefault()
            End Using
        End Function

        Public Function GetERejectionReasons(criteria As ERejectionReasonCriteria) As List(Of ERejectionReason)
            Using ctx = New BrateNoDataContext(_connectionString)
                Dim query = From re In ctx.ERejectionReasonEntities
                    Order By re.SortOrder
                    Select New ERejectionReason With
                    {
                        .Active = re.Active.HasValue AndAlso re.Active.Value OrElse Not re.Active.HasValue,
                        .Reason = re.Reason,
                        .SortOrder = re.SortOrder,
                        .ERejectionReasonId = re.ERejectionReasonId
                    }

                ' Filtering on the projected flag keeps reasons whose Active is null.
                If criteria.IncludeInactive = False Then
                    query = query.Where(Function(result) result.Active)
                End If

                ' Sorting is applied again after the optional filter, so the list comes back in
                ' SortOrder.
                Return query.OrderBy(Function(result) result.SortOrder).ToList
            End Using
        End Function

        Public Function GetERejectionsForDocument(ePackageId As Integer, documentSequence As Integer?) As List(Of ERecordingDocumentRejectionReason)
            Dim eRejectionsForDocument = New List(Of ERecordingDocumentRejectionReason)()

            Using ctx = New BrateNoDataContext(_connectionString)

                Dim query = From er In ctx.EPackageRejectionEntities
                    Where er.EPackageId = ePackageId AndAlso er.DocumentSequence = documentSequence
                    Select er

                ' ToList runs inside the Using block, so the query executes before the context is
                ' disposed.
                eRejectionsForDocument = (From er In query
                    Select New ERecordingDocumentRejectionReason With
                    {
                        .Id = er.Id,
                        .DocumentSequence = er.DocumentSequence,
                        .EPackageId = er.EPackageId,
                        .ERejectionReasonId = er.ERejectionReasonId,
                        .ERejectionText = er.ERejectionText
                    }).ToList()

            End Using

            Return eRejectionsForDocument
        End Function
    End Class
End Namespace
