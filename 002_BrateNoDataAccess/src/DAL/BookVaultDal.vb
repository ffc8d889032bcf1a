Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL

#Region "Public Class"

    ''' <summary>
    ''' The Book Vault Data Access Layer
    ''' </summary>
    Public Class BookVaultDal

#Region "Private Data Members"

        ''' <summary>
        ''' The connection string
        ''' </summary>
        Private ReadOnly _connectionString As String

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New()
            ' The setting is read once per instance, so a changed setting only affects instances
            ' built afterwards.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <param name="connectionString"></param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#End Region


#Region "Book Vault"

        ''' <summary>
        ''' Adds the book vault.
        ''' </summary>
        ''' <param name="vaultEntity">The vault entity.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInsert)>
        Public Sub AddBookVault(ByRef vaultEntity As BookVaultEntity)
            ' Every method opens and disposes its own context, so returned entities are detached
            ' and nothing is shared between calls.
            Using dbContext = New BrateNoDataContext(_connectionString)
                dbContext.BookVaultEntities.Add(vaultEntity)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Adds the book vault image.
        ''' </summary>
        ''' <param name="imageEntity">The vault image entity.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInsert)>
        Public Sub AddBookVaultImage(ByRef imageEntity As BookVaultImageEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                dbContext.BookVaultImageEntities.Add(imageEntity)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes an image
        ''' </summary>
        ''' <param name="imageEntity"></param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseDelete)>
        Public Sub DeleteImage(ByRef imageEntity As BookVaultImageEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' Image rows are matched by the image's own key, so other images that belong to
                ' the same vault item are left alone.
                dbContext.BookVaultImageEntities.Attach(imageEntity)
                Dim dbImage As BookVaultImageEntity = If(dbContext.Entry(imageEntity).GetDatabaseValues() Is Nothing, Nothing, imageEntity)

                ' An image that is already gone is silently ignored.
                If dbImage IsNot Nothing Then
                    dbContext.BookVaultImageEntities.Remove(dbImage)
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Gets the parent id.
        ''' </summary>
        ''' <param name="bookVaultID">The book vault identifier.</param>
        ''' <returns></returns>
        Public Function GetParentId(bookVaultId As Integer) As Integer?
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' Returns Nothing both when the id does not exist and when the item is top level
                ' with no ParentID, so callers cannot tell the two apart.
                Return (From bookVaultEntity In dbContext.BookVaultEntities
                        Where bookVaultEntity.BookVaultID = bookVaultId
                        Select bookVaultEntity.ParentID).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Determines whether the specified book vault identifier has active children.
        ''' </summary>
        ''' <param name="bookVaultId">The book vault identifier.</param>
        ''' <returns></returns>
        Public Function HasActiveChildren(bookVaultId As Integer) As Boolean
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' A null Active counts as inactive; only children with Active = True are found.
                Return (From bve In dbContext.BookVaultEntities
                        Where bve.ParentID = bookVaultId And bve.Active.HasValue AndAlso bve.Active
                        Select bve.ParentID).Any()
            End Using
        End Function

        ''' <summary>
        ''' Updates The removed flag to True/False
        ''' </summary>
        ''' <param name="bookVaultID">Book Vault ID</param>
        ''' <param name="removed">Flag to indicate whether a Book Vault Item has been removed.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub UpdateRemovedFlag(bookVaultID As Integer, removed As Boolean)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' A missing id is silently ignored. Only Removed changes, because the tracked
                ' entity is loaded first and saved with just that property altered.
                Dim bookVault = (From bookVaultEntity In dbContext.BookVaultEntities
                                 Where bookVaultEntity.BookVaultID = bookVaultID
                                 Select bookVaultEntity).SingleOrDefault()

                If bookVault IsNot Nothing Then
                    bookVault.Removed = removed
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Updates the Book Vault Entity's Restricted field
        ''' </summary>
        ''' <param name="bookVaultId">The book Vault Id</param>
        ''' <param name="isPrivate">Private flag to indicate whether the Item is restricted from general view.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub UpdateRestrictedFlag(bookVaultId As Integer, isPrivate As Boolean)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' A missing id is silently ignored, and only Restricted is written.
                Dim bookVault = (From bookVaultEntity In dbContext.BookVaultEntities
                                 Where bookVaultEntity.BookVaultID = bookVaultId
                                 Select bookVaultEntity).SingleOrDefault()

                If bookVault IsNot Nothing Then
                    bookVault.Restricted = isPrivate
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Updates the book vault.
        ''' </summary>
        ''' <param name="vaultEntity">The vault entity.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub UpdateBookVault(ByRef vaultEntity As BookVaultEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' A fresh context is used, so attaching cannot clash with an entity this class
                ' already tracks. Marking the entity Modified writes every mapped column from the
                ' passed object, so any property left unset overwrites the stored value.
                dbContext.BookVaultEntities.Attach(vaultEntity)
                dbContext.Entry(vaultEntity).State = EntityState.Modified
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Updates the book vault image.
        ''' </summary>
        ''' <param name="imageEntity">The vault image entity.</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub UpdateBookVaultImage(ByRef imageEntity As BookVaultImageEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' Every mapped column is written from the passed image, as in UpdateBookVault.
                dbContext.BookVaultImageEntities.Attach(imageEntity)
                dbContext.Entry(imageEntity).State = EntityState.Modified
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Updates the book vault item name
        ''' </summary>
        ''' <param name="bookVaultID">The vault entity ID</param>
        ''' <param name="name">The new item name</param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseUpdate)>
        Public Sub UpdateBookVaultItemName(bookVaultID As Integer, name As String)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' A missing id is silently ignored. Sibling uniqueness is not checked here;
                ' IsNameUsed does that.
                Dim bookVault = (From bookVaultEntity In dbContext.BookVaultEntities
                                 Where bookVaultEntity.BookVaultID = bookVaultID
                                 Select bookVaultEntity).SingleOrDefault()

                If bookVault IsNot Nothing Then
                    bookVault.Name = name
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub


        ''' <summary>
        ''' Gets the book vault entity.
        ''' </summary>
        ''' <param name="bookVaultId">The book vault identifier.</param>
        ''' <returns></returns>
        Public Function GetBookVaultEntity(bookVaultId As Integer) As BookVaultEntity
            Using dbContext As New BrateNoDataContext(_connectionString)
                Return (From listing In dbContext.BookVaultEntities
                        Where listing.BookVaultID = bookVaultId
                        Select listing).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Gets the book vault entities.
        ''' </summary>
        ''' <param name="criteria">The criteria.</param>
        ''' <returns></returns>
        Public Function GetBookVaultEntities(criteria As BookVaultCriteria) As List(Of BookVaultEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim queryResults As IQueryable(Of BookVaultEntity)

                ' All filters below are ANDed. For example, setting OnlyTopLevelItems together
                ' with ParentIdFilter always returns an empty list, because top-level items have
                ' no ParentID.
                queryResults = (From bve In dbContext.BookVaultEntities
                                Order By bve.BookVaultID
                                Select bve)

                If criteria.BookVaultID.HasValue Then
                    queryResults = queryResults.Where(Function(item) item.BookVaultID = criteria.BookVaultID.Value)
                End If

                If Not criteria.IncludeInactive Then
                    ' Rows with a null Active are treated as inactive and dropped.
                    queryResults = queryResults.Where(Function(item) item.Active IsNot Nothing AndAlso item.Active.Value)
                End If

                If Not criteria.IncludeRestricted Then
                    queryResults = queryResults.Where(Function(item) item.Restricted = False)
                End If

                If criteria.OnlyTopLevelItems Then
                    queryResults = queryResults.Where(Function(item) Not item.ParentID.HasValue)
                End If

                If criteria.ParentIdFilter.HasValue Then
                    queryResults = queryResults.Where(Function(item) item.ParentID.HasValue AndAlso item.ParentID.Value = criteria.ParentIdFilter.Value)
                End If

                Return queryResults.ToList()
            End Using
        End Function

        ''' <summary>
        ''' Gets the name of the book vault.
        ''' </summary>
        ''' <param name="bookVaultID">The book vault identifier.</param>
        ''' <returns></returns>
        Public Function GetBookVaultName(bookVaultID As Integer) As String
            Dim bookVaultName As String = String.Empty

            Using dbContext As New BrateNoDataContext(_connectionString)
                ' SingleOrDefault replaces the initial String.Empty, so a missing id returns
                ' Nothing rather than an empty string.
                bookVaultName = (From bve In dbContext.BookVaultEntities
                                 Where bve.BookVaultID = bookVaultID
                                 Select bve.Name).SingleOrDefault()
            End Using

            Return bookVaultName
        End Function

        ''' <summary>
        ''' Gets the vault count.
        ''' </summary>
        ''' <returns></returns>
        Public Function GetVaultCount() As Integer
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Counts every row, including inactive, removed and restricted ones.
                Return (From bookVaults In dbContext.BookVaultEntities
                        Select bookVaults).Count()
            End Using
        End Function

#End Region

#Region "Book Vault Image"

        ''' <summary>
        ''' Gets the images by parent.
        ''' </summary>
        ''' <param name="criteria">The book vault listing.</param>
        ''' <returns></returns>
        Public Function GetImagesByParent(criteria As BookVaultCriteria) As List(Of BookVaultImageEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Returns the images of the children of ParentIdFilter, not of the parent itself.
                ' Active and Restricted are tested on each child. Ordering is by PageNumber alone,
                ' so pages from different children interleave. For example, two children with
                ' pages 1–2 each come back as 1, 1, 2, 2.
                Dim queryResults = (From bvie In dbContext.BookVaultImageEntities
                                    Join bve In dbContext.BookVaultEntities On bvie.BookVaultID Equals bve.BookVaultID
                                    Where bve.ParentID = criteria.ParentIdFilter
                                    Order By bvie.PageNumber
                                    Select image = bvie, bv = bve)

                If Not criteria.IncludeInactive Then
                    queryResults = queryResults.Where(Function(item) item.bv.Active IsNot Nothing AndAlso item.bv.Active.Value)
                End If

                If Not criteria.IncludeRestricted Then
                    queryResults = queryResults.Where(Function(item) item.bv.Restricted = False)
                End If

                ' Only the image half of each joined pair is returned.
                Return queryResults.Select(Function(item) item.image).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Gets the images by book vault.
        ''' </summary>
        ''' <param name="bookVaultId">The book vault identifier.</param>
        ''' <returns></returns>
        Public Function GetImagesByBookVault(bookVaultId As Integer) As List(Of BookVaultImageEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' The join drops images whose vault item row no longer exists. An id with no
                ' images gives an empty list.
                Dim bookVaultImages = (From bvie In dbContext.BookVaultImageEntities
                                       Join bve In dbContext.BookVaultEntities On bvie.BookVaultID Equals bve.BookVaultID
                                       Where bve.BookVaultID = bookVaultId
                                       Order By bvie.PageNumber
                                       Select bvie).ToList()

                Return bookVaultImages
            End Using
        End Function

        ''' <summary>
        ''' Gets the images count.
        ''' </summary>
        ''' <returns></returns>
        Public Function GetImagesCount() As Integer
            Using dbContext As New BrateNoDataContext(_connectionString)
                Return (From bookVaultImages In dbContext.BookVaultImageEntities
                        Select bookVaultImages).Count()
            End Using
        End Function

        ''' <summary>
        ''' Determines whether [is name used] [the specified parent identifier].
        ''' </summary>
        ''' <param name="parentID">The parent identifier.</param>
        ''' <param name="bookVaultIdToIgnore">The book vault identifier to ignore.</param>
        ''' <param name="nameToCheck">The name to check.</param>
        ''' <returns></returns>
        Public Function IsNameUsed(parentID? As Integer, bookVaultIdToIgnore As Integer, nameToCheck As String) As Boolean
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Active, Removed and Restricted are not checked, so a removed or inactive sibling
                ' still blocks the name. bookVaultIdToIgnore lets a rename skip the item's own
                ' current name.
                Dim recordExists = (From bve In dbContext.BookVaultEntities
                                    Where bve.ParentID = parentID AndAlso bve.Name = nameToCheck AndAlso bve.BookVaultID <> bookVaultIdToIgnore)

                Return recordExists.Any()
            End Using
        End Function

#End Region

#Region "Clean up methods"

        ''' <summary>
        ''' Cleans the database of Book Vault Items
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCleanup)>
        Public Sub TruncateTables()
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Each statement commits on its own. If the second fails, BookVault stays emptied
                ' while images remain. On SQL Server, TRUNCATE also restarts identity numbering.
                dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE BookVault")
                dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE BookVaultImages")
            End Using
        End Sub

#End Region

    End Class

#End Region

End Namespace
