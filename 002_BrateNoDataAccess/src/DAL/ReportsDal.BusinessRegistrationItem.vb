' Reads data for the business-registration report. One method loads the legal entities for a set
' of document ids, querying at most 1000 ids at a time. The other turns one stored-procedure
' result row into a report item. The legal-entity query loads each entity's subdivision and city
' and sorts by SortOrder before removing duplicates within each batch. Building an item formats
' dates and phone numbers as display strings and fetches the registration's other owners through
' two further methods of the class.
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.Mappers
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.DesignerObjects

Imports System.Data.Entity
Imports MoreLinq
Imports CallType = BrateNo.Common.Enums.CallType
Imports BrateNo.Common.Reports.Report

Namespace DAL
    Partial Public Class ReportsDal
#Disable Warning IDE0044  ' Add readonly modifier
#Enable Warning IDE0044  ' Add readonly modifier

        <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverageAttribute(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.LegacyMethod)>
        Public Function _GetLegalsForDocuments(documentIds As List(Of Integer)) As List(Of LegalEntity)
            Dim resultList As New List(Of LegalEntity)
            Using ent = New Data.BrateNoDataContext(_connectionString)
                ' Working copy of the ids; the loop removes each batch from its front, so the
                ' caller's list is left unchanged.
                Dim documnetIDs = New List(Of Integer)
                Dim count = documentIds.Count
                Dim index = 0
                documnetIDs.AddRange(documentIds)
                ' index counts the ids already handled. With 2500 ids the batches hold 1000, 1000
                ' and 500, index reaches 2500 and the loop stops. An empty input runs no query and
                ' returns an empty list.
                While (index < count)
                    ' Capping each batch keeps the Contains list, which becomes part of the
                    ' database query, to at most 1000 values.
                    Dim iterationIds = documnetIDs.Take(1000).ToList()
                    index += iterationIds.Count
                    documnetIDs.RemoveRange(0, iterationIds.Count)
                    ' Include loads the subdivision and city in the same query, so they are
                    ' present on the returned entities after the Using block disposes the context.
                    Dim result = (From legalEntity In ent.LegalEntities Where iterationIds.Contains(legalEntity.DocumentId) _
                        Order By legalEntity.SortOrder _
                           Select legalEntity).Include(Function(legal) legal.SubdivisionEntity) _
                                              .Include(Function(legal) legal.CityEntity)
                    ' DistinctBy keeps the first legal for each SortOrder of each document within this batch only.
                    ' Duplicates across batches remain.
                    resultList.AddRange(result.ToList().DistinctBy(Function(f) New With {Key f.DocumentId, Key f.SortOrder}))
                End While
            End Using
            Return resultList
        End Function

        ''' <summary>
        ''' Missing dissolution or expiration dates, fax or phone values become empty strings, and
        ''' dates use the current culture's short date format. DocID must have a value, since its
        ''' Value is read without a check.
        ''' </summary>
        Private Function BuildBusinessRegistrationItem(result As spGetBusinessRegistrationReportDataResult) As BusinessRegistrationReportItem
            ' Building Owners runs a further lookup for each item, keyed by
            ' BusinessRegistrationID, then translates the entities it returns into the item's
            ' owner list.
            Return New BusinessRegistrationReportItem With {
                    .BusinessAddress = result.BusinessAddress,
                    .BusinessCity = result.BusinessCity,
                    .BusinessName = result.BusinessName,
                    .BusinessRegistrationID = result.BusinessRegistrationID,
                    .BusinessState = result.BusinessState,
                    .BusinessType = result.BusinessType,
                    .BusinessZip = result.BusinessZip,
                    .DissolutionDate = If(result.DissolutionDate IsNot Nothing,
                                        result.DissolutionDate.Value.ToShortDateString(),
                                        String.Empty),
                    .DocumentID = result.DocID.Value,
                    .DocumentNumber = result.DocumentNumber,
                    .ExpirationDate = If(result.ExpirationDate IsNot Nothing,
                                        result.ExpirationDate.Value.ToShortDateString(),
                                        String.Empty),
                    .Fax = If(result.Fax IsNot Nothing,
                                        FormatHelpers.FormatPhoneNumber(result.Fax),
                                        String.Empty),
                    .FirstOwnerAddress = result.FirstOwnerAddress,
                    .FirstOwnerCity = result.FirstOwnerCity,
                    .FirstOwnerFullName = FormatHelpers.FormatName(result.FirstOwnerFirstName, String.Empty,
                                                  result.FirstOwnerLastName, String.Empty),
                    .FirstOwnerPhone = If(result.FirstOwnerPhone IsNot Nothing,
                                                  FormatHelpers.FormatPhoneNumber(result.FirstOwnerPhone),
                                                  String.Empty),
                    .FirstOwnerState = result.FirstOwnerState,
                    .InstrumentName = result.InstrumentName,
                    .MailAddress = result.MailAddress,
                    .MailCity = result.MailCity,
                    .MailState = result.MailState,
                    .MailZip = result.MailZip,
                    .Owners = Me._TranslateBusinessRegistrationOwnerEntites(Me._GetBusinessRegistrationOtherOwnerEntities(result.BusinessRegistrationID)),
                    .Phone = If(result.Phone IsNot Nothing,
                                        FormatHelpers.FormatPhoneNumber(result.Phone),
                                        String.Empty)
                        }
        End Function
    End Class
End Namespace
