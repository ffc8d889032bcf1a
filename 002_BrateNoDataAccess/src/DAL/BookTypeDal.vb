' Reads and updates book-type records through an Entity Framework context. It turns those rows
' into BookType, BookTypeListItem and combo-box items, and works out the next-page details used to
' assign an instrument's book and page. Most methods open their own context from the stored
' connection string and dispose it before returning. GetAutoBook and GetBookTypeEntity can instead
' run on a context the caller passes in, so they share the caller's unit of work. UpdateBookType
' uses RowVersion for optimistic concurrency, so callers should pass back the RowVersion they got
' from GetBookType.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups

Namespace DAL
Public Class BookTypeDal
    ''' <summary>
    ''' Every context this class creates uses this connection string. It plays no part when a caller
    ''' supplies its own context.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesInjection)>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesInjection)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' With no outsideContext, a private context is created and disposed around the lookup. With
    ''' one, the caller keeps ownership of it and must dispose it.
    ''' </summary>
    Public Function GetAutoBook(args As AutoBookArgs,
                                Optional outsideContext As BrateNoDataContext = Nothing) As AutoBookInfo

        If IsNothing(outsideContext) Then
            Using db As New BrateNoDataContext(_connectionString)
                Return _GetAutoBook(args, db)
            End Using
        End If

        Return _GetAutoBook(args, outsideContext)
    End Function

    ''' <summary>
    ''' Nothing is accepted here as in GetAutoBook, even though the parameter is not Optional. When
    ''' a context is passed, the returned entity stays tracked by it, so edits can be saved through
    ''' that same context.
    ''' </summary>
    Public Function GetBookTypeEntity(bookTypeID As Integer,
                                      outsideContext As BrateNoDataContext) As BookTypeEntity

        If IsNothing(outsideContext) Then
            Using db As New BrateNoDataContext(_connectionString)
                Return _GetBookTypeEntity(bookTypeID, db)
            End Using
        End If

        Return _GetBookTypeEntity(bookTypeID, outsideContext)
    End Function

    Public Function GetBookType(bookTypeID As Integer) As BookType
        ' Used when IncrementBy is null. GetBookTypesList uses 0 in that case, so the two methods
        ' report different IncrementType values for the same row.
        Dim defaultIncrementType As Integer = 1
        Dim bookType As BookType

        Using db As New BrateNoDataContext(_connectionString)

            ' SingleOrDefault gives Nothing when no row has this id and throws if more than one
            ' row does.
            bookType = db.BookTypeEntities.Where(Function(bookTypeEntity) bookTypeEntity.BookTypeId = bookTypeID).
                Select(Function(bookTypeEntity) New BookType With {
                    .AutoRoll = bookTypeEntity.AutoRoll,
                    .AllowOverage = bookTypeEntity.AllowOverage,
                    .AllowSpanMultipleBooks = bookTypeEntity.AllowSpanMultipleBooks,
                    .AutoBook = bookTypeEntity.AutoBookEnabled,
                    .BookTypeID = bookTypeEntity.BookTypeId,
                    .CurrentBookName = bookTypeEntity.CurrentBookName,
                    .CurrentVolCertName = bookTypeEntity.CurrentVolCertName,
                    .IncrementType = If(bookTypeEntity.IncrementBy.HasValue(),
                                        bookTypeEntity.IncrementBy.Value,
                                        defaultIncrementType),
                    .MaxAvailablePages = bookTypeEntity.MaxPagesPerBook,
                    .NextAvailablePage = bookTypeEntity.NextAvailablePage,
                    .TypeName = bookTypeEntity.TypeName,
                    .RowVersion = bookTypeEntity.RowVersion,
                    .PadPage = bookTypeEntity.PadPage,
                    .PagePaddingCharacter = bookTypeEntity.PagePaddingCharacter,
                    .PagePaddingLength = bookTypeEntity.PagePaddingLength
                }).SingleOrDefault

            If Not bookType Is Nothing Then
                ' Instruments are loaded only for a book type that exists, so a missing id returns
                ' Nothing and never runs this query.
                Dim associatedInstruments = db.InstrumentEntities.
                        Where(Function(instrumentEntity) instrumentEntity.BookTypeId = bookType.BookTypeID).
                        Select(Function(instrumentEntity) New InstrumentLite With {
                            .InstrumentId = instrumentEntity.InstrumentId,
                            .InstrumentName = instrumentEntity.Name
                        })

                ' ToList runs the query while the context is still open. A deferred query would
                ' fail once the Using block disposes the context.
                bookType.AssociatedInstruments = associatedInstruments.ToList()
            End If

        End Using

        Return bookType
    End Function

    ''' <summary>
    ''' Returns False both when no book type has this id and when AutoBookEnabled is null.
    ''' </summary>
    Public Function DoesBookTypeUseAutoBook(bookTypeId As Integer) As Boolean
        Dim doesUse As Boolean

        Using db As New BrateNoDataContext(_connectionString)

            Dim dbBookType As BookTypeEntity = db.BookTypeEntities.
                Where(Function(bookTypeEntity) bookTypeEntity.BookTypeId = bookTypeId).
                Select(Function(bookTypeEntity) bookTypeEntity).SingleOrDefault

            If Not dbBookType Is Nothing Then
                If dbBookType.AutoBookEnabled.HasValue Then
                    doesUse = dbBookType.AutoBookEnabled.Value
                Else
                    doesUse = False
                End If
            End If
        End Using

        Return doesUse
    End Function

    Public Function GetBookTypeComboBoxItems() As List(Of StandardComboBoxItem)
        Dim comboBoxItems As List(Of StandardComboBoxItem)

        Using db As New BrateNoDataContext(_connectionString)

            ' Sorted by TypeName for display. Value carries BookTypeId so the selection maps back
            ' to a record.
            comboBoxItems = db.BookTypeEntities.OrderBy(Function(bookType) bookType.TypeName).
                Select(Function(bookType) New StandardComboBoxItem() With {
                       .DisplayText = bookType.TypeName,
                       .Value = bookType.BookTypeId}).ToList
            Return comboBoxItems
        End Using

    End Function

    Public Function GetBookTypesList() As List(Of BookTypeListItem)
        Dim bookTypes As List(Of BookTypeListItem)

        Using db As New BrateNoDataContext(_connectionString)

            ' Unlike GetBookType, this projection has no RowVersion, CurrentVolCertName or
            ' instruments, so its items cannot be passed to UpdateBookType. A null AutoBookEnabled
            ' becomes False and a null IncrementBy becomes 0.
            bookTypes = db.BookTypeEntities.OrderBy(Function(bookTypeEntity) bookTypeEntity.TypeName).
                Select(Function(bookTypeEntity) New BookTypeListItem With {
                    .AutoBook = bookTypeEntity.AutoBookEnabled.HasValue _
                            AndAlso bookTypeEntity.AutoBookEnabled.Value,
                    .AutoRoll = bookTypeEntity.AutoRoll,
                    .AllowOverage = bookTypeEntity.AllowOverage,
                    .BookTypeID = bookTypeEntity.BookTypeId,
                    .CurrentBookName = bookTypeEntity.CurrentBookName,
                    .IncrementType = If(bookTypeEntity.IncrementBy.HasValue(), bookTypeEntity.IncrementBy.Value, 0),
                    .MaxAvailablePages = bookTypeEntity.MaxPagesPerBook,
                    .NextPage = bookTypeEntity.NextAvailablePage,
                    .TypeName = bookTypeEntity.TypeName,
                    .AllowSpanMultipleBooks = bookTypeEntity.AllowSpanMultipleBooks,
                    .PadPage = bookTypeEntity.PadPage,
                    .PagePaddingCharacter = bookTypeEntity.PagePaddingCharacter,
                    .PagePaddingLength = bookTypeEntity.PagePaddingLength}).ToList
            Return bookTypes

        End Using

    End Function

    Public Function HasAnyAutoBook() As Boolean

        Using db As New BrateNoDataContext(_connectionString)

            ' The comparison runs in the database, so rows whose AutoBookEnabled is null do not
            ' match.
            Dim autoBookBookTypes = db.BookTypeEntities.
                Where(Function(bookTypes) bookTypes.AutoBookEnabled = True)

            Return autoBookBookTypes.Any

        End Using

    End Function

    ''' <summary>
    ''' idToIgnore leaves out the record being edited, so saving a type under its own name does not
    ''' count as a clash. To check a new name, pass an id that matches no row. The name is compared
    ''' in the database, so case handling follows the database collation.
    ''' </summary>
    Public Function IsBookTypeNameUsed(nameToCheck As String, idToIgnore As Integer) As Boolean
        Dim associatedBookTypeNames As List(Of String)
        Dim isUsed As Boolean

        Using db As New BrateNoDataContext(_connectionString)

            associatedBookTypeNames = db.BookTypeEntities.
                Where(Function(bookTypeEntity) bookTypeEntity.TypeName = nameToCheck And
                                                     bookTypeEntity.BookTypeId <> idToIgnore).
                Select(Function(bookTypeEntity) bookTypeEntity.TypeName).ToList

            isUsed = associatedBookTypeNames.Count > 0

        End Using

        Return isUsed

    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsDebug)>
    Public Function UpdateBookType(bookType As BookType) As BookType
        Dim entity As New BookTypeEntity
        Dim updatedBookType As BookType

        Using db As New BrateNoDataContext(_connectionString)

            entity = db.BookTypeEntities.
                Where(Function(bookTypeEntity) bookTypeEntity.BookTypeId = bookType.BookTypeID).
                Select(Function(bookTypeEntity) bookTypeEntity).SingleOrDefault

            ' If the id matches no row, nothing is saved and the method returns Nothing.
            If Not entity Is Nothing Then
                entity.AllowOverage = bookType.AllowOverage
                entity.AllowSpanMultipleBooks = bookType.AllowSpanMultipleBooks
                entity.AutoRoll = bookType.AutoRoll
                entity.TypeName = bookType.TypeName
                entity.CurrentBookName = bookType.CurrentBookName
                entity.MaxPagesPerBook = bookType.MaxAvailablePages
                entity.NextAvailablePage = bookType.NextAvailablePage
                entity.IncrementBy = bookType.IncrementType
                entity.AutoBookEnabled = bookType.AutoBook
                entity.CurrentVolCertName = bookType.CurrentVolCertName
                entity.PadPage = bookType.PadPage
                entity.PagePaddingCharacter = bookType.PagePaddingCharacter
                entity.PagePaddingLength = bookType.PagePaddingLength

                ' Setting the original RowVersion to the caller's value makes Entity Framework
                ' check it in the UPDATE. If another write changed the row since the caller read
                ' it, no row is updated and DbUpdateConcurrencyException is raised.
                db.Entry(entity).OriginalValues("RowVersion") = bookType.RowVersion

                ' After a successful save, updatedBookType stays Nothing. A non-Nothing result
                ' therefore means a conflict, and it carries the current database values.
                Try
                    db.SaveChanges()
                Catch ex As DbUpdateConcurrencyException
                    ' Reload throws away the local edits and reads the stored row with its new
                    ' RowVersion, so the caller can show the current values and retry.
                    ' AssociatedInstruments is not filled here.
                    db.Entry(entity).Reload()
                    updatedBookType = New BookType With {
                        .AllowOverage = entity.AllowOverage,
                        .AllowSpanMultipleBooks = entity.AllowSpanMultipleBooks,
                        .AutoRoll = entity.AutoRoll,
                        .TypeName = entity.TypeName,
                        .CurrentBookName = entity.CurrentBookName,
                        .MaxAvailablePages = entity.MaxPagesPerBook,
                        .NextAvailablePage = entity.NextAvailablePage,
                        .IncrementType = If(entity.IncrementBy.HasValue, entity.IncrementBy.Value, 1),
                        .AutoBook = (entity.AutoBookEnabled.HasValue AndAlso entity.AutoBookEnabled.Value),
                        .CurrentVolCertName = entity.CurrentVolCertName,
                        .RowVersion = entity.RowVersion,
                        .BookTypeID = entity.BookTypeId,
                        .PadPage = entity.PadPage,
                        .PagePaddingCharacter = entity.PagePaddingCharacter,
                        .PagePaddingLength = entity.PagePaddingLength}
                End Try

            End If

        End Using

        Return updatedBookType
    End Function

