' Read-only lookups over instrument data and related deed-type and report-form tables. Each method
' opens its own BrateNoDataContext from _connectionString, runs one query and materializes the
' result before the Using block disposes the context, so callers never hold a live context.
' Instruments can be found by id, by name or by code. Related data is returned either as entities
' or projected into plain objects such as InstrumentForm and StandardComboBoxItem.
Imports BrateNo.Common.Entities
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Service
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class InstrumentDal

        ''' <summary>
        ''' Ids come back sorted ascending. ToList runs the query inside the Using block, so the
        ''' list stays valid after disposal.
        ''' </summary>
        Public Function GetAllInstrumentIds() As List(Of Integer)
            Using context As New BrateNoDataContext(_connectionString)
                Return context.InstrumentEntities.Select(Function(ie) ie.InstrumentId).OrderBy(Function(i) i).ToList()
            End Using
        End Function

        Public Function GetInstrumentCount() As Integer
            Using context As New BrateNoDataContext(_connectionString)
                ' Counts every instrument row; an empty table gives 0.
                Return context.InstrumentEntities.Select(Function(ie) ie.InstrumentId).Count()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
        Public Function GetInstrumentEntity(instrumentId As Integer, Optional includeNavigationProperties As Boolean = False) As InstrumentEntity
            Using context As New BrateNoDataContext(_connectionString)
                ' The query stays deferred so Include calls can still be added before it runs.
                Dim qry = (
                    From ie In context.InstrumentEntities
                    Where ie.InstrumentId = instrumentId
                    Select ie
                )
                If includeNavigationProperties Then
                    ' The string paths load these navigation properties in the same query, so they
                    ' are filled in before the context is disposed.
                    qry = qry.Include("InstrumentGroups").Include("DepartmentInstruments")
                End If
                ' Returns Nothing when no row matches, and throws if more than one row has the id.
                Return qry.SingleOrDefault()
            End Using
        End Function

        Public Function GetInstrumentId(instrumentName As String) As Integer?
            Using context As New BrateNoDataContext(_connectionString)
                ' Both sides are lowercased and trimmed, so " Deed " matches "deed". If several
                ' names collide after this, the first row returned wins.
                Dim retVar As Integer? = (
                    From ie In context.InstrumentEntities
                    Where ie.Name.ToLower().Trim() = instrumentName.ToLower().Trim()
                    Select ie.InstrumentId
                ).FirstOrDefault()

                ' FirstOrDefault over Integer yields 0 when nothing matches, so 0 is mapped to
                ' Nothing. A real id of 0 would also come back as Nothing.
                If retVar = 0 Then
                    retVar = Nothing
                End If

                Return retVar
            End Using
        End Function

        Public Function GetInstrumentIdByCode(instrumentCode As String) As Integer?
            Using context As New BrateNoDataContext(_connectionString)
                ' Unlike the name lookup, the code is compared as given, without lowercasing or
                ' trimming.
                Dim retVar As Integer? = (
                    From ie In context.InstrumentEntities
                    Where ie.Code = instrumentCode
                    Select ie.InstrumentId
                ).FirstOrDefault()

                If retVar = 0 Then
                    retVar = Nothing
                End If

                Return retVar
            End Using
        End Function

        Public Function GetInstrumentName(instrumentCode As String) As String
            ' This initial value is always overwritten by FirstOrDefault, so an unknown code
            ' returns Nothing, not an empty string.
            Dim retVar As String = String.Empty
            Using context As New BrateNoDataContext(_connectionString)
                retVar = (
                             From ie In context.InstrumentEntities
                             Where ie.Code = instrumentCode
                             Select ie.Name
                         ).FirstOrDefault()
            End Using

            Return retVar
        End Function

        Public Function GetInstrumentFormsForInstrumentAndReportType(instrumentTypes As List(Of Integer), reportType As ReportTypes) As List(Of InstrumentForm)
            Using context As New BrateNoDataContext(_connectionString)
                ' The inner join drops forms with no matching report definition. For example, with
                ' instrumentTypes {3, 7}, instrument 3 having forms of types A and B, and
                ' reportType A, one InstrumentForm is returned. Note that instrumentTypes is
                ' matched against InstrumentId.
                Dim qry = From instrumentFormEntity In context.InstrumentFormEntities
                    Join reportDefinitionEntity In context.ReportDefinitionEntities
                        On instrumentFormEntity.ReportDefinitionId Equals reportDefinitionEntity.ReportDefinitionId
                    Where instrumentTypes.Contains(instrumentFormEntity.InstrumentId) And reportDefinitionEntity.ReportType = reportType
                    Select New InstrumentForm With {
                        .InstrumentId = instrumentFormEntity.InstrumentId,
                        .ReportDefinitionId = instrumentFormEntity.ReportDefinitionId,
                        .ReportyType = reportDefinitionEntity.ReportType
                    }
                Return qry.ToList()
            End Using
        End Function

        Public Function GetPT55DeedTypesForComboBox() As List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' Items are sorted by description for display, and each carries StateDeedTypeId as
                ' its value.
                Return (
                           From deedTypeEntity In context.StateDeedTypeEntities
                           Order By deedTypeEntity.Description
                           Select
                           New StandardComboBoxItem With {
                               .DisplayText = deedTypeEntity.Description,
                               .Value = deedTypeEntity.StateDeedTypeId
                           }
                       ).ToList()
            End Using
        End Function

        Public Function GetPT55DeedTypeForInstrument(instrumentId As Integer) As StateDeedTypeAssociationEntity
            Using context As New BrateNoDataContext(_connectionString)
                ' The query has no ordering, so when an instrument has several associations, which
                ' one comes back is not fixed. Nothing is returned when there are none.
                Return (
                    From deedTypeEntity In context.StateDeedTypeAssociationEntities
                    Where deedTypeEntity.InstrumentId = instrumentId
                ).FirstOrDefault()
            End Using
        End Function

    End Class
End Namespace
