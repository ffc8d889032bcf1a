Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DepartmentDal

        ''' <summary>
        ''' The department's name, or Nothing for an unknown id.
        ''' </summary>
        Public Function GetDepartmentName(departmentId As Integer) As String
            Using context As New BrateNoDataContext(_connectionString)
                ' FirstOrDefault does not throw on duplicate ids, and an unknown id gives Nothing
                ' because String is a reference type.
                Return (From d In context.DepartmentEntities
                        Where d.DepartmentId = departmentId
                        Select d.DepartmentName).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The department with this code; when activeOnly is set, an inactive one is not returned.
        ''' </summary>
        Public Function GetDepartmentByCode(departmentCode As String, activeOnly As Boolean) As DepartmentEntity
            Using context As New BrateNoDataContext(_connectionString)
                ' When activeOnly is False, the OrElse short-circuits and the active test is
                ' skipped. When it is True, a null IsActive counts as inactive. With no Order By,
                ' it is not fixed which of several departments sharing a code is returned. The
                ' entity is returned as is, not translated.
                Return (From d In context.DepartmentEntities
                        Where d.DepartmentCode = departmentCode AndAlso
                              (Not activeOnly OrElse (d.IsActive.HasValue AndAlso d.IsActive.Value))
                        Select d).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The instruments linked to the department, with their names and fee structures.
        ''' </summary>
        Public Function GetDepartmentInstruments(departmentId As Integer) As List(Of DepartmentInstrument)
            Using context As New BrateNoDataContext(_connectionString)
                ' The inner join drops any link row whose instrument row is missing. DepartmentId
                ' is filled from the parameter, which the Where guarantees equals the link's own
                ' value.
                Return (From di In context.DepartmentInstrumentEntities
                        Join i In context.InstrumentEntities On di.InstrumentID Equals i.InstrumentId
                        Where di.DepartmentId = departmentId
                        Order By i.Name
                        Select New DepartmentInstrument With {
                            .DepartmentInstrumentId = di.DepartmentInstrumentId,
                            .DepartmentId = departmentId,
                            .InstrumentId = i.InstrumentId,
                            .InstrumentName = i.Name,
                            .FeeStructureId = di.FeeStructureID
                        }).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Every active department, marked Selected where the instrument is linked to it, with the
        ''' fee structure that link uses.
        ''' </summary>
        Public Function GetDepartmentsForEditInstrumentFormGrid(instrumentId As Integer) As List(Of EditInstrumentDepartmentGridItem)
            Using context As New BrateNoDataContext(_connectionString)
                ' Only id and name are read into an anonymous type, and the list is loaded before
                ' the links so both can be matched in memory.
                Dim departments = (From d In context.DepartmentEntities
                                   Where d.IsActive.HasValue AndAlso d.IsActive.Value
                                   Order By d.DepartmentName
                                   Select d.DepartmentId, d.DepartmentName).ToList()
                ' These are the instrument's links in every department. Links to inactive
                ' departments are loaded but never shown, because only the active list is walked
                ' below.
                Dim links = (From di In context.DepartmentInstrumentEntities
                             Where di.InstrumentID = instrumentId
                             Select di).ToList()

                Return departments.Select(Function(d)
                                              ' If a department has more than one link to the
                                              ' instrument, the first one loaded decides Selected
                                              ' and the fee structure.
                                              Dim link = links.FirstOrDefault(Function(item) item.DepartmentId = d.DepartmentId)
                                              ' FeeStructureId stays Nothing for unlinked
                                              ' departments, so the grid can tell "no link" apart
                                              ' from a link with a structure.
                                              Return New EditInstrumentDepartmentGridItem With {
                                                  .DepartmentId = d.DepartmentId,
                                                  .DepartmentName = d.DepartmentName,
                                                  .Selected = link IsNot Nothing,
                                                  .FeeStructureId = If(link IsNot Nothing, link.FeeStructureID, Nothing)
                                              }
                                          End Function).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The fee structure set for the instrument in the department, with its active fee items;
        ''' Nothing when the instrument has none there.
        ''' </summary>
        Public Function GetFeeStructureForDepartmentAndInstrument(departmentId As Integer, instrumentId As Integer) As FeeStructure
            Using context As New BrateNoDataContext(_connectionString)
                ' The result is Nothing both when no link row exists and when the link's
                ' FeeStructureID is null. Either way the method returns Nothing below.
                Dim structureId As Integer? = (From di In context.DepartmentInstrumentEntities
                                                  Where di.DepartmentId = departmentId AndAlso di.InstrumentID = instrumentId
                                                  Select di.FeeStructureID).FirstOrDefault()
                If Not structureId.HasValue Then Return Nothing

                Dim feeStructureEntity = (From fs In context.FeeStructureEntities
                                          Where fs.FeeStructureID = structureId.Value
                                          Select fs).FirstOrDefault()
                ' A link that points to a fee structure row that no longer exists also yields
                ' Nothing rather than an empty structure.
                If feeStructureEntity Is Nothing Then Return Nothing

                ' The fee items are loaded here, before the context is disposed. Only active items
                ' are included, in name order. The structure itself is returned even if inactive,
                ' with IsActive False.
                Return New FeeStructure With {
                    .FeeStructureId = feeStructureEntity.FeeStructureID,
                    .Name = feeStructureEntity.Name,
                    .IsActive = feeStructureEntity.Active,
                    .RequirePagesInput = feeStructureEntity.RequirePagesInput,
                    .FeeItems = (From fi In context.FeeItemEntities
                                 Where fi.FeeStructureId = feeStructureEntity.FeeStructureID AndAlso fi.Active
                                 Order By fi.Name
                                 Select New FeeItem With {
                                     .FeeItemId = fi.FeeItemId,
                                     .FeeStructureId = fi.FeeStructureId,
                                     .AccountId = fi.AccountId,
                                     .Name = fi.Name,
                                     .Formula = fi.Formula,
                                     .IsActive = fi.Active,
                                     .LabelCode = fi.LabelCode,
                                     .SeparateLineItem = fi.SeparateLineItem,
                                     .IncludeInMortgageRegistrationReportTotals = fi.MortgageRegReport
                                 }).ToList()
                }
            End Using
        End Function

        ''' <summary>
        ''' The department's settings and instruments, or Nothing for an unknown id.
        ''' </summary>
        Public Function GetDepartment(departmentId As Integer) As Department
            Using context As New BrateNoDataContext(_connectionString)
                ' SingleOrDefault throws if two departments share the id.
                Dim entity = (From d In context.DepartmentEntities Where d.DepartmentId = departmentId Select d).SingleOrDefault()
                If entity Is Nothing Then Return Nothing

                ' Nullable flags become False when null. NextIncremental stays nullable:
                ' _GetNextDocumentNumber treats a null counter as 1, and
                ' _IncrementDepartmentNextAvailableDocumentNumber leaves it null.
                ' ResetIncrementalAtStartOfYear mirrors the flag that
                ' ResetNextAvailableDocumentNumberForApplicableDepartments selects on.
                Return New Department With {
                    .DepartmentId = entity.DepartmentId,
                    .Name = entity.DepartmentName,
                    .Code = entity.DepartmentCode,
                    .OfficeName = entity.OfficeName,
                    .ExportToiDoc = entity.ExportToiDoc.GetValueOrDefault(),
                    .ExportToDALDADEX = entity.ExportToDALDADEX.GetValueOrDefault(),
                    .ShowValidatedDate = entity.ShowValidatedDate.GetValueOrDefault(),
                    .ShowValidatedTodayOnSearch = entity.ShowValidatedTodayOnSearch.GetValueOrDefault(),
                    .ShowOtherValidatedDateOnSearch = entity.ShowOtherValidatedDateOnSearch.GetValueOrDefault(),
                    .DateValidatedOnSearch = entity.DateValidatedOnSearch,
                    .UseAutoNumbering = entity.UseAutoNumber.GetValueOrDefault(),
                    .UseAutoNumberingForDirectIndexing = entity.UseAutoNumberDirectIndex.GetValueOrDefault(),
                    .AutoDocumentNumberingFormat = entity.DocumentNumberFormat,
                    .NextIncremental = entity.NextAvailableNumber,
                    .ResetIncrementalAtStartOfYear = entity.ResetNextAvailableDocumentNumberYearly,
                    .ManualDocumentNumberingInputMask = entity.DocumentNumberMask,
                    .Instruments = (From di In context.DepartmentInstrumentEntities
                                    Join i In context.InstrumentEntities On di.InstrumentID Equals i.InstrumentId
                                    Where di.DepartmentId = departmentId
                                    Order By i.Name
                                    Select New InstrumentLite With {.InstrumentId = i.InstrumentId, .InstrumentName = i.Name}).ToList()
                }
            End Using
        End Function

    End Class
End Namespace
