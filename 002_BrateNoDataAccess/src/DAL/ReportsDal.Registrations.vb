Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "Business registration and concealed pistol licence reports"

        ''' <summary>
        ''' The registration with its document, primary instrument, first owner and other owners.
        ''' </summary>
        Public Function GetBusinessRegistrationReportItem(businessRegistrationId As Integer) As BusinessRegistrationReportItem
            ' The single id is wrapped in a one-item list so that one registration is built
            ' exactly like a batch. FirstOrDefault gives Nothing when the id matches no
            ' registration or its registration has no DocumentID, because the batch query drops
            ' those rows.
            Return GetBusinessRegistrationRenewalReportData(New List(Of Integer) From {businessRegistrationId}).FirstOrDefault()
        End Function

        ''' <summary>
        ''' The registrations in the order of their ids, each as the registration form lays it out.
        ''' </summary>
        Public Function GetBusinessRegistrationRenewalReportData(businessRegistrationIds As List(Of Integer)) As List(Of BusinessRegistrationReportItem)
            Dim results As List(Of spGetBusinessRegistrationReportDataResult)
            ' ToList runs the query while this context is open. The conversion to report items
            ' happens after the context is disposed, so BuildBusinessRegistrationItem works only
            ' on rows already in memory.
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' The registration-to-document join is an inner join, so a registration whose
                ' DocumentID matches no document is also left out. The primary instrument, its
                ' instrument row and the owner whose Sort equals
                ' FIRST_BUSINESS_REGISTRATION_OWNER_SORT are left joins. A missing one leaves
                ' InstrumentName or the FirstOwner fields empty instead of dropping the row. If
                ' two primary instruments, or two owners with that sort, exist, the registration
                ' comes back once per combination. Ids listed twice still give one row, because
                ' the list is only tested with Contains.
                results = (From registration In dataContext.BusinessRegistrationEntities
                           Where businessRegistrationIds.Contains(registration.BusinessRegistrationID) AndAlso registration.DocumentID.HasValue
                           Join document In dataContext.DocumentEntities On registration.DocumentID Equals document.DocumentId
                           Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(item) item.IsPrimary) On document.DocumentId Equals docInstrument.DocumentId Into foundInstruments = Group
                           From docInstrument In foundInstruments.DefaultIfEmpty()
                           Group Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId Into foundInstrumentEntities = Group
                           From instrument In foundInstrumentEntities.DefaultIfEmpty()
                           Group Join owner In dataContext.BusinessRegistrationOwnerEntities.Where(Function(item) item.Sort = FIRST_BUSINESS_REGISTRATION_OWNER_SORT) On registration.BusinessRegistrationID Equals owner.BusinessRegistrationID Into foundOwners = Group
                           From owner In foundOwners.DefaultIfEmpty()
                           Order By registration.BusinessRegistrationID
                           Select New spGetBusinessRegistrationReportDataResult With {
                               .BusinessRegistrationID = registration.BusinessRegistrationID,
                               .DocID = registration.DocumentID,
                               .DocumentNumber = document.DocumentNumber,
                               .InstrumentName = instrument.Name,
                               .BusinessName = registration.BusinessName,
                               .BusinessType = registration.BusinessType,
                               .BusinessAddress = registration.BusinessAddress,
                               .BusinessCity = registration.BusinessCity,
                               .BusinessState = registration.BusinessState,
                               .BusinessZip = registration.BusinessZip,
                               .MailAddress = registration.MailAddress,
                               .MailCity = registration.MailCity,
                               .MailState = registration.MailState,
                               .MailZip = registration.MailZip,
                               .Phone = registration.Phone,
                               .Fax = registration.Fax,
                               .DissolutionDate = registration.DissolutionDate,
                               .ExpirationDate = registration.ExpirationDate,
                               .FirstOwnerFirstName = owner.OwnerFirstName,
                               .FirstOwnerLastName = owner.OwnerLastName,
                               .FirstOwnerAddress = owner.OwnerAddress,
                               .FirstOwnerCity = owner.OwnerCity,
                               .FirstOwnerState = owner.OwnerState,
                               .FirstOwnerPhone = owner.OwnerPhone}).ToList()
            End Using
            ' Each row becomes one report item, keeping the registration id order set by the
            ' query. This order does not follow the order of the ids passed in: ids 9, 3 come back
            ' as 3, 9.
            Return results.Select(Function(result) BuildBusinessRegistrationItem(result)).ToList()
        End Function

        ''' <summary>
        ''' Same single-id wrapper as for registrations, giving Nothing when no licence has this id.
        ''' Unlike registrations, a licence with no document is still returned, because its document
        ''' join is a left join.
        ''' </summary>
        Public Function GetCPLRenewalReportItem(cplId As Integer) As CPLRenewalReportItem
            Return GetCPLRenewalReportData(New List(Of Integer) From {cplId}).FirstOrDefault()
        End Function

        ''' <summary>
        ''' The licences with their document and primary instrument; dates as short dates, the SSN
        ''' decrypted.
        ''' </summary>
        Public Function GetCPLRenewalReportData(cplIds As List(Of Integer)) As List(Of CPLRenewalReportItem)
            ' Shared by every date field of the item: a missing date becomes an empty string,
            ' otherwise the date is written in the current culture's short date format. For
            ' example, 3 March 2021 becomes 3/3/2021 under en-US.
            Dim shortDate = Function(value As Date?) If(value.HasValue, value.Value.ToShortDateString(), String.Empty)
            Dim items As New List(Of CPLRenewalReportItem)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Every join here is a left join, so a licence with no document or no primary
                ' instrument still gives one row, with DocumentNumber, DateRecorded and
                ' InstrumentName empty. InstrumentId is cast to Integer? so the projection can
                ' carry Nothing when no instrument matched. The whole licence entity is selected
                ' so every column is at hand for the item below without listing them in the query.
                Dim rows = (From license In dataContext.ConcealedPistolLicenseEntities
                            Where cplIds.Contains(license.ConcealedPistolLicenseId)
                            Group Join document In dataContext.DocumentEntities On license.DocID Equals document.DocumentId Into foundDocuments = Group
                            From document In foundDocuments.DefaultIfEmpty()
                            Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(item) item.IsPrimary) On license.DocID Equals docInstrument.DocumentId Into foundInstruments = Group
                            From docInstrument In foundInstruments.DefaultIfEmpty()
                            Group Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId Into foundInstrumentEntities = Group
                            From instrument In foundInstrumentEntities.DefaultIfEmpty()
                            Order By license.ConcealedPistolLicenseId
                            Select license, document.DocumentNumber, document.DateRecorded, InstrumentName = instrument.Name, InstrumentId = CType(instrument.InstrumentId, Integer?)).ToList()
                ' Items are built in memory over the rows ToList already read, since short date
                ' strings, enum names and decryption are done in .NET code, not in the query.
                For Each row In rows
                    Dim license As ConcealedPistolLicenseEntity = row.license
                    ' Missing values get fixed defaults. No document gives DocumentID 0 and
                    ' RecordDateTime Date.MinValue. No instrument gives InstrumentTypeID 0, which
                    ' is filled from the instrument id. Null flags become False, and a null Sex or
                    ' Weight becomes 0. SexString always names a Genders value because Sex is
                    ' defaulted before the cast, while StatusString stays empty when Status is
                    ' null. DecryptSSN runs only for a non-blank SSN, and the stored SSN is kept
                    ' alongside it.
                    items.Add(New CPLRenewalReportItem With {
                        .ConcealedPistolLicenseID = license.ConcealedPistolLicenseId,
                        .DocumentID = license.DocID.GetValueOrDefault(),
                        .DocumentNumber = row.DocumentNumber,
                        .RecordDateTime = If(CType(row.DateRecorded, Date?), Date.MinValue),
                        .InstrumentName = row.InstrumentName,
                        .InstrumentTypeID = If(CType(row.InstrumentId, Integer?), 0),
                        .FirstName = license.FirstName,
                        .MiddleName = license.MiddleName,
                        .LastName = license.LastName,
                        .Suffix = license.Suffix,
                        .PreviousName = license.PreviousName,
                        .BirthDate = shortDate(license.BirthDate),
                        .DayPhone = license.DayPhone,
                        .SSN = license.SSN,
                        .DecryptedSSN = If(String.IsNullOrWhiteSpace(license.SSN), String.Empty, DecryptSSN(license.SSN)),
                        .DriverLicenseNumber = license.DriverLicenseNumber,
                        .PermitNumber = license.PermitNumber,
                        .ApplicationDate = shortDate(license.ApplicationDate),
                        .GunBoardDate = shortDate(license.GunBoardDate),
                        .IssueDate = shortDate(license.IssueDate),
                        .ExpirationDate = shortDate(license.ExpirationDate),
                        .SuspendedDate = shortDate(license.SuspendedDate),
                        .DeniedDate = shortDate(license.DeniedDate),
                        .Duplicate = license.Duplicate.GetValueOrDefault(),
                        .Renewal = license.Renewal.GetValueOrDefault(),
                        .PistolFreeZone = license.PistolFreeZone.GetValueOrDefault(),
                        .ResidentAddress = license.ResidentAddress,
                        .ResidentCity = license.ResidentCity,
                        .ResidentZip = license.ResidentZip,
                        .Race = license.Race,
                        .Sex = license.Sex.GetValueOrDefault(),
                        .SexString = CType(license.Sex.GetValueOrDefault(), Genders).ToString(),
                        .Height = license.Height,
                        .Weight = license.Weight.GetValueOrDefault(),
                        .EyeColor = license.EyeColor,
                        .HairColor = license.HairColor,
                        .Status = license.Status.GetValueOrDefault(),
                        .StatusString = If(license.Status.HasValue, CType(license.Status.Value, CPLStatuses).ToString(), String.Empty)})
                Next
            End Using
            ' Items follow licence id order. The list is empty, not Nothing, when no id matched.
            Return items
        End Function

#End Region

    End Class

End Namespace
