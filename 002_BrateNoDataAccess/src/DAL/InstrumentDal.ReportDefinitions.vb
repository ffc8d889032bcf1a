' Read-only lookups over instruments, their report definitions, document volumes and receipt
' links. Each method opens its own data context from the class's _connectionString, runs one LINQ
' query, materialises the result, and disposes the context in its Using block. No state is shared
' between calls, so they can be called in any order.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports System.Data.Entity

Namespace DAL
    Partial Public Class InstrumentDal

        ''' <summary>
        ''' FirstOrDefault returns 0 when the instrument has no deed type association. With several
        ''' rows and no ordering, which id comes back is not fixed.
        ''' </summary>
        Public Function GetPT55DeedTypeIdForInstrument(instrumentId As Integer) As Integer
            Using DB = New Data.BrateNoDataContext(_connectionString)
                Return (From deedTypeEntity In DB.StateDeedTypeAssociationEntities
                    Where deedTypeEntity.InstrumentId = instrumentId
                    Select deedTypeEntity.StateDeedTypeId).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The parameter is matched against the form's InstrumentId column. Rows are ordered by
        ''' report name, and the result is an empty list when no forms are linked.
        ''' </summary>
        Public Function GetReportDefinitionsForInstrumentType(
                instrumentTypeId As Integer) As List(Of ReportDefinition)
            Using DB = New Data.BrateNoDataContext(_connectionString)
                Return _
                    (From instrumentFormEntity In DB.InstrumentFormEntities
                    Join reportDefinitionEntity In DB.ReportDefinitionEntities _
                        On instrumentFormEntity.ReportDefinitionId _
                        Equals reportDefinitionEntity.ReportDefinitionId
                    Where instrumentFormEntity.InstrumentId = instrumentTypeId
                    Order By reportDefinitionEntity.Name
                    Select New ReportDefinition With
                    {
                        .ReportDefinitionID = instrumentFormEntity.ReportDefinitionId,
                        .ReportName = reportDefinitionEntity.Name
                    }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' SingleOrDefault gives 0 when no definition of that report type is linked. It throws
        ''' InvalidOperationException if two or more match.
        ''' </summary>
        Public Function GetReportDefinitionIdForInstrumentTypeAndReportType(
                instrumentTypeId As Integer,
                reportType As ReportTypes) As Integer
            Using DB = New Data.BrateNoDataContext(_connectionString)
                Return _
                    (From instrumentFormEntity In DB.InstrumentFormEntities
                    Join reportDefinitionEntity In DB.ReportDefinitionEntities _
                        On instrumentFormEntity.ReportDefinitionId _
                        Equals reportDefinitionEntity.ReportDefinitionId
                    Where (instrumentFormEntity.InstrumentId = instrumentTypeId) And
                          (reportDefinitionEntity.ReportType = reportType)
                    Select (reportDefinitionEntity.ReportDefinitionId)).SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Blank and whitespace-only VolCert values are dropped, but kept values are returned
        ''' untrimmed. So "A" and " A" would both appear after Distinct and the string sort.
        ''' </summary>
        Public Function GetVolumesForDropDown() As List(Of String)
            Using DB = New Data.BrateNoDataContext(_connectionString)
                Return _
                    (From docInstrument In DB.DocumentInstrumentEntities
                    Where (docInstrument.VolCert IsNot Nothing) AndAlso
                          (docInstrument.VolCert.Trim <> String.Empty)
                    Select docInstrument.VolCert).Distinct.OrderBy(Function(book) book).ToList
            End Using
        End Function

        Public Function IsInstrumentAssociatedWithDocuments(instrumentId As Integer) As Boolean
            Using DB = New Data.BrateNoDataContext(_connectionString)
                ' Any stops at the first match, giving True for one or more linked documents and
                ' False for none.
                Return (From documentInstrumentEntity In DB.DocumentInstrumentEntities
                    Where documentInstrumentEntity.InstrumentId = instrumentId
                    Select documentInstrumentEntity.DocumentInstrumentId).Any()
            End Using
        End Function

        Public Function IsInstrumentAssociatedWithReceipts(instrumentId As Integer) As Boolean
            Using DB = New Data.BrateNoDataContext(_connectionString)
                ' The id is widened to Integer? to compare with the receipt item's InstrumentId;
                ' receipt items whose InstrumentId is Nothing never match.
                Return (From receiptItemEntity In DB.ReceiptItemEntities
                    Where receiptItemEntity.InstrumentId = CType(instrumentId, Integer?)
                    Select receiptItemEntity.ReceiptItemId).Any()
            End Using
        End Function
    End Class
End Namespace
