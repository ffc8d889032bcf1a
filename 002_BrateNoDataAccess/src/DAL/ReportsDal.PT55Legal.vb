' Builds report data. One method packs legal descriptions into a fixed block of ten 55-character
' rows and lists the rest separately. Another totals receipt adjustment amounts by transaction
' type. Two more read report definitions for combo boxes and for layout data. The legal packing
' runs in memory on the entities passed in and gets each text from _FormatLegalDescription. Each
' other method opens its own data context with the class's connection string and disposes it
' before it returns.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.Utilities
Imports BrateNo.DataAccess.Data

Namespace DAL

Partial Public Class ReportsDal

    ''' <summary>
    ''' Takes legals in SortOrder order and word-wraps each into 55-character padded rows appended
    ''' to one string. For example, a 70-character text whose last space in its first 55 characters
    ''' is at index 48 gives a 48-character row padded to 55. The 6 characters left in that chunk,
    ''' trimmed, are joined to the 15 not yet read, making a 21-character second row. That adds 110
    ''' characters and leaves 440 of capacity.
    ''' </summary>
    Private Function _FormatPT55Legal(legals As IEnumerable(Of LegalEntity), args As PT55ReportArgs) As PT55LegalResult
        Dim result As New PT55LegalResult()
        ' Remaining capacity of the main block, 10 rows of 55 characters.
        Dim rowCharCount As Integer = 550
        Dim desc As String = String.Empty
        Dim descLine As String = String.Empty
        Dim rowCount As Integer = 0
        For Each legal As LegalEntity In legals.OrderBy(Function(item) item.SortOrder.Value)
            ' Less than one full row left, so no further legal is started.
            If rowCharCount < 55 Then Exit For

            Dim legalDescription As String = _FormatLegalDescription(args, legal)
            Dim charCount As Integer = legalDescription.Length
            ' A text longer than the remaining capacity sets capacity to zero, so the loop exits
            ' on the next pass. Shorter legals after it are not tried.
            If charCount <= rowCharCount Then
                Dim line As String = legalDescription
                ' Line breaks become spaces so that only the 55-character wrapping decides where
                ' rows end.
                line = line.Replace(vbCrLf, " ")
                While Not (charCount = 0 _
                      Or desc.Length >= 550)
                    If line.Length >= 55 Then
                        Dim lineChunk As String = line.Substring(0, 55)
                        Dim nextDescLine As String = line.Substring(lineChunk.Length, line.Length - lineChunk.Length)
                        ' Breaks at the last space, dropping it, or else after the last semicolon,
                        ' keeping it, or else cuts hard at 55.
                        If lineChunk.Contains(" ") Then
                            descLine = lineChunk.Substring(0, lineChunk.LastIndexOf(" ", StringComparison.Ordinal))
                        ElseIf lineChunk.Contains(";") Then
                            descLine = lineChunk.Substring(0, lineChunk.LastIndexOf(";", StringComparison.Ordinal) + 1)
                        Else
                            descLine = lineChunk
                        End If
                        If charCount > 0 Then
                            ' The part of the chunk after the break, with its leading space
                            ' trimmed, goes before the unread text for the next row.
                            lineChunk = Trim(lineChunk.Substring(descLine.Length, lineChunk.Length - descLine.Length)) + nextDescLine
                            line = lineChunk
                            descLine = descLine.PadRight(55, CChar(" "))
                            desc += descLine
                            charCount = line.Length
                        End If
                    Else
                        ' A piece shorter than 55 becomes the last padded row for this legal and
                        ' ends its loop.
                        desc += line.PadRight(55, CChar(" "))
                        charCount = 0
                    End If
                End While
                ' Capacity follows the actual padded length, which can be more than the raw text
                ' length because every row is padded to 55.
                rowCharCount = 550 - desc.Length
                ' Counts legals placed in the main block; the overflow selection below compares
                ' this count with SortOrder values.
                rowCount += 1
            Else
                rowCharCount = 0
            End If
        Next
        If descLine.EndsWith(vbCrLf, StringComparison.Ordinal) Then descLine = Left(descLine, descLine.Length - 4)
        If descLine.Length > 400 Then
            If descLine.Contains(vbCrLf) Then
                descLine = Left(descLine, descLine.LastIndexOf(vbCrLf, StringComparison.Ordinal))
                rowCount -= 1
            End If
        End If
        result.MainLegalDescription = desc

        Dim additionalLegals As List(Of LegalEntity) = New List(Of LegalEntity)
        ' Legals whose SortOrder exceeds the placed count are each formatted whole, without
        ' wrapping, as additional descriptions.
        Dim queryResult = legals.Where(Function(legal) legal.SortOrder.Value > rowCount).OrderBy(Function(le) le.SortOrder.Value).Select(Function(le) le)
        additionalLegals = queryResult.ToList()
        For Each line As LegalEntity In additionalLegals
            Dim lineDesc = _FormatLegalDescription(args, line)
            result.AdditionalLegalDescriptions.Add(New PT55Legal With {.LegalDescription = lineDesc})
        Next

        Return result
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Function GetReceiptAdjustmentSummaryItems(adjustmentTransactionIds As List(Of String), affectsCash As Boolean?) As List(Of AdjustmentSummaryItem)
        Dim result As List(Of AdjustmentSummaryItem)
        ' Void records are excluded on both sides, and a Void with no value counts as not void.
        Using dataContext As New BrateNoDataContext(_connectionString)
            Dim transactionEntityPrelimQuery = dataContext.TransactionEntities _
                .Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
            Dim receiptEntityPrelimQuery = dataContext.ReceiptEntities _
                .Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
            Dim preliminaryQuery = transactionEntityPrelimQuery.Join(receiptEntityPrelimQuery,
                                                                     Function(transactionEntity) transactionEntity.ReceiptId,
                                                                     Function(receiptEntity) receiptEntity.ReceiptId,
                                                                     Function(transactionEntity, receiptEntity) New With {
                                                                         .transactionEntity = transactionEntity,
                                                                         .receiptEntity = receiptEntity
                                                                     }) _
                .Where(Function(item) adjustmentTransactionIds.Contains(CStr(item.transactionEntity.TransactionId)))
            Dim query = preliminaryQuery.Select(Function(item) New With {
                                                    .AffectsCash = item.transactionEntity.AffectsCash,
                                                    .Amount = item.transactionEntity.Amount,
                                                    .TransactionType = item.transactionEntity.TransactionType
                                                })
            ' Nothing for affectsCash applies no cash filter and returns both kinds.
            If affectsCash.HasValue Then
                query = query.Where(Function(item) item.AffectsCash = affectsCash.Value)
            End If

            ' Rows are loaded before grouping, so grouping and summing run in memory. The sum
            ' reads Amount.Value, so each row must have an amount.
            Dim adjustmentSummaryItems As List(Of AdjustmentSummaryItem) = query.ToList().GroupBy(
                Function(item) item.TransactionType).ToList().Select(
                Function(grouping) New AdjustmentSummaryItem() With {
                    .AdjustmentType = grouping.Key, .Total = grouping.Sum(Function(item) item.Amount.Value)
                }).OrderBy(Function(item) item.AdjustmentType).ToList()
            result = adjustmentSummaryItems
        End Using
        Return result
    End Function


    Public Function GetReportDefinitionComboBoxItemsByReportType(reportType As ReportTypes) _
        As List(Of StandardComboBoxItem)

        Dim result As List(Of StandardComboBoxItem)

        Using dataContext As New BrateNoDataContext(_connectionString)
            ' Definitions of the given type, ordered by name, with the name shown and the
            ' definition id as the value.
            result = dataContext _
                .ReportDefinitionEntities _
                .Where(Function(reportDefinitionEntity) reportDefinitionEntity.ReportType = reportType) _
                .OrderBy(Function(reportDefinitionEntity) reportDefinitionEntity.Name) _
                .Select(Function(reportDefinitionEntity) New StandardComboBoxItem() With {
                            .DisplayText = reportDefinitionEntity.Name,
                            .Value = reportDefinitionEntity.ReportDefinitionId
                        }) _
                .ToList()
        End Using

        Return result

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Function GetReportLayoutData(reportDefinitionId As Integer) As String
        Dim result As String
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault returns Nothing when no definition has this id and raises an error
            ' if more than one does.
            result = dataContext _
                .ReportDefinitionEntities _
                .Where(Function(reportDefinitionEntity) _
                    reportDefinitionEntity.ReportDefinitionId = reportDefinitionId) _
                .Select(Function(reportDefinitionEntity) reportDefinitionEntity.LayoutData) _
                .SingleOrDefault()
        End Using
        Return result
    End Function

End Class

End Namespace
