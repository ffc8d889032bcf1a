' Stores and queries electronic recording data (package rejections, rejection reasons, vendors and
' page annotations) through BrateNoDataContext. Every method opens its own context from the stored
' connection string, does one unit of work and disposes the context, so calls share no state
' beyond that string. The reason and vendor adders copy the incoming object into a new entity and
' write the generated key back onto the caller's object. Annotations are upserted by a composite
' key, and the deletes do nothing when the row is absent. The two existence checks serve
' uniqueness validation while skipping the record being edited.
Imports System.Data.SqlClient
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports Entity = BrateNo.Common.Entities

Namespace DAL
    Partial Public Class ERecordingDal
        Private Const ACTIVE_STATUS_ID As Integer = 1
        ''' <summary>
        ''' Set once by a constructor and never changed; each method builds a fresh context from it.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Takes the connection string from the application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage()>
        Public Sub New(connectionString As String)
            ' The string is not checked here, so a bad value only fails when a method first opens
            ' a context.
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Performance)>
        Public Sub AddEPackageRejection(ePackageRejection As EPackageRejectionEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' The caller's entity is attached as given and saved at once.
                db.EPackageRejectionEntities.Add(ePackageRejection)
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Implicit)>
        Public Sub AddERejectionReason(reason As ERejectionReason)
            Using db = New BrateNoDataContext(_connectionString)
                Dim newEntity = New Entity.ERejectionReasonEntity
                newEntity.SortOrder = reason.SortOrder
                newEntity.Active = reason.Active
                newEntity.Reason = reason.Reason
                db.ERejectionReasonEntities.Add(newEntity)
                db.SaveChanges()
                ' Read only after SaveChanges, because the database-generated key is filled in on
                ' the entity by the insert; copying it back lets the caller use the new id.
                reason.ERejectionReasonId = newEntity.ERejectionReasonId
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Implicit)>
        Public Sub AddEVendor(vendor As EVendor)
            Using db = New BrateNoDataContext(_connectionString)
                Dim newEntity = New Entity.EVendorEntity
                newEntity.CustomerID = vendor.CustomerID
                newEntity.Password = vendor.Password
                newEntity.PaymentType = vendor.PaymentType
                newEntity.Username = vendor.Username
                newEntity.VendorCode = vendor.VendorCode
                newEntity.VendorName = vendor.VendorName
                newEntity.IsG2GVendor = vendor.IsG2GVendor
                newEntity.IsWebRecordingVendor = vendor.IsWebRecordingVendor
                db.EVendorEntities.Add(newEntity)
                db.SaveChanges()
                ' As with reasons, the generated vendor id exists only after the save and is
                ' copied back onto the caller's vendor.
                vendor.EVendorID = newEntity.EVendorID
            End Using
        End Sub

        Public Sub SaveAnnotationData(ePackageAnnotationEntity As EPackageAnnotationEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' The four columns together identify one page's annotation, and SingleOrDefault
                ' throws if more than one row matches them.
                Dim existingAnnotationEntity =
                        (From ae In db.EPackageAnnotationEntities
                         Where ae.EPackageId = ePackageAnnotationEntity.EPackageId _
                           And ae.DocumentSequence = ePackageAnnotationEntity.DocumentSequence _
                           And ae.PageNumber = ePackageAnnotationEntity.PageNumber _
                           And ae.IsHelperDocument = ePackageAnnotationEntity.IsHelperDocument
                         Select ae).SingleOrDefault()
                If existingAnnotationEntity IsNot Nothing Then
                    ' The existing Id goes onto the incoming entity first, so that SetValues,
                    ' which copies every scalar property, leaves the tracked row's key unchanged
                    ' and only updates its other values.
                    ePackageAnnotationEntity.Id = existingAnnotationEntity.Id
                    db.Entry(existingAnnotationEntity).CurrentValues.SetValues(ePackageAnnotationEntity)
                Else
                    ' With no match for the four columns, the annotation is new and is inserted as
                    ' given.
                    db.EPackageAnnotationEntities.Add(ePackageAnnotationEntity)
                End If
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unused)>
        Public Sub DeleteERejection(eRejectionId As Integer)
            Using db = New BrateNoDataContext(_connectionString)
                Dim Entity =
                        (From err In db.EPackageRejectionEntities
                         Where err.Id = eRejectionId
                         Select err).SingleOrDefault()
                ' An id with no row is not an error; nothing is removed and no save is made.
                If Entity IsNot Nothing Then
                    db.EPackageRejectionEntities.Remove(Entity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unused)>
        Public Sub DeleteERejectionReason(eRejectionReasonId As Integer)
            Using db = New BrateNoDataContext(_connectionString)
                Dim Entity =
                        (From err In db.ERejectionReasonEntities
                         Where err.ERejectionReasonId = eRejectionReasonId
                         Select err).SingleOrDefault()
                If Entity IsNot Nothing Then
                    db.ERejectionReasonEntities.Remove(Entity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unused)>
        Public Sub DeleteEVendor(eVendorID As Integer)
            Using db = New BrateNoDataContext(_connectionString)
                Dim Entity =
                        (From eVendorEntity In db.EVendorEntities
                         Where eVendorEntity.EVendorID = eVendorID
                         Select eVendorEntity).SingleOrDefault()
                If Entity IsNot Nothing Then
                    db.EVendorEntities.Remove(Entity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Returns True only when a different vendor already has this code. Example: vendor 7
        ''' keeping its own code gets False because row 7 is excluded, while vendor 9 holding that
        ''' code makes it True.
        ''' </summary>
        Public Function DoesEVendorCodeExist(vendorCode As String, vendorIdToIgnore As Integer) As Boolean
            Using db = New BrateNoDataContext(_connectionString)
                Return (From ve In db.EVendorEntities
                        Where ve.VendorCode = vendorCode _
                          And ve.EVendorID <> vendorIdToIgnore
                        Select ve.EVendorID).Any()
            End Using
        End Function

        ''' <summary>
        ''' Works the same way as the code check, matching on VendorName and excluding the vendor
        ''' whose id is passed.
        ''' </summary>
        Public Function DoesEVendorNameExist(vendorName As String, vendorIdToIgnore As Integer) As Boolean
            Using db = New BrateNoDataContext(_connectionString)
                Return (From ve In db.EVendorEntities
                        Where ve.VendorName = vendorName _
                          And ve.EVendorID <> vendorIdToIgnore
                        Select ve.EVendorID).Any()
            End Using
        End Function
    End Class
End Namespace
