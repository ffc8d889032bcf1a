' Answers yes/no questions about instrument rows and makes small targeted updates to instrument
' and department-instrument rows through the Entity Framework data context. Every method opens its
' own context from the class connection string and disposes it before returning. No entity
' tracking carries over between calls, and the methods need no particular call order. The checks
' build LINQ queries that run on the database server. The updates load the matching rows, change
' one column and save only when a row was found or added. One maintenance routine empties the
' instrument tables with raw SQL and resets their identity seeds.
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Exceptions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.Interfaces
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports MoreLinq

Namespace DAL
    Partial Public Class InstrumentDal

#Region " Private Fields "
#End Region

        ''' <summary>
        ''' Returns True only when the row with this id exists and is marked as a document type; a
        ''' missing id and a non-document instrument both give False.
        ''' </summary>
        Public Function IsInstrumentDocumentType(ByVal instrumentId As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault throws InvalidOperationException when more than one row matches,
                ' so this relies on one row per instrument id.
                Dim instrument = context.InstrumentEntities.SingleOrDefault(Function(instrumentEntity) instrumentEntity.InstrumentId = instrumentId And instrumentEntity.IsDocumentType)
                Return instrument IsNot Nothing
            End Using
        End Function


        Public Function IsInstrumentFlaggedForIDoc(ByVal instrumentId As Integer) As Boolean
            Using _context As New BrateNoDataContext(_connectionString)
                ' ExportToiDoc is nullable, and a null value counts as not flagged, so only a
                ' stored True makes the check pass.
                Dim query = _context.InstrumentEntities.Where(Function(instrumentEntity) instrumentEntity.InstrumentId = instrumentId And instrumentEntity.ExportToiDoc.HasValue AndAlso instrumentEntity.ExportToiDoc.Value)
                Return query.SingleOrDefault() IsNot Nothing
            End Using
        End Function

        ''' <summary>
        ''' Duplicate-code check that skips the instrument's own row by id, so re-saving an
        ''' unchanged code does not count as a clash. For example, if code ABC belongs to instrument
        ''' 7, checking ABC with instrumentId 3 gives True and with instrumentId 7 gives False.
        ''' </summary>
        Public Function IsInstrumentCodeUsed(ByVal codeToCheck As String, ByVal instrumentId As Integer) As Boolean
            Using _context As New BrateNoDataContext(_connectionString)
                Dim query = _context.InstrumentEntities.Where(Function(instrumentEntity) instrumentEntity.Code = codeToCheck And instrumentEntity.InstrumentId <> instrumentId)
                Return query.Any
            End Using
        End Function

        ''' <summary>
        ''' True when at least one instrument with this code has ERecord set to True; a null ERecord
        ''' counts as False. Unlike the name and code checks, no instrument id is excluded.
        ''' </summary>
        Public Function IsInstrumentCodeValidERecordingInstrument(ByVal instrumentCode As String) As Boolean
            Using _context As New BrateNoDataContext(_connectionString)
                Dim query = _context.InstrumentEntities.Where(Function(instrumentEntity) instrumentEntity.Code = instrumentCode And instrumentEntity.ERecord.HasValue AndAlso instrumentEntity.ERecord.Value)
                Return query.Any
            End Using
        End Function

        ''' <summary>
        ''' Same pattern as the code check but compares Name. The query runs on the server, so
        ''' whether case is ignored depends on the database collation.
        ''' </summary>
        Public Function IsInstrumentNameUsed(ByVal nameToCheck As String, ByVal instrumentId As Integer) As Boolean
            Using _context As New BrateNoDataContext(_connectionString)
                Dim query = _context.InstrumentEntities.Where(Function(instrumentEntity) instrumentEntity.Name = nameToCheck And instrumentEntity.InstrumentId <> instrumentId)
                Return query.Any
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BulkOperation)>
        Public Sub SetBookTypeIDToNullForBookType(bookTypeID As Integer)
            Using _context As New BrateNoDataContext(_connectionString)
                ' Loads every instrument that points at the book type into the tracked context, so
                ' each change below is saved for its own row.
                Dim query = (From instrumentEntity In _context.InstrumentEntities Where instrumentEntity.BookTypeId = bookTypeID Select instrumentEntity)
                Dim instrumentsToBeUpdated = query.ToList()

                For Each instrumar In instrumentsToBeUpdated
                    instrumar.BookTypeId = Nothing  'Set ID to null
                Next
                ' Skips the database round trip when no instrument used the book type.
                If instrumentsToBeUpdated.Count > 0 Then
                    _context.SaveChanges()
                End If
            End Using

        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseMaintenance)>
        Public Sub TruncateInstrumentsTable()
            Using _context As New BrateNoDataContext(_connectionString)
                _context.Database.ExecuteSqlCommand("DELETE FROM [Instruments];")
                ' RESEED with 0 makes the next row inserted into a table that has held rows take
                ' identity 1, so ids start again from the beginning.
                _context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[Instruments]', RESEED, {0});")
                _context.Database.ExecuteSqlCommand("DELETE FROM [DeptInstruments];")
                _context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[DeptInstruments]', RESEED, {0});")
                _context.Database.ExecuteSqlCommand("DELETE FROM [DocInstruments];")
                _context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[DocInstruments]', RESEED, {0});")
                _context.Database.ExecuteSqlCommand("DELETE FROM [InstrumentGroupInstruments];")
                _context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[InstrumentGroupInstruments]', RESEED, {0});")
                ' InstrumentForms is emptied, but its identity seed is not reset like the other
                ' tables.
                _context.Database.ExecuteSqlCommand("DELETE FROM [InstrumentForms];")
            End Using
        End Sub
        ''' <summary>
        ''' Sets the book type of one instrument. An unknown instrument id is ignored, and nothing
        ''' is saved.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BulkOperation)>
        Public Sub UpdateBookTypeID(instrumentId As Integer, bookTypeId As Integer)
            Using _context = New BrateNoDataContext(_connectionString)
                Dim instrumentEntity = _context.InstrumentEntities.Where(Function(x) x.InstrumentId = instrumentId).SingleOrDefault()
                If instrumentEntity IsNot Nothing Then
                    instrumentEntity.BookTypeId = bookTypeId
                    _context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Follows the same steps as UpdateBookTypeID but writes the field group column.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BulkOperation)>
        Public Sub UpdateFieldGroupId(instrumentId As Integer, fieldGroupId As Integer)
            Using _context = New BrateNoDataContext(_connectionString)
                Dim instrumentEntity = _context.InstrumentEntities.Where(Function(x) x.InstrumentId = instrumentId).SingleOrDefault()
                If instrumentEntity IsNot Nothing Then
                    instrumentEntity.FieldGroupId = fieldGroupId
                    _context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Upserts the fee structure for a department and instrument pair. An existing link row is
        ''' always updated, even to Nothing, while a missing one is created only for a positive fee
        ''' structure id.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BulkOperation)>
        Public Sub UpdateDepartmentInstrumentFeeStructureId(departmentId As Integer, instrumentId As Integer, feeStructureId As Integer?)
            Using context = New BrateNoDataContext(_connectionString)
                Dim deptInstEntity = (From dept_inst In context.DepartmentInstrumentEntities Where dept_inst.DepartmentId = departmentId And dept_inst.InstrumentID = instrumentId Select dept_inst).SingleOrDefault()
                If deptInstEntity IsNot Nothing Then
                    deptInstEntity.FeeStructureID = feeStructureId
                    context.SaveChanges()
                ElseIf feeStructureId.HasValue AndAlso feeStructureId.Value > 0 Then
                    ' Example: with no row for department 4 and instrument 9, a feeStructureId of
                    ' 12 inserts the row (4, 9, 12), while Nothing or 0 writes nothing.
                    deptInstEntity = New DepartmentInstrumentEntity()
                    deptInstEntity.DepartmentId = departmentId
                    deptInstEntity.InstrumentID = instrumentId
                    deptInstEntity.FeeStructureID = feeStructureId
                    context.DepartmentInstrumentEntities.Add(deptInstEntity)
                    context.SaveChanges()
                End If
            End Using
        End Sub

    End Class
End Namespace
