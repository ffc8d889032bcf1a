' Stores and reads cities, subdivisions, township/range/section rows and legal records through an
' Entity Framework data context. Each method opens its own context from the stored connection
' string and disposes it before returning, so no context or change tracking is shared between
' calls. Inserts either go through the context, which lets the database assign the identity key,
' or, when insertIdentity is set, run raw SQL under IDENTITY_INSERT so the caller's own key value
' is written. Reads run their query to a list before the context is disposed; dropdown lists are
' sorted by name.
Imports System.Data.Entity
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports Microsoft.VisualBasic.FileIO
Imports BrateNo.Common.Utility
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports MoreLinq

Namespace DAL
    Partial Public Class LegalsDal
        ''' <summary>
        ''' Set once by a constructor; every method builds a fresh data context from it.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsAConstructor)>
        Public Sub New()
            ' Uses the application setting PrimaryConnectionString.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IsAConstructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddCity(cityEditITem As CityEditItem, Optional insertIdentity As Boolean = False)
            ' With insertIdentity the caller's CityId becomes the key. IDENTITY_INSERT ON and the
            ' INSERT go in one command so they run in the same batch, and a second command turns
            ' it OFF. The {0} and {1} placeholders are passed as parameters, not spliced into the
            ' text.
            Using db = New BrateNoDataContext(_connectionString)
                Dim cityEntity = New CityEntity()
                If insertIdentity Then
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Cities] ON; INSERT INTO Cities (CityId, CityName) VALUES ({0}, {1});", cityEditITem.CityId, cityEditITem.Name)
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Cities] OFF;")
                Else
                    cityEntity.CityName = cityEditITem.Name
                    db.CityEntities.Add(cityEntity)
                    db.SaveChanges()
                    ' SaveChanges fills in the database-generated key on the entity, and it is
                    ' copied back so the caller's item holds the new id. For example, if the
                    ' database assigns 57, cityEditITem.CityId becomes 57.
                    cityEditITem.CityId = cityEntity.CityId
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddCityEntity(cityEntity As CityEntity, Optional insertIdentity As Boolean = False) 'not covered by tests, doing direct SQL
            ' Same two modes as AddCity, but the caller's entity is used directly, so in the
            ' tracked path SaveChanges writes the generated CityId straight onto it.
            Using db = New BrateNoDataContext(_connectionString)
                If insertIdentity Then
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Cities] ON; INSERT INTO Cities (CityId, CityName) VALUES ({0}, {1});", cityEntity.CityId, cityEntity.CityName)
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Cities] OFF;")
                Else
                    db.CityEntities.Add(cityEntity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddLegalEntity(legalEntity As LegalEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' One SaveChanges per call, so the row is committed before the method returns.
                db.LegalEntities.Add(legalEntity)
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddLegalEntities(legals As List(Of LegalEntity))
            Using db = New BrateNoDataContext(_connectionString)
                ' All entities are added first and saved in a single SaveChanges, which Entity
                ' Framework runs in one transaction.
                db.LegalEntities.AddRange(legals)
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddSubdivision(subdivisionEditItem As SubdivisionEditItem)
            Using db = New BrateNoDataContext(_connectionString)
                ' Edit-item fields are copied by hand, including Range to Rge, Section to Sec and
                ' Township to Twp, so any new column must be mapped here too.
                Dim subdivEntity = New SubdivisionEntity()
                subdivEntity.Notes = subdivisionEditItem.Notes
                subdivEntity.Code = subdivisionEditItem.Code
                subdivEntity.Condo = subdivisionEditItem.Condo
                subdivEntity.JurisdictionId = subdivisionEditItem.JurisdictionId
                subdivEntity.Name = subdivisionEditItem.Name
                subdivEntity.Rge = subdivisionEditItem.Range
                subdivEntity.Sec = subdivisionEditItem.Section
                subdivEntity.Twp = subdivisionEditItem.Township
                subdivEntity.CityId = subdivisionEditItem.CityId
                db.SubdivisionEntities.Add(subdivEntity)
                db.SaveChanges()
                ' Copies the generated key back to the edit item, as AddCity does.
                subdivisionEditItem.SubdivisionID = subdivEntity.SubdivisionId
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddSubdivisionEntity(subdivision As SubdivisionEntity, Optional insertIdentity As Boolean = False)
            Using db = New BrateNoDataContext(_connectionString)
                If insertIdentity Then
                    ' Condo is nullable and is written as a bit: Nothing or False gives 0, True
                    ' gives 1. The parameters must stay in the same order as the column list.
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Subdivisions] ON; INSERT INTO Subdivisions (SubdivisionId, CityId, SubdivisionName, Condo, Description, SubCode, JurisdictionID, Twp, Rge, Sec, Notes) VALUES ({0}, {1}, {2}, {3}, {4}, {5}, {6}, {7}, {8}, {9}, {10});", subdivision.SubdivisionId, subdivision.CityId, subdivision.Name, If(Not subdivision.Condo.HasValue OrElse Not subdivision.Condo.Value, 0, 1), subdivision.Description, subdivision.Code, subdivision.JurisdictionId, subdivision.Twp, subdivision.Rge, subdivision.Sec, subdivision.Notes)
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Subdivisions] OFF;")
                Else
                    db.SubdivisionEntities.Add(subdivision)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddTRSEntity(townshipRangeSectionEntity As TownshipRangeSectionEntity, Optional insertIdentity As Boolean = False)
            Using db = New BrateNoDataContext(_connectionString)
                If insertIdentity Then
                    Dim statement = "SET IDENTITY_INSERT [dbo].[TRS] ON; INSERT INTO TRS (TRSID, Township, TwpDir, TwpFrac, Range, RgeDir, RgeFrac, Section, SectionTemplateId) VALUES ({0}, {1}, {2}, {3}, {4}, {5}, {6}, {7}, {8});"

                    ' SectionTemplateID is written as 0 when it has no value or is zero or
                    ' negative. For example, -3 becomes 0 and 7 stays 7.
                    db.Database.ExecuteSqlCommand(statement,
                                                  townshipRangeSectionEntity.TownshipRangeSectionID,
                                                  townshipRangeSectionEntity.Township,
                                                  townshipRangeSectionEntity.TownshipDirection,
                                                  townshipRangeSectionEntity.TownshipFraction,
                                                  townshipRangeSectionEntity.Range,
                                                  townshipRangeSectionEntity.RangeDirection,
                                                  townshipRangeSectionEntity.RangeFraction,
                                                  townshipRangeSectionEntity.Section,
                                                  If(Not townshipRangeSectionEntity.SectionTemplateID.HasValue OrElse townshipRangeSectionEntity.SectionTemplateID.Value <= 0, 0, townshipRangeSectionEntity.SectionTemplateID.Value))
                    db.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[TRS] OFF;")
                Else
                    db.TownshipRangeSectionEntities.Add(townshipRangeSectionEntity)
                    db.SaveChanges()
                End If
            End Using
        End Sub

        Public Function GetCityEntities(includeSubdivisions As Boolean) As List(Of CityEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' The query is deferred, so Include can still be added before it runs.
                Dim cities = From cityEntity In db.CityEntities Order By cityEntity.CityName Select cityEntity

                If includeSubdivisions Then
                    ' Loads each city's Subdivisions in the same query, so they are available
                    ' after the context is disposed.
                    cities = cities.Include("Subdivisions")
                End If

                ' The query runs here, inside the Using block, while the context is still open.
                Return cities.ToList
            End Using
        End Function

        Public Function DoesSubdivisionAliasExist(aliasText As String, subdivisionId As Integer) As Boolean
            Using db = New BrateNoDataContext(_connectionString)
                ' Both sides are lowered, so the match ignores case. For example, "Oak Hill"
                ' matches a stored "OAK HILL". It is also limited to the given subdivision, so the
                ' same text under another subdivision does not count.
                Return (From subdivisionAliasEntity In db.SubdivisionAliasEntities Where subdivisionAliasEntity.AliasText.ToLower = aliasText.ToLower AndAlso subdivisionAliasEntity.SubdivisionId = subdivisionId).Any
            End Using
        End Function

        Public Function GetCitiesForDropdown() As List(Of StandardComboBoxItem)
            Using db = New BrateNoDataContext(_connectionString)
                ' Names are trimmed for display, and the value is the CityId.
                Return (From c In db.CityEntities Order By c.CityName Select New StandardComboBoxItem With {.DisplayText = c.CityName.Trim, .Value = c.CityId}).ToList
            End Using
        End Function

        Public Function GetCityGridItems() As List(Of CityEditItem)
            Using db = New BrateNoDataContext(_connectionString)
                ' OriginalName starts equal to Name when the row is loaded.
                Dim cities = (From ce In db.CityEntities Select New CityEditItem With {.CityId = ce.CityId, .Name = ce.CityName, .OriginalName = ce.CityName})
                ' MoreLinq's DistinctBy works on IEnumerable, so every row is fetched and
                ' duplicates are then dropped in memory. The first item for each CityId is kept.
                Return cities.DistinctBy(Function(item) item.CityId).ToList
            End Using
        End Function

        Public Function GetLegalsByDocumentIdRange(startingId As Int64, endingId As Int64) As List(Of LegalEntity)
            ' Replaced by the query result below; it is only returned as is if the query never
            ' runs.
            Dim result = New List(Of LegalEntity)
            Using db = New BrateNoDataContext(_connectionString)
                ' The lower bound is inclusive. Rows are ordered by document, then by SortOrder
                ' within each document.
                Dim legals = From l In db.LegalEntities Where l.DocumentId >= startingId Order By l.DocumentId, l.SortOrder

                'filter by ending id?
                If endingId > 0 Then
                    ' An endingId of zero or less means there is no upper bound. For example,
                    ' start 100 with end 0 returns every document from 100 up, while end 150
                    ' returns 100 through 150 inclusive.
                    legals = legals.Where(Function(l) l.DocumentId <= endingId)
                End If
                ' Runs the query before the context is disposed.
                result = legals.ToList
            End Using
            Return result
        End Function

        Public Function GetSubdivisionCount() As Integer
            Using db = New BrateNoDataContext(_connectionString)
                Dim subdivsions = From se In db.SubdivisionEntities Select se.SubdivisionId
                ' Count on the query is translated to a database count, so subdivision rows are
                ' not loaded.
                Return subdivsions.Count
            End Using
        End Function

        ''' <summary>
        ''' Passing Nothing for cityId returns every subdivision. With a value, subdivisions whose
        ''' CityId is null are left out.
        ''' </summary>
        Public Function GetSubdivisionsForDropdown([cityId] As Long?) As List(Of StandardComboBoxItem)
            Using db = New BrateNoDataContext(_connectionString)
                Dim subdivisions = From s In db.SubdivisionEntities Order By s.Name Select s

                If [cityId].HasValue Then
                    subdivisions = subdivisions.Where(Function(s) s.CityId.HasValue AndAlso s.CityId.Value = [cityId].Value)
                End If

                ' The entities are loaded first and the projection with Trim runs in memory on the
                ' loaded list.
                Return (From r In subdivisions.ToList Select New StandardComboBoxItem With {.DisplayText = r.Name.Trim, .Value = r.SubdivisionId}).ToList
            End Using
        End Function
    End Class
End Namespace
