Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace DAL
    Partial Public Class InstrumentDal

        ''' <summary>
        ''' The instruments by name with their settings, book type, custom field group, schemas,
        ''' groups, state deed type and form formats. The criteria's departments, groups, book
        ''' type and document/non-document choice narrow the list; inactive instruments show only
        ''' when asked for.
        ''' </summary>
        Public Function GetInstrumentListing(criteria As InstrumentCriteria) As List(Of InstrumentListItem)
            ' These are declared outside the Using so that the rows and every lookup table are
            ' still available to the mapping after the context is disposed.
            Dim rows As List(Of InstrumentEntity)
            Dim bookTypes, fieldGroups, schemas, deedTypes As Dictionary(Of Integer, String)
            Dim deedTypeIds As Dictionary(Of Integer, Integer)
            Dim groupIds As ILookup(Of Integer, Integer)
            Using context As New Data.BrateNoDataContext(_connectionString)
                Dim query = context.InstrumentEntities.AsQueryable()
                ' An instrument whose Active is null fails this test as well, so it is left out
                ' unless inactive instruments are included.
                If Not criteria.IncludeInactive Then query = query.Where(Function(instrument) instrument.Active = True)
                If criteria.OnlyDocumentItems Then query = query.Where(Function(instrument) instrument.IsDocumentType = True)
                ' This filter and the one above are applied independently. Setting both
                ' OnlyDocumentItems and OnlyNonDocumentItems therefore always gives an empty list.
                If criteria.OnlyNonDocumentItems Then query = query.Where(Function(instrument) Not (instrument.IsDocumentType = True))
                If criteria.BookTypeFilter.HasValue Then
                    ' The value is copied into a local so the expression captures a plain integer
                    ' rather than reading criteria inside the query.
                    Dim bookTypeId = criteria.BookTypeFilter.Value
                    query = query.Where(Function(instrument) instrument.BookTypeId = bookTypeId)
                End If
                ' A Nothing or empty department list means no department filtering. Any keeps an
                ' instrument linked to several listed departments once, where a join would repeat
                ' it.
                If criteria.DepartmentFilters IsNot Nothing AndAlso criteria.DepartmentFilters.Any() Then
                    Dim departments = criteria.DepartmentFilters
                    query = query.Where(Function(instrument) context.DepartmentInstrumentEntities.Any(Function(link) link.InstrumentID = instrument.InstrumentId AndAlso departments.Contains(link.DepartmentId.Value)))
                End If
                If criteria.InstrumentGroupFilter.HasValue Then
                    ' The group filter works the same way: a linking row must exist for this
                    ' instrument and group.
                    Dim groupId = criteria.InstrumentGroupFilter.Value
                    query = query.Where(Function(instrument) context.InstrumentGroupInstrumentEntities.Any(Function(link) link.InstrumentId = instrument.InstrumentId AndAlso link.InstrumentGroupId = groupId))
                End If
                ' This runs the filtered query, sorted by name. Every other table below is read
                ' whole, with no filter.
                rows = query.OrderBy(Function(instrument) instrument.Name).ToList()
                ' The four lookup tables let names be resolved in memory without a join per row.
                ' ToDictionary throws if a table holds the same id twice.
                bookTypes = context.BookTypeEntities.ToDictionary(Function(item) item.BookTypeId, Function(item) item.TypeName)
                fieldGroups = context.CustomFieldGroupEntities.ToDictionary(Function(item) item.FieldGroupID, Function(item) item.GroupName)
                schemas = context.WorkflowSchemaEntities.ToDictionary(Function(item) item.SchemaId, Function(item) item.SchemaName)
                deedTypes = context.StateDeedTypeEntities.ToDictionary(Function(item) item.StateDeedTypeId, Function(item) item.Description)
                ' ToList comes first, so the grouping runs in memory. An instrument with several
                ' deed type associations keeps whichever row came first, and no ordering fixes
                ' which; e.g. instrument 7 linked to deed types 2 and 5 may get either.
                deedTypeIds = context.StateDeedTypeAssociationEntities.ToList().GroupBy(Function(item) item.InstrumentId).ToDictionary(Function(group) group.Key, Function(group) group.First().StateDeedTypeId)
                ' A lookup returns an empty sequence for a missing key. An instrument with no
                ' groups therefore gets an empty InstrumentGroupIds, and unlike the dictionaries
                ' it needs no ContainsKey check.
                groupIds = context.InstrumentGroupInstrumentEntities.ToList().ToLookup(Function(item) item.InstrumentId, Function(item) item.InstrumentGroupId)
            End Using

            ' The mapping runs in memory on the loaded rows. A null id becomes 0, and its name
            ' becomes an empty string when the id is null or absent from its table; e.g. a null
            ' BookTypeId gives BookTypeID 0 and BookType "". Both schema ids resolve through the
            ' workflow schema table. ReceiptItemOnly is the negation of IsDocumentType, so a null
            ' flag makes it True. PT55StateDeedTypeId stays Nothing when the instrument has no
            ' association.
            Return rows.Select(Function(instrument) New InstrumentListItem With {
                .InstrumentID = instrument.InstrumentId,
                .InstrumentName = instrument.Name,
                .InstrumentDisplayName = instrument.Name,
                .InstrumentCode = instrument.Code,
                .Active = instrument.Active.GetValueOrDefault(),
                .BookTypeID = instrument.BookTypeId.GetValueOrDefault(),
                .BookType = If(instrument.BookTypeId.HasValue AndAlso bookTypes.ContainsKey(instrument.BookTypeId.Value), bookTypes(instrument.BookTypeId.Value), String.Empty),
                .IsDocumentType = instrument.IsDocumentType.GetValueOrDefault(),
                .ReceiptItemOnly = Not instrument.IsDocumentType.GetValueOrDefault(),
                .GrantorLabel = instrument.Party1,
                .GranteeLabel = instrument.Party2,
                .UseInstrumentsLabelDefinitions = instrument.HasLabelsDefined,
                .PrimaryDocumentLabel = instrument.DocLabel,
                .SecondaryDocumentLabel = instrument.DocumentLabel2,
                .CustomFieldGroupId = instrument.FieldGroupId.GetValueOrDefault(),
                .CustomFieldGroup = If(instrument.FieldGroupId.HasValue AndAlso fieldGroups.ContainsKey(instrument.FieldGroupId.Value), fieldGroups(instrument.FieldGroupId.Value), String.Empty),
                .WorkflowSchemaID = instrument.WorkflowSchemaId.GetValueOrDefault(),
                .WorkflowSchema = If(instrument.WorkflowSchemaId.HasValue AndAlso schemas.ContainsKey(instrument.WorkflowSchemaId.Value), schemas(instrument.WorkflowSchemaId.Value), String.Empty),
                .ERecordingSchemaID = instrument.ERecordingSchemaId.GetValueOrDefault(),
                .ERecordingSchema = If(instrument.ERecordingSchemaId.HasValue AndAlso schemas.ContainsKey(instrument.ERecordingSchemaId.Value), schemas(instrument.ERecordingSchemaId.Value), String.Empty),
                .CanRelease = instrument.CanRelease,
                .RestrictFromPublic = instrument.Restricted,
                .ExportToIDoc = instrument.ExportToiDoc.GetValueOrDefault(),
                .AllowInERecording = instrument.ERecord.GetValueOrDefault(),
                .InstrumentGroupIds = groupIds(instrument.InstrumentId).ToList(),
                .ShowMainTab = instrument.ShowMainTab.GetValueOrDefault(),
                .ShowFeesTab = instrument.ShowFeeTab.GetValueOrDefault(),
                .ShowRelatingTab = instrument.ShowRelatingTab.GetValueOrDefault(),
                .ShowLegalsTab = instrument.ShowLegalsTab.GetValueOrDefault(),
                .ShowExtendedTab = instrument.ShowExtendedTab.GetValueOrDefault(),
                .ShowAssessorNumbersTab = instrument.ShowAssessorTab.GetValueOrDefault(),
                .ShowCollateralTab = instrument.ShowCollateralTab.GetValueOrDefault(),
                .ShowBirthTab = instrument.ShowBirthTab.GetValueOrDefault(),
                .ShowDeathTab = instrument.ShowDeathTab.GetValueOrDefault(),
                .ShowConcealedPistolLicenseTab = instrument.ShowCPLTab.GetValueOrDefault(),
                .ShowBusinessRegistrationTab = instrument.ShowBusinessRegistrationTab.GetValueOrDefault(),
                .ShowNotesTab = instrument.ShowNotesTab,
                .ShowMyDecTab = instrument.ShowMyDecTab,
                .LienSearchReport = instrument.LienSearch.GetValueOrDefault(),
                .SalesReport = instrument.SalesReport.GetValueOrDefault(),
                .MortgageRegistrationReport = instrument.MortgageRegistration.GetValueOrDefault(),
                .PT55Report = instrument.PT55.GetValueOrDefault(),
                .PT55StateDeedTypeId = If(deedTypeIds.ContainsKey(instrument.InstrumentId), deedTypeIds(instrument.InstrumentId), CType(Nothing, Integer?)),
                .PT55StateDeedType = If(deedTypeIds.ContainsKey(instrument.InstrumentId) AndAlso deedTypes.ContainsKey(deedTypeIds(instrument.InstrumentId)), deedTypes(deedTypeIds(instrument.InstrumentId)), String.Empty)}).ToList()
        End Function

        ''' <summary>
        ''' The active fee items of the fee structure the department charges for the instrument.
        ''' </summary>
        Public Function GetFeeItemsForDepartmentAndInstrument(instrumentId As Integer, departmentId As Integer) As List(Of FeeItemEntity)
            Using context As New Data.BrateNoDataContext(_connectionString)
                ' The join goes through the department-instrument link's FeeStructureID. A missing
                ' link, or a structure with no active items, gives an empty list.
                Return (From link In context.DepartmentInstrumentEntities
                        Join feeItem In context.FeeItemEntities On link.FeeStructureID Equals feeItem.FeeStructureId
                        Where link.DepartmentId = departmentId AndAlso link.InstrumentID = instrumentId AndAlso feeItem.Active
                        Order By feeItem.Name
                        Select feeItem).ToList()
            End Using
        End Function

        Public Function DoesInstrumentHaveFeeItemsForDepartment(instrumentId As Integer, departmentId As Integer) As Boolean
            ' This reuses the full query and calls Any on the materialized list, so it loads every
            ' active fee item just to answer yes or no.
            Return GetFeeItemsForDepartmentAndInstrument(instrumentId, departmentId).Any()
        End Function

    End Class
End Namespace
