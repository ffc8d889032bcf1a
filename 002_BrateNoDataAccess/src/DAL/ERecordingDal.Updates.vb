' Writes e-recording data through Entity Framework: it removes package images and annotations,
' upserts temporary document field values, updates rejection reasons, vendors and package status,
' and inserts package history rows. Each method opens and disposes its own BrateNoDataContext
' built from _connectionString, so no context or tracked entity is shared between calls, and each
' call's changes reach the database before it returns. The update methods find the row by key with
' SingleOrDefault and do nothing when no row matches.
Imports BrateNo.Common.POCO
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class ERecordingDal

#Region " Private Variables "
#End Region

#Region " Methods "

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirdPartyApi)>
        Public Sub RemovePackageImages(ePackageNumber As String, ignoreNewPackages As Boolean)
            Using db = New BrateNoDataContext(_connectionString)

                ' Joins images to their package so the filter can use the package number and
                ' status; the query is deferred and runs only at ToList.
                Dim lstImages = (From epie In db.EPackageImageEntities
                                Join epe In db.EPackageEntities
                                On epie.EPackageId Equals epe.EPackageID
                                Where epe.PackageNumber = ePackageNumber
                                Select Image = epie, Status = epe.StatusID)

                If ignoreNewPackages Then
                    ' Narrows the still-untranslated query, so the status filter also runs in SQL;
                    ' it skips images whose package status equals 1.
                    lstImages = lstImages.Where(Function(item) item.Status <> 1)
                End If

                ' Loads the image entities into this context; RemoveRange can only mark tracked
                ' entities as deleted. For example, three matching images give three DELETEs at
                ' SaveChanges, and zero matches save nothing.
                Dim list = lstImages.Select(Function(item) item.Image).ToList()

                db.EPackageImageEntities.RemoveRange(list)
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodNotUsed)>
        Public Sub SaveTemporaryERecordingDocumentField(temporaryERecordingDocumentFieldEntity As TemporaryERecordingDocumentFieldEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault throws if more than one row shares this EPackageId and
                ' SequenceNumber, so that pair is treated as a unique key.
                Dim foundField = (From field In db.TemporaryERecordingDocumentFieldEntities
                                  Where field.EPackageId = temporaryERecordingDocumentFieldEntity.EPackageId And
                                  field.SequenceNumber = temporaryERecordingDocumentFieldEntity.SequenceNumber
                                  Select field).SingleOrDefault()

                ' Acts as an upsert: an existing row gets only its FieldValue replaced, and a
                ' missing one is inserted whole.
                If foundField IsNot Nothing Then
                    foundField.FieldValue = temporaryERecordingDocumentFieldEntity.FieldValue
                    db.SaveChanges()
                Else
                    ' Adds the caller's own entity instance, so after SaveChanges any
                    ' store-generated values are set on that object.
                    db.TemporaryERecordingDocumentFieldEntities.Add(temporaryERecordingDocumentFieldEntity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodNotUsed)>
        Public Sub UpdateERejectionReason(reason As ERejectionReason)
            Using db = New BrateNoDataContext(_connectionString)
                Dim foundReason = (From err In db.ERejectionReasonEntities
                                   Where err.ERejectionReasonId = reason.ERejectionReasonId
                                   Select err).SingleOrDefault()

                ' An unknown ERejectionReasonId is ignored silently rather than raising an error.
                If foundReason IsNot Nothing Then
                    foundReason.SortOrder = reason.SortOrder
                    foundReason.Active = reason.Active
                    foundReason.Reason = reason.Reason

                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodNotUsed)>
        Public Sub UpdateEVendor(vendor As EVendor)
            Using db = New BrateNoDataContext(_connectionString)
                Dim foundVendor = (From eVendorEntity In db.EVendorEntities
                          Where eVendorEntity.EVendorID = vendor.EVendorID
                          Select eVendorEntity).SingleOrDefault()

                ' Copies every editable vendor column, so the incoming object must carry all of
                ' them, including Password; a missing ID is ignored.
                If foundVendor IsNot Nothing Then
                    foundVendor.CustomerID = vendor.CustomerID
                    foundVendor.Password = vendor.Password
                    foundVendor.PaymentType = vendor.PaymentType
                    foundVendor.Username = vendor.Username
                    foundVendor.VendorCode = vendor.VendorCode
                    foundVendor.VendorName = vendor.VendorName
                    foundVendor.IsG2GVendor = vendor.IsG2GVendor
                    foundVendor.IsWebRecordingVendor = vendor.IsWebRecordingVendor

                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThirdPartyApi)>
        Public Sub UpdatePackageStatus(ePackageID As Integer, statusId As Integer)
            Using db = New BrateNoDataContext(_connectionString)
                Dim pack = (From epe In db.EPackageEntities
                            Where epe.EPackageID = ePackageID
                            Select epe).SingleOrDefault()

                ' Only StatusID changes; an unknown package id leaves the database untouched.
                If pack IsNot Nothing Then
                    pack.StatusID = statusId
                    db.SaveChanges()
                End If
            End Using
        End Sub

        Public Sub PostEPackageHistoryEntity(ePackageHistoryEntity As EPackageHistoryEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' Always inserts a new history row, with no check for an existing one.
                db.EPackageHistoryEntities.Add(ePackageHistoryEntity)
                db.SaveChanges()
            End Using
        End Sub

        Public Sub RemoveEPackageAnnotationRecordsForPackage(ePackageId As Integer)
            Using db = New BrateNoDataContext(_connectionString)
                ' Deletes all annotations for the package in one SQL statement without loading
                ' them. The {0} placeholder is sent as a parameter, and the affected-row count is
                ' discarded.
                db.Database.ExecuteSqlCommand("DELETE FROM ePackageAnnotations WHERE ePackageId = {0}", ePackageId)
            End Using
        End Sub

        Public Sub RemoveEPackageAnnotationRecord(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean)
            Using db = New BrateNoDataContext(_connectionString)
                ' The four values together must identify at most one annotation, or
                ' SingleOrDefault throws; a page with no annotation is simply skipped.
                Dim epae = (From ae In db.EPackageAnnotationEntities
                           Where ae.EPackageId = ePackageId AndAlso
                               ae.DocumentSequence = documentSequence AndAlso
                               ae.PageNumber = pageNumber AndAlso
                               ae.IsHelperDocument = isHelper
                           Select ae).SingleOrDefault()

                If epae IsNot Nothing Then
                    db.EPackageAnnotationEntities.Remove(epae)
                    db.SaveChanges()
                End If
            End Using
        End Sub
#End Region

    End Class
End Namespace