#Region "Private Methods"

    Private Function _GetAutoBook(args As AutoBookArgs,
                                  dbContext As BrateNoDataContext) As AutoBookInfo
        Dim book As New AutoBookInfo
        Dim author As String
        Dim page As Integer
        Dim incrementValue As Integer
        Dim maxPagesPerBook As Integer
        Dim bookTypeEntities As List(Of BookTypeEntity)

        ' Inner join of instruments to their book types, limited to instruments that have a
        ' BookTypeId. Each row is one instrument paired with its book type, so the same book type
        ' can appear once for each of its instruments.
        Dim query = From i In dbContext.InstrumentEntities
                    Join bt In dbContext.BookTypeEntities On i.BookTypeId.Value Equals bt.BookTypeId
                    Where i.BookTypeId.HasValue
                    Select New With {.Instrument = i, .BookType = bt}

        If args.InstrumentId.HasValue Then
            query = query.Where(Function(r) r.Instrument.InstrumentId = args.InstrumentId.Value)
        End If

        ' When a filter value is given, a book type with a null AutoBookEnabled never matches it,
        ' whether the filter is True or False.
        If args.AutoBookEnabled.HasValue Then
            query = query.Where(Function(r) r.BookType.AutoBookEnabled.HasValue AndAlso r.BookType.AutoBookEnabled.Value = args.AutoBookEnabled.Value)
        End If

        bookTypeEntities = query.Select(Function(r) r.BookType).ToList

        ' Details are filled in only when exactly one row matches. Zero rows, or several rows (for
        ' example, no InstrumentId filter and many instruments), return book just as it was
        ' constructed.
        If bookTypeEntities.Count = 1 Then
            Dim bookTypeEntity = bookTypeEntities(0)

            author = bookTypeEntity.CurrentBookName
            ' A null NextAvailablePage, IncrementBy or MaxPagesPerBook each defaults to 1.
            page = If(bookTypeEntity.NextAvailablePage.HasValue,
                  bookTypeEntity.NextAvailablePage.Value, 1)
            incrementValue = If(bookTypeEntity.IncrementBy.HasValue,
                            bookTypeEntity.IncrementBy.Value, 1)
            maxPagesPerBook = If(bookTypeEntity.MaxPagesPerBook.HasValue,
                             bookTypeEntity.MaxPagesPerBook.Value, 1)

            book.AllowOverage = bookTypeEntity.AllowOverage
            book.AllowSpanMultipleBooks = bookTypeEntity.AllowSpanMultipleBooks
            book.AutoRoll = bookTypeEntity.AutoRoll
            book.Book = author
            book.Page = page.ToString
            ' A whitespace-only or null volume name is normalized to an empty string.
            book.VolCert = If(String.IsNullOrWhiteSpace(bookTypeEntity.CurrentVolCertName),
                          String.Empty,
                          bookTypeEntity.CurrentVolCertName)
            ' Set True whenever a single book type is found, even if its AutoBookEnabled is False
            ' or null and no AutoBookEnabled filter was given.
            book.AutoEnabled = True
            book.BookTypeID = bookTypeEntity.BookTypeId
            book.MaxPagesPerBook = maxPagesPerBook
            book.PadPage = bookTypeEntity.PadPage
            book.PagePaddingCharacter = bookTypeEntity.PagePaddingCharacter
            book.PagePaddingLength = bookTypeEntity.PagePaddingLength

            ' An increment of 0 means advance by the document's page count. For example, page 10
            ' with PageCount 3 gives NextAvailPage 13, while an increment of 1 gives 11.
            If incrementValue = 0 Then
                book.NextAvailPage = page + args.PageCount
            Else
                book.NextAvailPage = page + incrementValue
            End If

            ' The check is skipped when the maximum is 0 or less. With a maximum of 100, page 100
            ' and increment 1, NextAvailPage is 101, so MaxPagesReached is True and
            ' MaxPagesExceeded is False (100 < 100 fails). With page 100 and 5 pages at increment
            ' 0, NextAvailPage is 105 and 100 < 104, so both are True. A null maximum defaults to
            ' 1, so the flag is set once the next page passes 1.
            If maxPagesPerBook > 0 And book.NextAvailPage > maxPagesPerBook Then
                book.MaxPagesReached = True
                book.MaxPagesExceeded = If(maxPagesPerBook < book.NextAvailPage - 1, True, False)
            End If
        End If

        Return book

    End Function

    Private Function _GetBookTypeEntity(bookTypeID As Integer,
                                        dbContext As BrateNoDataContext) As BookTypeEntity
        Dim entity As BookTypeEntity

        ' Returns Nothing when no row matches and throws if more than one row has this id.
        entity = dbContext.BookTypeEntities.Where(Function(bt) bt.BookTypeId = bookTypeID).SingleOrDefault

        Return entity

    End Function

#End Region

End Class
End Namespace
