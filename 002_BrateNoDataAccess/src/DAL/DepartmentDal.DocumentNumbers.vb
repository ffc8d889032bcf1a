' Manages department records and the numbering used to build document numbers. The Remove, Reset
' and Update methods each open their own context, while the increment and next-number routines can
' work inside a caller's context so that their changes are saved with that caller's other work. A
' document number is taken from the department's stored next-available counter plus an offset. It
' is then rendered through a format string whose bracketed tags are filled by _ReplaceTag, with
' optional zero-padding.
Imports System.Text.RegularExpressions
Imports System.Math
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Utils
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DTO
Imports BrateNo.Common.POCO.Lookups
Imports System.Linq.Dynamic
Imports System.Data.Entity
Imports System.Data.Linq.SqlClient
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DepartmentDal

#Region "RemoveDepartmentInstrument"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ReadySince2019R3)>
        Public Sub RemoveDepartmentInstrument(departmentInstrument As DepartmentInstrument)
            ' The link is identified by the department and instrument pair. SingleOrDefault throws
            ' if more than one row matches, and a missing link is silently ignored.
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim entity = (From departmentInstrumentEntity In dbContext.DepartmentInstrumentEntities
                             Where departmentInstrumentEntity.DepartmentId = departmentInstrument.DepartmentId _
                               And departmentInstrumentEntity.InstrumentID = departmentInstrument.InstrumentId Select departmentInstrumentEntity).SingleOrDefault
                If entity IsNot Nothing Then
                    dbContext.DepartmentInstrumentEntities.Remove(entity)
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

#End Region


#Region "ResetNextAvailableDocumentNumberForApplicableDepartments"

        Public Sub ResetNextAvailableDocumentNumberForApplicableDepartments()
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim result = From departmentEntity In dbContext.DepartmentEntities _
                             Where departmentEntity.ResetNextAvailableDocumentNumberYearly Select departmentEntity

                ' The list is materialised first so the query is not being enumerated while
                ' changes are saved; each department's reset is saved as it is made rather than in
                ' one batch.
                For Each departmentEntity In result.ToList
                    departmentEntity.NextAvailableNumber = 1
                    dbContext.SaveChanges()
                Next
            End Using
        End Sub

#End Region

#Region "UpdateDepartment"


        Public Sub UpdateDepartment(department As Department)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim entity = (From departmentEntity In dbContext.DepartmentEntities
                              Where departmentEntity.DepartmentId = department.DepartmentId Select departmentEntity).SingleOrDefault

                ' An unknown DepartmentId is a silent no-op; otherwise the DTO's values are copied
                ' onto the tracked entity before saving.
                If entity IsNot Nothing Then
                    _TranslateDepartmentDTOToEntity(entity, department)
                    dbContext.SaveChanges()
                End If

            End Using
        End Sub


#End Region


#Region "IncrementDepartmentNextAvailableDocumentNumber"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoProperBreakPoints)>
        Public Sub IncrementDepartmentNextAvailableDocumentNumber(departmentId As Integer, Optional outsideContext As BrateNoDataContext = Nothing)
            ' With no outside context a private one is created and disposed here. A supplied
            ' context is left open, and its lifetime stays with the caller.
            If outsideContext Is Nothing Then
                Using dbContext As New BrateNoDataContext(_connectionString)
                    _IncrementDepartmentNextAvailableDocumentNumber(dbContext, departmentId)
                End Using
            Else
                _IncrementDepartmentNextAvailableDocumentNumber(outsideContext, departmentId)
            End If
        End Sub

        Private Sub _IncrementDepartmentNextAvailableDocumentNumber(dbContext As BrateNoDataContext, departmentId As Integer)
            Dim entity = (From departmentEntity In dbContext.DepartmentEntities Where departmentEntity.DepartmentId = departmentId Select departmentEntity).SingleOrDefault

            ' A department whose counter has never been set (null) is not started at 1 here; it
            ' stays null, and no save occurs.
            If entity Is Nothing OrElse Not entity.NextAvailableNumber.HasValue Then Return

            entity.NextAvailableNumber = entity.NextAvailableNumber.Value + 1
            dbContext.SaveChanges()
        End Sub


#End Region


