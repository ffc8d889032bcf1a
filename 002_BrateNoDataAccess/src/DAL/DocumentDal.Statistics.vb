' Statistics and lookup queries for the DocumentDal class, plus a helper that tallies e-recording
' vendors into a recording-volume data point. Each public method opens its own data context on
' _connectionString inside a Using block. It materializes its result before returning, so no query
' runs after the context is disposed. Image counting relies on GetPrivateImageTypeIds to decide
' which image types to leave out.
#Region "Imports"

Imports System.Data.Entity
Imports System.Data.Entity.SqlServer
Imports System.Runtime.CompilerServices
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Analytics
Imports BrateNo.Common.POCO.Documents
Imports BrateNo.Common.POCO.Fees
Imports BrateNo.Common.POCO.Listing
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.PageSetup
Imports BrateNo.Common.POCO.SearchOptions
Imports BrateNo.Common.Restrictions
Imports BrateNo.Common.Utilities
Imports MoreLinq
Imports Entity = BrateNo.Common.Entities

#End Region

Namespace DAL

    Partial Public Class DocumentDal

#Region "Constants"


#End Region

#Region "Variables"

#End Region

#Region "Methods"

#Region "Analytics"

#Region "Revenue"

#Region "Data Point Helpers"

        ''' <summary>
        ''' Each matched item adds one to the breakdown entry whose VendorName equals its vendor, or
        ''' creates a new entry with count 1, so vendors A, A, B give A:2 and B:1. A new entry takes
        ''' "Unknown" when the vendor is blank. SingleOrDefault throws if two entries share a name.
        ''' A Nothing list leaves dataPoint unchanged.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCode)>
        Private Sub _LoadERecordingBreakdownsForRecordingVolumeBySource(dataPoint As RecordingVolumeBySourceDataPoint, matchedItems As List(Of InitialRecordingVolumeBySourceDataPoint))

            If Not matchedItems Is Nothing Then
                For Each matchedItem As InitialRecordingVolumeBySourceDataPoint In matchedItems
                    Dim eRecordingBreakdownItem As RecordingVolumeBySourceERecordingBreakdown = dataPoint.eRecordingVendorBreakdown.SingleOrDefault(Function(eRecordingBreakdown) eRecordingBreakdown.VendorName = matchedItem.ERecordingVendor)
                    If Not eRecordingBreakdownItem Is Nothing Then
                        eRecordingBreakdownItem.DocumentCount += 1
                    Else
                        dataPoint.eRecordingVendorBreakdown.Add(New RecordingVolumeBySourceERecordingBreakdown() With {.DocumentCount = 1, .VendorName = If(String.IsNullOrWhiteSpace(matchedItem.ERecordingVendor), "Unknown", matchedItem.ERecordingVendor)})
                    End If
                Next

            End If

        End Sub

#End Region

#End Region

#End Region

#Region "Document Entities"

        Public Function GetEarliestDocumentRecordedDate() As DateTime

            Using brateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' Min over the nullable date yields Nothing when there are no documents or none
                ' has a date, and DateTime.MinValue is then returned.
                Return (From document As Entity.DocumentEntity In brateNoDataContext.DocumentEntities Select document.DateRecorded).Min().GetValueOrDefault()

            End Using

        End Function

#End Region

#Region "Images"

        Public Function GetImagesForDocument(documentId As Integer) As List(Of Entity.ImageEntity)

            Using brateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' The inner join drops images whose ImageTypeId has no matching type row.
                ' IsPrivate is projected and then discarded, so private images are returned along
                ' with the rest.
                Return (From image As Entity.ImageEntity In brateNoDataContext.ImageEntities
                        Join imageType As Entity.ImageTypeEntity In brateNoDataContext.ImageTypeEntities On image.ImageTypeId Equals imageType.ImageTypeId
                        Where image.DocumentId = documentId
                        Select New With {.ImageEntity = image, .IsPrivate = imageType.IsPrivate}).Select(Function(result) result.ImageEntity).ToList()

            End Using

        End Function

#End Region

#Region "Document Listing"

        Public Function GetRecordingYearsForSelection() As List(Of StandardComboBoxItem)

            Using brateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' Documents without a recorded date are excluded in the database, so the Value
                ' reads in the next projection cannot fail.
                Dim dbQuery As IQueryable(Of Entity.DocumentEntity) = From documentEntity In brateNoDataContext.DocumentEntities Where documentEntity.DateRecorded.HasValue
                Dim wideQuery As IQueryable(Of StandardComboBoxItem) = From documentEntity In dbQuery Select New StandardComboBoxItem With {.DisplayText = CStr(documentEntity.DateRecorded.Value.Year), .Value = documentEntity.DateRecorded.Value.Year}

                ' MoreLinq's DistinctBy works on the enumerated rows, so one item per dated
                ' document is read before duplicates are removed in memory. Years 2019, 2021, 2019
                ' end up as 2021, 2019, newest first.
                Return wideQuery.DistinctBy(Function(item) item.Value).OrderByDescending(Function(item) item.Value).ToList()

            End Using

        End Function

        Public Function GetTotalImageCountForDocuments(documentIds As List(Of Integer), includePrivateImages As Boolean) As Integer

            Using brateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' The Contains call is translated into an SQL IN over documentIds. Whole image
                ' rows are loaded, so both counts below are taken in memory on the same list.
                Dim dbQuery As IQueryable(Of Entity.ImageEntity) = From imageEntity In brateNoDataContext.ImageEntities Where documentIds.Contains(CInt(imageEntity.DocumentId)) Select imageEntity
                Dim resultSet = dbQuery.ToList()

                Dim imageCount As Integer = resultSet.Count

                ' With private images excluded, the count keeps only images whose type id is
                ' absent from the private list. For example, 5 images of which 2 have private
                ' types give 3.
                If Not includePrivateImages Then

                    Dim targetTypeIds As List(Of Integer) = GetPrivateImageTypeIds()
                    imageCount = resultSet.Where(Function(image) Not targetTypeIds.Contains(image.ImageTypeId)).Count()

                End If

                Return imageCount

            End Using

        End Function

#End Region

#Region "Other"

        Public Function GetUCCDescription(documentId As Integer) As String

            Using brateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                Dim dbQuery As IQueryable(Of String) = From documentEntity As Entity.DocumentEntity In brateNoDataContext.DocumentEntities Where documentEntity.DocumentId = documentId Select documentEntity.UCCDescription
                ' SingleOrDefault returns Nothing both when no document has this id and when its
                ' UCCDescription is null. Either way the caller receives an empty string.
                Dim ucc As String = dbQuery.SingleOrDefault()
                Return If(ucc Is Nothing, String.Empty, ucc)

            End Using

        End Function

#End Region

#End Region

    End Class

End Namespace
