' Reads book-type and vendor data for electronic recording. Each function opens its own
' BrateNoDataContext with the shared _connectionString and disposes it before returning.
' GetBookRollWarnings totals the incoming documents for each auto-book-enabled book type. It flags
' each type whose next page would reach the type's page limit. The vendor functions each turn a
' vendor code into one record or field.
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common
Imports MoreLinq
Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports Microsoft.VisualBasic.CompilerServices

Namespace DAL
    Partial Public Class ERecordingDal

        Public Function GetBookRollWarnings(docs As List(Of ERecordingBookRollCriteria)) As List(Of BookTypeMaxPageWarning)
            Dim warnings As New List(Of BookTypeMaxPageWarning)
            Using db = New BrateNoDataContext(_connectionString)
                ' Only book types with AutoBookEnabled set to True are kept, and each group
                ' carries the summed Pages of its documents and their count.
                Dim types = (From d In docs
                             Join i In db.InstrumentEntities On d.InstrumentId Equals i.InstrumentId
                             Join bt In db.BookTypeEntities On i.BookTypeId Equals bt.BookTypeId
                             Where bt.AutoBookEnabled.HasValue AndAlso bt.AutoBookEnabled.Value
                             Group By eachType = bt Into bt = Group
                             Select CurrentBookType = eachType,
                                    Pages = bt.Sum(Function(x) x.d.Pages),
                                    DocCount = bt.Count(Function(z) z.d IsNot Nothing)).
                    ToList()

                For Each eachType In types
                    ' When IncrementBy is zero the projected growth is the summed pages, otherwise
                    ' it is the number of documents.
                    Dim lookup = eachType.CurrentBookType.IncrementBy = 0
                    Dim add = If(lookup, eachType.Pages, eachType.DocCount)
                    ' A limit of zero skips the check. The last page used would be add +
                    ' NextAvailablePage - 1: with NextAvailablePage 91, 10 pages and a limit of
                    ' 100 that gives 100, which reaches the limit and raises a warning.
                    If Val(eachType.CurrentBookType.MaxPagesPerBook) <> 0 AndAlso
                            eachType.CurrentBookType.MaxPagesPerBook <= add + eachType.CurrentBookType.NextAvailablePage - 1 Then
                        Dim warning = New BookTypeMaxPageWarning
                        ' The book type is read again from the context so AutoRoll comes from the
                        ' stored row; if no row is found, AutoRoll stays False.
                        Dim currentBookType = db.BookTypeEntities.Where(Function(bt) bt.BookTypeId = eachType.CurrentBookType.BookTypeId).FirstOrDefault()
                        warning.BookTypeName = eachType.CurrentBookType.TypeName
                        warning.MaxPages = eachType.CurrentBookType.MaxPagesPerBook
                        warning.Pages = add + eachType.CurrentBookType.NextAvailablePage - 1
                        ' Auto roll is reported only when the current book name is numeric.
                        warning.AutoRoll = IsNumeric(eachType.CurrentBookType.CurrentBookName) AndAlso Not currentBookType Is Nothing AndAlso
                            currentBookType.AutoRoll
                        warnings.Add(warning)
                    End If
                Next
            End Using
            Return warnings
        End Function

        ' use vendor code to get the evendor record
        Public Function GetEVendorByCode(vendorCode As String) As EVendorEntity
            ' Returns Nothing when no vendor has the code.
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim eVendor = (From ve In dbContext.EVendorEntities
                               Where ve.VendorCode = vendorCode
                               Select ve).FirstOrDefault()
                Return eVendor
            End Using
        End Function

        ''' <summary>
        ''' Returns 0 when no vendor has the code, because FirstOrDefault on Integer values yields
        ''' the Integer default.
        ''' </summary>
        Public Function GetEVendorID(vendorCode As String) As Integer
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim eVendor = (From ve In dbContext.EVendorEntities
                               Where ve.VendorCode = vendorCode
                               Select ve.EVendorID).FirstOrDefault()
                Return eVendor
            End Using
        End Function

        ''' <summary>
        ''' Returns Nothing when no vendor has the code.
        ''' </summary>
        Public Function GetEVendorName(vendorCode As String) As String
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim eVendor = (From ve In dbContext.EVendorEntities
                               Where ve.VendorCode = vendorCode
                               Select ve.VendorName).FirstOrDefault()
                Return eVendor
            End Using
        End Function

    End Class

End Namespace