#Region "GetNextDocumentNumber"

        Private Function _GetNextDocumentNumber(args As GetNextDocNumberArgs, ByRef autoBookInfo As AutoBookInfo, dbContext As BrateNoDataContext) As String
            Dim startNumber As Integer
            Dim nextNumber As String = String.Empty
            Dim bookTypeDataAccess As New BookTypeDal(_connectionString)
            ' autoBookInfo is assigned through ByRef before the department lookup, so the caller
            ' receives it even when no number is produced.
            autoBookInfo = bookTypeDataAccess.GetAutoBook(args.AutoBookArgs, dbContext)
            ' Only departments with UseAutoNumber or UseAutoNumberDirectIndex set to True qualify;
            ' for any other department the method returns an empty string and touches nothing.
            Dim entity = (From d In dbContext.DepartmentEntities Where d.DepartmentId = args.DepartmentId AndAlso
                              ((d.UseAutoNumber.HasValue AndAlso d.UseAutoNumber.Value) OrElse
                                 (d.UseAutoNumberDirectIndex.HasValue AndAlso d.UseAutoNumberDirectIndex.Value)) Select d).SingleOrDefault
            If entity IsNot Nothing Then
                ' A null counter is treated as 1. args.Count offsets into the sequence: for
                ' example, a counter of 10 with Count 2 yields number 12.
                startNumber = If(entity.NextAvailableNumber.HasValue, entity.NextAvailableNumber.Value, 1)
                startNumber += args.Count
                nextNumber = FormatDocNumber(startNumber, args.DepartmentId, autoBookInfo, dbContext)
                ' When requested, the counter is moved past the number just issued; in the example
                ' above it becomes 13. Without this flag the call only previews the number.
                If args.UpdateNextAvailable Then
                    entity.NextAvailableNumber = startNumber + 1
                    dbContext.SaveChanges()
                End If
            End If
            Return nextNumber
        End Function


        Private Function _FormatDocNumber(documentNumber As Integer, departmentId As Integer, ByRef autoBook As AutoBookInfo,
                                          dbContext As BrateNoDataContext) As String
            Dim docNumberFormat = (From d In dbContext.DepartmentEntities Where d.DepartmentId = departmentId Select d.DocumentNumberFormat).SingleOrDefault
            ' A department with no format, or a blank one, yields an empty document number rather
            ' than a bare counter.
            If String.IsNullOrWhiteSpace(docNumberFormat) Then Return String.Empty

            docNumberFormat = _ReplaceTag(docNumberFormat, "[inc]", CStr(documentNumber))
            docNumberFormat = _ReplaceTag(docNumberFormat, "[book]", If(autoBook.Book, ""))
            docNumberFormat = _ReplaceTag(docNumberFormat, "[page]", If(autoBook.Page, ""))
            docNumberFormat = _ReplaceTag(docNumberFormat, "[volcert]", If(autoBook.VolCert, ""))
            ' All date and time tags read the clock separately, so values taken near midnight or a
            ' year boundary can come from different moments.
            docNumberFormat = _ReplaceTag(docNumberFormat, "[year]", Now.Year.ToString)
            docNumberFormat = _ReplaceTag(docNumberFormat, "[year-short]", Now.ToString("yy"))
            docNumberFormat = _ReplaceTag(docNumberFormat, "[doy]", Now.DayOfYear.ToString)
            docNumberFormat = _ReplaceTag(docNumberFormat, "[mil]", Format(Now, "HHmmss"))
            docNumberFormat = _ReplaceTag(docNumberFormat, "[mil0]", Format(Now, "HHmm0"))

            Return docNumberFormat
        End Function


        Private Function _ReplaceTag(inputSource As String, inputTag As String, inputValue As String) As String
            Dim result = inputSource
            Dim digitsRegex As New Regex("(\d+)")
            Dim outputValue, digitsPart As String
            Dim digitsLength As Integer
            Dim collection As MatchCollection
            Dim tagOnly = inputTag.Replace("[", "")
            tagOnly = tagOnly.Replace("]", "")
            ' The tag must be followed directly by "]" or by colons and digits. For example,
            ' "[year]" does not match "[year-short]", and "[mil]" does not match "[mil0]", so the
            ' shorter tags cannot consume the longer ones.
            Dim regex As New Regex("\[" & tagOnly & "(:+\d+)?\]")
            collection = regex.Matches(inputSource)
            For Each Match As Match In collection
                digitsPart = Match.Value
                ' The first run of digits in the matched tag is taken as the pad width. For
                ' example, "[inc:5]" with value "42" becomes "00042", while "[inc]" has no digits,
                ' so Val gives 0 and the value is used as is.
                Dim num = digitsRegex.Match(digitsPart).Value
                digitsLength = CInt(Val(num))
                If digitsLength > 0 Then
                    ' PadLeft never truncates, so a value already longer than the width is kept
                    ' whole.
                    outputValue = inputValue.PadLeft(digitsLength, "0"c)
                Else
                    outputValue = inputValue
                End If
                ' Replace substitutes every occurrence of that exact tag text, so repeated
                ' identical tags are all filled on the first pass.
                result = result.Replace(digitsPart, outputValue)
            Next
            Return result
        End Function

#End Region


    End Class
End Namespace
