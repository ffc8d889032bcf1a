' Reads and writes historical index listings and the page images attached to them through the
' Entity Framework context BrateNoDataContext. Every public method opens its own context on the
' stored connection string and disposes it before returning, so entities handed back are no longer
' tracked and later edits must come back through UpdateListing or UpdateImage. Listings form a
' tree through ParentId, and images point to their listing through HistoricalIndexListingId and
' are ordered by PageNumber. Write methods stamp LastModifiedDateTime with local time before
' saving.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
 Public Class HistoricalIndexDal
  ''' <summary>
  ''' Set once by a constructor and used to open a fresh context in every method, so no context or
  ''' tracked entity is shared between calls.
  ''' </summary>
  Private ReadOnly _connectionString As String

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeGeneration)>
  Public Sub New()
   ' The parameterless form takes the connection string from the project settings; the other
   ' overload lets a caller pass its own.
   _connectionString = My.Settings.PrimaryConnectionString
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeGeneration)>
  Public Sub New(ByVal connectionString As String)
   _connectionString = connectionString
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnderDevelopment)>
  Public Sub AddListing(ByRef listingEntity As HistoricalIndexListingEntity)
   Using context = New BrateNoDataContext(_connectionString)
    ' The caller's own instance is stamped and added, so the new timestamp is visible to the
    ' caller once the save completes.
    listingEntity.LastModifiedDateTime = Now
    context.HistoricalIndexListingEntities.Add(listingEntity)
    context.SaveChanges()
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnderDevelopment)>
  Public Sub AddImage(ByRef imageEntity As HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    imageEntity.LastModifiedDateTime = Now
    context.HistoricalIndexImageEntities.Add(imageEntity)
    context.SaveChanges()
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DBInDirectUsage)>
  Public Sub DeleteImage(ByVal imageEntity As HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    ' The passed image is looked up again by id because this new context does not track the
    ' caller's instance, and Remove needs a tracked entity; an id with no row does nothing.
    Dim existingImage = (From images In context.HistoricalIndexImageEntities Where images.HistoricalIndexImageId = imageEntity.HistoricalIndexImageId).SingleOrDefault()

    If existingImage IsNot Nothing Then
     context.HistoricalIndexImageEntities.Remove(existingImage)
     context.SaveChanges()
    End If
   End Using
  End Sub

  Public Function GetHistoricalIndexEntities(criteria As HistoricalIndexCriteria) As List(Of HistoricalIndexListingEntity)
   Using context = New BrateNoDataContext(_connectionString)
    ' The filters below are combined with AND on a deferred query, so one SQL statement runs at
    ' ToList and the result keeps the listing id order.
    Dim query = (From hile In context.HistoricalIndexListingEntities Order By hile.HistoricalIndexListingId Select hile)

    If criteria.HistoricalIndexID.HasValue Then query = query.Where(Function(item) item.HistoricalIndexListingId = criteria.HistoricalIndexID.Value)
    ' A null Restricted counts as unrestricted: with IncludeRestricted False, rows with Nothing or
    ' False are kept and rows with True are dropped.
    If Not criteria.IncludeRestricted Then query = query.Where(Function(item) Not item.Restricted.HasValue OrElse (item.Restricted.HasValue AndAlso Not item.Restricted.Value))
    If Not criteria.IncludeRemoved Then query = query.Where(Function(item) Not item.Removed)
    ' Combining OnlyTopLevelItems with ParentIdFilter gives an empty list, because a row cannot
    ' have both a null and a non-null ParentId.
    If criteria.OnlyTopLevelItems Then query = query.Where(Function(item) item.ParentId Is Nothing)

    If criteria.ParentIdFilter.HasValue Then
     query = query.Where(Function(item) item.ParentId.HasValue AndAlso item.ParentId.Value = criteria.ParentIdFilter.Value)
    End If

    Return query.ToList()
   End Using
  End Function

  Public Function GetHistoricalIndexName(ByVal historicalIndexId As Integer) As String
   Dim result As String
   Using context = New BrateNoDataContext(_connectionString)
    result = Nothing

    ' Returns Nothing when no listing has this id; SingleOrDefault throws if more than one row
    ' matches.
    result = (From hie In context.HistoricalIndexListingEntities Where hie.HistoricalIndexListingId = historicalIndexId Select hie.Name).SingleOrDefault()
   End Using

   Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Function GetImageEntity(ByVal imageID As Integer) As HistoricalIndexImageEntity
   Using context = New BrateNoDataContext(_connectionString)
    Return (From ie In context.HistoricalIndexImageEntities Where imageID = ie.HistoricalIndexImageId Select ie).SingleOrDefault()
   End Using
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUnderDevelopment)>
  Public Function GetImages() As List(Of HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    Dim query = (From hiie In context.HistoricalIndexImageEntities Select hiie)

    Return query.ToList()
   End Using
  End Function

  ''' <summary>
  ''' A result of Nothing means either that the listing is top-level or that no listing has this id;
  ''' the two cases cannot be told apart here.
  ''' </summary>
  Public Function GetParentId(ByVal historicalIndexId As Integer) As Integer?
   Using context = New BrateNoDataContext(_connectionString)
    Return (From historicalIndexListingEntity In context.HistoricalIndexListingEntities Where historicalIndexListingEntity.HistoricalIndexListingId = historicalIndexId Select historicalIndexListingEntity.ParentId).SingleOrDefault()
   End Using
  End Function

  Public Function GetPrintImageInfosForHistoricalIndex(listingId As Integer) As List(Of PrintImageInfo)
   Dim result As New List(Of PrintImageInfo)

   Using context = New BrateNoDataContext(_connectionString)
    ' Pages are projected straight into PrintImageInfo in page order, with ItemId set to the
    ' listing id and IsExtra and IsPrivate always False; for example, listing 7 with pages 3 and 1
    ' gives page 1 first, then page 3, both with ItemId 7.
    Dim query = (From historicalImageEntity In context.HistoricalIndexImageEntities Where historicalImageEntity.HistoricalIndexListingId = listingId Order By historicalImageEntity.PageNumber Select New PrintImageInfo With {
                                                                                                                                                                                                        .ItemId = historicalImageEntity.HistoricalIndexListingId,
                                                                                                                                                                                                        .ImagePath = historicalImageEntity.RelativePath,
                                                                                                                                                                                                        .IsExtra = False,
                                                                                                                                                                                                        .IsPrivate = False,
                                                                                                                                                                                                        .PageNumber = historicalImageEntity.PageNumber,
                                                                                                                                                                                                        .FileName = historicalImageEntity.FileName})

    result = query.ToList()
   End Using

   Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Sub UpdateRemovedFlag(ByVal historicalIndexId As Integer, ByVal removed As Boolean)
   Using context = New BrateNoDataContext(_connectionString)
    Dim listing = (From historicalIndexListingEntity In context.HistoricalIndexListingEntities Where historicalIndexListingEntity.HistoricalIndexListingId = historicalIndexId Select historicalIndexListingEntity).SingleOrDefault()

    If listing IsNot Nothing Then
     listing.Removed = removed
     listing.LastModifiedDateTime = Now

     context.SaveChanges()
    End If
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Sub UpdateRestrictedFlag(historicalIndexId As Integer, isPrivate As Boolean)
   Using context = New BrateNoDataContext(_connectionString)
    Dim listing = (From historicalIndexListingEntity In context.HistoricalIndexListingEntities Where historicalIndexListingEntity.HistoricalIndexListingId = historicalIndexId Select historicalIndexListingEntity).SingleOrDefault()

    If listing IsNot Nothing Then
     listing.Restricted = isPrivate
     listing.LastModifiedDateTime = Now

     context.SaveChanges()
    End If
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Sub UpdateHistoricalIndexItemName(historicalIndexId As Integer, name As String)
   Using context = New BrateNoDataContext(_connectionString)
    Dim listing = (From historicalIndexListingEntity In context.HistoricalIndexListingEntities Where historicalIndexListingEntity.HistoricalIndexListingId = historicalIndexId Select historicalIndexListingEntity).SingleOrDefault()

    If listing IsNot Nothing Then
     listing.Name = name
     listing.LastModifiedDateTime = Now

     context.SaveChanges()
    End If
   End Using
  End Sub

  ''' <summary>
  ''' Only the timestamp is written, letting a caller mark a listing as changed after altering
  ''' something stored elsewhere, such as its images.
  ''' </summary>
  Public Sub UpdateHistoricalIndexLastModified(historicalIndexId As Integer)
   Using context = New BrateNoDataContext(_connectionString)
    Dim listing = (From historicalIndexListingEntity In context.HistoricalIndexListingEntities Where historicalIndexListingEntity.HistoricalIndexListingId = historicalIndexId Select historicalIndexListingEntity).SingleOrDefault()

    If listing IsNot Nothing Then
     listing.LastModifiedDateTime = Now

     context.SaveChanges()
    End If
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Sub UpdateListing(ByRef listingEntity As HistoricalIndexListingEntity)
   Using context = New BrateNoDataContext(_connectionString)
    listingEntity.LastModifiedDateTime = Now

    ' Attaching and then setting the state to Modified writes every column from the passed object,
    ' so the caller must supply a fully populated entity or fields left empty will overwrite
    ' stored values.
    context.HistoricalIndexListingEntities.Attach(listingEntity)
    context.Entry(listingEntity).State = EntityState.Modified
    context.SaveChanges()
   End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUseless)>
  Public Sub UpdateImage(ByRef imageEntity As HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    imageEntity.LastModifiedDateTime = Now

    context.HistoricalIndexImageEntities.Attach(imageEntity)
    context.Entry(imageEntity).State = EntityState.Modified
    context.SaveChanges()
   End Using
  End Sub

  ''' <summary>
  ''' Returns Nothing for an unknown id; the entity comes back detached, so changes to it are saved
  ''' only through UpdateListing.
  ''' </summary>
  Public Function GetListingEntity(ByVal listingId As Integer) As HistoricalIndexListingEntity
   Using context = New BrateNoDataContext(_connectionString)
    Return (From listing In context.HistoricalIndexListingEntities Where listing.HistoricalIndexListingId = listingId Select listing).SingleOrDefault()
   End Using
  End Function

  Public Function GetListingsCount() As Integer
   Using context = New BrateNoDataContext(_connectionString)
    ' Counts every listing, including removed and restricted ones.
    Return (From historicalListings In context.HistoricalIndexListingEntities Select historicalListings).Count()
   End Using
  End Function

  Public Function GetImagesByParent(ByVal historicalIndexListingId As Integer) As List(Of HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    ' Filters images on their own listing key alone, without checking that the listing row exists.
    Return (From hiie In context.HistoricalIndexImageEntities Where hiie.HistoricalIndexListingId = historicalIndexListingId Order By hiie.PageNumber Select hiie).ToList()
   End Using
  End Function

  Public Function GetImagesByHistoricalIndex(ByVal historicalIndexId As Integer) As List(Of HistoricalIndexImageEntity)
   Using context = New BrateNoDataContext(_connectionString)
    ' The join keeps only images whose listing row exists, then filters on that listing and sorts
    ' by page number.
    Dim query = (From hiie In context.HistoricalIndexImageEntities
                 Join hie In context.HistoricalIndexListingEntities On hiie.HistoricalIndexListingId Equals hie.HistoricalIndexListingId
                 Where hie.HistoricalIndexListingId = historicalIndexId
                 Order By hiie.PageNumber
                 Select hiie).ToList()

    Return query
   End Using
  End Function

  Public Function GetListingImagesCount(ByVal historicalIndexId As Integer) As Integer
   Using context = New BrateNoDataContext(_connectionString)
    ' Uses the same join and filter as GetImagesByHistoricalIndex, so the count equals the length
    ' of that list for the same id.
    Dim result = (From hiie In context.HistoricalIndexImageEntities
                  Join hie In context.HistoricalIndexListingEntities On hiie.HistoricalIndexListingId Equals hie.HistoricalIndexListingId
                  Where hie.HistoricalIndexListingId = historicalIndexId
                  Order By hiie.PageNumber
                  Select hiie).Count()

    Return result
   End Using
  End Function

  Public Function GetImagesCount() As Integer
   Using context = New BrateNoDataContext(_connectionString)
    Return (From historicalImages In context.HistoricalIndexImageEntities Select historicalImages).Count()
   End Using
  End Function

  Public Function IsNameUsed(ByVal parentID As Integer?, ByVal historicalIndexId As Integer, ByVal nameToCheck As String) As Boolean
   Using context = New BrateNoDataContext(_connectionString)
    ' Looks for a sibling under the same parent with the same name, ignoring the listing being
    ' checked so that keeping its current name does not count as a clash; for example, parent 5,
    ' id 12 and name "A" give True only if some other listing under parent 5 is named "A".
    Return (From hie In context.HistoricalIndexListingEntities Where hie.ParentId = parentID AndAlso hie.Name = nameToCheck AndAlso hie.HistoricalIndexListingId <> historicalIndexId).Any()
   End Using
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LogicUnderDevelopment)>
  Public Sub TruncateTables()
   Using context = New BrateNoDataContext(_connectionString)
    ' The two raw SQL commands run one after the other without a shared transaction, emptying the
    ' listings table and then the images table.
    context.Database.ExecuteSqlCommand("TRUNCATE TABLE HistoricalIndexListings")
    context.Database.ExecuteSqlCommand("TRUNCATE TABLE HistoricalIndexImages")
   End Using
  End Sub
 End Class
End Namespace
