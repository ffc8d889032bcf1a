' Runs read-only queries over instruments, book types, additional document reports and document
' instruments. Each method opens its own data context from the shared connection string and
' finishes the query with ToList or Any inside the Using block. That way the query runs before the
' context is disposed.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class InstrumentDal

        ''' <summary>
        ''' Returns booleal value whether instrument has automatic book or not.
        ''' </summary>
        Public Function DoesInstrumentUseAutoBook(instrumentId As Integer) As Boolean
            Using dataContext = New BrateNoDataContext(_connectionString)
                ' True only when the instrument exists and its joined book type has
                ' AutoBookEnabled set. An unknown id, or an instrument with no matching book type,
                ' drops out of the join and gives False.
                Return (From instruments In dataContext.InstrumentEntities Join book In dataContext.BookTypeEntities On instruments.BookTypeId Equals book.BookTypeId Where instruments.InstrumentId = instrumentId And book.AutoBookEnabled = True).Any()
            End Using
        End Function

        Public Function GetAdditionalDocumentReportsForInstrument(instrumentId As Integer) As List(Of AdditionalDocumentReportEntity)
            Using dataContext = New BrateNoDataContext(_connectionString)
                ' Include eager-loads ReportDefinitionEntity so its Description is loaded for
                ' ordering and reaches callers with each report.
                Return (From report In dataContext.AdditionalDocumentReportEntities.Include("ReportDefinitionEntity") Where report.InstrumentId = instrumentId Select report Distinct).OrderBy(Function(report) report.ReportDefinitionEntity.Description).ToList()
            End Using
        End Function

        Public Function GetBooksForDropDown() As List(Of String)
            Using dataContext = New BrateNoDataContext(_connectionString)
                ' Null and whitespace-only books are excluded, but kept values are not trimmed, so
                ' " A" and "A" come back as separate entries.
                Return (From docInstrument In dataContext.DocumentInstrumentEntities Where docInstrument.Book IsNot Nothing AndAlso docInstrument.Book.Trim <> String.Empty Select docInstrument.Book Distinct).OrderBy(Function(book) book).ToList()
            End Using
        End Function

        Public Function GetBookTypeAssociatedInstrumentsList() As List(Of AssociatedInstrument)
            Using dataContext = New BrateNoDataContext(_connectionString)

                ' Only active document-type instruments are listed; a null IsDocumentType or
                ' Active flag excludes the instrument. AssociatedObjectId carries the BookTypeId.
                Return (From instrumentEntity In dataContext.InstrumentEntities Where ((instrumentEntity.IsDocumentType.HasValue AndAlso instrumentEntity.IsDocumentType.Value) AndAlso instrumentEntity.Active.HasValue AndAlso instrumentEntity.Active) Order By instrumentEntity.Name Select New AssociatedInstrument() With {.AssociatedObjectId = instrumentEntity.BookTypeId, .InstrumentID = instrumentEntity.InstrumentId, .InstrumentName = instrumentEntity.Name}).ToList
            End Using
        End Function

        Public Function GetCustomFieldGroupAssociatedInstrumentsList() As List(Of AssociatedInstrument)
            Using dataContext = New BrateNoDataContext(_connectionString)

                ' Uses the same filter as the book-type list and differs only in putting
                ' FieldGroupId into AssociatedObjectId, so the two filters should be kept in step.
                Return (From instrumentEntity In dataContext.InstrumentEntities Where ((instrumentEntity.IsDocumentType.HasValue AndAlso instrumentEntity.IsDocumentType.Value) AndAlso instrumentEntity.Active.HasValue AndAlso instrumentEntity.Active) Order By instrumentEntity.Name Select New AssociatedInstrument() With {.AssociatedObjectId = instrumentEntity.FieldGroupId, .InstrumentID = instrumentEntity.InstrumentId, .InstrumentName = instrumentEntity.Name}).ToList
            End Using
        End Function

        Public Function GetDuplicatedInstrumentNames() As List(Of String)
            Using dataContext = New BrateNoDataContext(_connectionString)
                Dim instrumentNames = (From ie In dataContext.InstrumentEntities Select ie.Name)
                ' Checks all instruments, active or not, and returns each repeated name once;
                ' names A, A, B give ["A"].
                Return instrumentNames.GroupBy(Function(item) item).Where(Function(item) item.Count > 1).Select(Function(item) item.Key).ToList()
            End Using
        End Function

    End Class
End Namespace
