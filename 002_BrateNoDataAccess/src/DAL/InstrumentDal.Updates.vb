' Saves instrument changes and the instrument's linked rows through Entity Framework. Each method
' opens its own BrateNoDataContext on _connectionString and disposes it before returning.
' UpdateInstrument saves a detached instrument graph by marking the root and each child as added
' or modified. The report methods replace or reconcile link rows for one instrument, and
' UpdatePT55DeedType inserts or updates a single deed-type association. No state is kept between
' calls apart from the connection string, so the methods can be called in any order.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Imports PasswordGenerator

Namespace DAL
    Partial Public Class InstrumentDal

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OperatesOnDatabase)>
        Public Sub UpdateInstrument(ByVal instrument As InstrumentEntity)
            Using _dbContext = New BrateNoDataContext(_connectionString)

                ' Children are marked before the root is attached. Setting State through Entry
                ' attaches each child to this fresh context. An id of 0 means the row has no key
                ' yet, so it is inserted; any other id updates the existing row.
                For Each dpInstrument As DepartmentInstrumentEntity In instrument.DepartmentInstruments

                    'Need to check based on DepartmentInstrumentId = 0, if this department instrument is newly added
                    If dpInstrument.DepartmentInstrumentId = 0 Then
                        _dbContext.Entry(dpInstrument).State = EntityState.Added
                    Else
                        _dbContext.Entry(dpInstrument).State = EntityState.Modified
                    End If

                Next

                For Each igInstrument In instrument.InstrumentGroups

                    'Need to check based on InstrumentGroupInstrumentId = 0, if this instrument group instrument is newly added
                    If igInstrument.InstrumentGroupInstrumentId = 0 Then
                        _dbContext.Entry(igInstrument).State = EntityState.Added
                    Else
                        _dbContext.Entry(igInstrument).State = EntityState.Modified
                    End If

                Next

                ' The children are already tracked by this point, so they keep the Added or
                ' Modified states set above when the root is attached.
                _dbContext.InstrumentEntities.Attach(instrument)

                Dim ctx As DbEntityEntry(Of InstrumentEntity) = _dbContext.Entry(instrument)
                ' The context holds no original values, so Modified makes SaveChanges write every
                ' scalar column of the instrument. Children removed from the collections are not
                ' deleted here.
                ctx.State = EntityState.Modified
                _dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OperatesOnDatabase)>
        Public Sub UpdateInstrumentTypeReportDefinition(ByVal instrumentTypeId As Integer, ByVal reportType As ReportTypes, ByVal reportDefinitionId As Integer?)
            Dim atLeastOneChange As Boolean = False
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' This finds the form link whose report definition has the requested report type.
                ' SingleOrDefault throws if more than one link matches.
                Dim reportDefs = From instrumentFormEntity In dbContext.InstrumentFormEntities
                                 Join reportDefinitionEntity In dbContext.ReportDefinitionEntities On instrumentFormEntity.ReportDefinitionId Equals reportDefinitionEntity.ReportDefinitionId
                                 Where instrumentFormEntity.InstrumentId = instrumentTypeId And reportDefinitionEntity.ReportType = reportType
                                 Select instrumentFormEntity

                Dim reportDef = reportDefs.SingleOrDefault
                If reportDef IsNot Nothing Then
                    dbContext.InstrumentFormEntities.Remove(reportDef)
                    atLeastOneChange = True
                End If

                ' A null or 0 id only clears the link. For example, Nothing removes the old link
                ' and adds none, while 5 replaces the old link with one to definition 5.
                If reportDefinitionId.HasValue AndAlso reportDefinitionId.Value <> 0 Then
                    Dim instrumentForm = New InstrumentFormEntity
                    instrumentForm.InstrumentId = instrumentTypeId
                    instrumentForm.ReportDefinitionId = reportDefinitionId.Value
                    dbContext.InstrumentFormEntities.Add(instrumentForm)
                    atLeastOneChange = True
                End If

                ' SaveChanges is skipped when nothing was removed or added.
                If atLeastOneChange Then
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OperatesOnDatabase)>
        Public Sub UpdateInstrumentAdditionalReportTypes(ByVal instrumentTypeId As Integer, ByVal additionalReports As List(Of AdditionalDocumentReportEntity))
            Dim atLeastOneChange As Boolean = False
            Using dbContext = New BrateNoDataContext(_connectionString)

                ' The rows are materialised into a list so both filters below compare in memory
                ' against additionalReports.
                Dim reportDefs = (From formEntity In dbContext.AdditionalDocumentReportEntities
                                  Where formEntity.InstrumentId = instrumentTypeId
                                  Select formEntity).ToList()

                'Remove existing
                For Each reportDef In reportDefs.Where(Function(x) Not additionalReports.Any(Function(y) y.ReportDefinitionID = x.ReportDefinitionID))
                    ' Stored rows whose definition id is missing from the request are deleted. For
                    ' example, stored {1,2} and requested {2,3} removes 1, adds 3 and leaves 2
                    ' untouched. An empty list deletes every stored row.
                    dbContext.AdditionalDocumentReportEntities.Remove(reportDef)
                Next

                'Add new
                For Each report In additionalReports.Where(Function(x) Not reportDefs.Any(Function(y) y.ReportDefinitionID = x.ReportDefinitionID))
                    dbContext.AdditionalDocumentReportEntities.Add(report)
                Next

                ' SaveChanges runs even when neither loop changed anything.
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Only a positive deed type has an effect. Null, 0 or a negative value leaves any existing
        ''' association in place rather than deleting it.
        ''' </summary>
        Public Sub UpdatePT55DeedType(ByVal instrumentId As Integer, ByVal pt55StateDeedType As Integer?)

            If pt55StateDeedType.HasValue AndAlso pt55StateDeedType.Value > 0 Then
                Using dbContext = New BrateNoDataContext(_connectionString)
                    ' SingleOrDefault throws if the instrument has more than one association.
                    Dim assoc = (From stateDeedTypeAssociationEntity In dbContext.StateDeedTypeAssociationEntities
                                 Where stateDeedTypeAssociationEntity.InstrumentId = instrumentId
                                 Select stateDeedTypeAssociationEntity).SingleOrDefault

                    If assoc IsNot Nothing Then
                        ' The loaded entity is tracked, so change detection in SaveChanges picks
                        ' up this assignment without any explicit state change.
                        assoc.StateDeedTypeId = pt55StateDeedType.Value
                        dbContext.SaveChanges()
                    Else
                        Dim newAssoc = New StateDeedTypeAssociationEntity
                        newAssoc.InstrumentId = instrumentId
                        newAssoc.StateDeedTypeId = pt55StateDeedType.Value
                        dbContext.StateDeedTypeAssociationEntities.Add(newAssoc)
                        dbContext.SaveChanges()
                    End If
                End Using
            End If
        End Sub

    End Class
End Namespace
