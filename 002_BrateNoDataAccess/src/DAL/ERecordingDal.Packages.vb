' Reads e-recording package data for ERecordingDal, opening a new BrateNoDataContext from
' _connectionString in each method and disposing it before the method returns. One method finds a
' package id by package number and vendor code, one builds the rejection record of a prior
' package, and one fetches a single temporary document field. They share only the connection
' string, so they can be called in any order.
Imports System.Data.Entity
Imports BrateNo.Common.ConfigResources
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports MoreLinq
Namespace DAL
    Partial Public Class ERecordingDal

        ''' <summary>
        ''' The inner join on EVendorID keeps only packages whose vendor has the given code. When
        ''' nothing matches, FirstOrDefault yields 0, the Integer default, so callers get 0 rather
        ''' than an error. With duplicate number and vendor pairs, one id is returned with no
        ''' ordering.
        ''' </summary>
        Public Function GetPackageId(packageNumber As String, vendorCode As String) As Integer
            Using context = New BrateNoDataContext(_connectionString)
                Dim query = (From epe In context.EPackageEntities
                            Join eve In context.EVendorEntities
                            On epe.EVendorID Equals eve.EVendorID
                            Where (epe.PackageNumber = packageNumber) AndAlso (eve.VendorCode = vendorCode)
                            Select epe.EPackageID).FirstOrDefault
                ' The id is already materialized as an Integer, so returning from inside Using is
                ' fine: the context is disposed after the value is read.
                Return query
            End Using
        End Function
        ''' <summary>
        ''' The prior package's rejection: its history entry with the Rejected status (ePackageStatus 4,
        ''' as GetRejectedByUser reads it). Returns Nothing when the package has no such entry.
        ''' </summary>
        Public Function GetPriorPackageListing(priorPackageNumber As String) As PriorPackage
            Dim priorPackageListing As PriorPackage = Nothing
            Using context = New BrateNoDataContext(_connectionString)
                ' There is no ordering, so when several Rejected history entries exist, which one
                ' supplies RejectedOn and Details is not defined.
                Dim findPackageNumberList = (From packages In context.EPackageEntities
                                             Join history In context.EPackageHistoryEntities
                                          On packages.EPackageID Equals history.ePackageID
                                             Where (history.StatusID = EPackageStatus.Rejected) AndAlso packages.PackageNumber = priorPackageNumber
                                             Select New PriorPackage With {
                                                .PackageNumber = packages.PackageNumber,
                                                .RejectedOn = history.DateTime,
                                                .Details = history.Details,
                                                .PriorPackageNumber = packages.PriorPackageNumber,
                                                .QDocumentRejections = (From rejects In context.EPackageRejectionEntities
                                                                       Where rejects.EPackageId = packages.EPackageID
                                                                       Select New DocumentRejection With {
                                                                         .DocumentSequence = If(rejects.DocumentSequence.HasValue, rejects.DocumentSequence.Value, 0),
                                                                         .RejectedReason = rejects.ERejectionText
                                                                        })}).FirstOrDefault
                ' QDocumentRejections holds every rejection row of the package. A null
                ' DocumentSequence becomes 0, so a document at sequence 0 and one without a
                ' sequence look the same.
                priorPackageListing = findPackageNumberList
            End Using

            Return priorPackageListing
        End Function
        Public Function GetTempERecordingDocumentField(ePackageId As Integer, sequence As Integer, field As ERecordingDocTempFieldTypes) As TemporaryERecordingDocumentFieldEntity
            Using context = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault returns Nothing when no row matches the package, sequence and
                ' field type, and throws if more than one row does. The triple is therefore
                ' expected to identify at most one row.
                Dim foundField = (From tempField In context.TemporaryERecordingDocumentFieldEntities
                            Where (tempField.EPackageId = ePackageId AndAlso tempField.SequenceNumber = sequence AndAlso tempField.ERecordingDocTempFieldID = field)
                            Select tempField
                           ).SingleOrDefault
                Return foundField
            End Using
        End Function

    End Class
End Namespace
