Imports System.IO
Imports System.Xml.Linq
Imports BrateNo.DALDADEX
Imports Xunit

''' <summary>
''' Recorded documents leaving the office and coming back: the DALDADEX export plug-in (005) and
''' the import of exported XML (007), each on a fresh database.
''' </summary>
Public Class ExportImportTests

    ''' <summary>
    ''' A recorded warranty deed in the Recorder department (marked for DALDADEX) with two parties,
    ''' a legal and a page image, relating to a mortgage in the Clerk department; a third document
    ''' in the Clerk department stands alone.
    ''' </summary>
    Private Shared Function _RecordDocuments(resourcePath As String) As String
        Dim connectionString = TestDatabase.Create()
        Dim imageFolder = Path.Combine(resourcePath, "Images", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(imageFolder)
        File.WriteAllBytes(Path.Combine(imageFolder, "2024-000101-0001.tif"), New Byte() {73, 73, 42, 0})
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                command.CommandText =
                    "INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resourcePath & "');" &
                    "INSERT INTO Options (OptionKey, OptionValue) VALUES ('daldadex_countyid', '27');" &
                    "INSERT INTO Departments (DeptID, DeptName, Active, ExportToDALDADEX) VALUES (101, 'Recorder', 1, 1);" &
                    "INSERT INTO Departments (DeptID, DeptName, Active, ExportToDALDADEX) VALUES (102, 'Clerk', 1, 0);" &
                    "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType) VALUES (101, 'Warranty Deed', 1, 1);" &
                    "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType) VALUES (102, 'Mortgage', 1, 1);" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages, Notes) VALUES (101, '2024-000101', 101, '2024-03-07 10:15:00', '2024-03-07 10:15:00', 1, 'Lot split');" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (102, '2024-000102', 102, '2024-03-07 10:20:00', '2024-03-07 10:20:00', 2);" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (103, '2024-000103', 102, '2024-03-08 09:00:00', '2024-03-08 09:00:00', 1);" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (101, 101, 1, '12', '345');" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (102, 102, 1, '12', '346');" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (103, 102, 1, '12', '347');" &
                    "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (101, 'SMITH JOHN', 1, 1);" &
                    "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (101, 'JONES MARY', 2, 2);" &
                    "INSERT INTO Legals (DocID, Block, Lot, Sec, Twp, Rge, Legal) VALUES (101, '3', '7', '12', '139', '50', 'Lot 7 Block 3 Original Townsite');" &
                    "INSERT INTO RelatedDocs (DocID, RelatedDocID, RelatedDocNumber) VALUES (101, 102, '2024-000102');" &
                    "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber) VALUES (101, 'Recorder\2024\Mar\07', '2024-000101-0001.tif', 1);"
                command.ExecuteNonQuery()
            End Using
        End Using
        Return connectionString
    End Function

    Private Shared Function _NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub DaldadexExportWritesTheMarkedDepartmentsDocumentsAndWhatTheyRelateTo()
        Dim folder = _NewFolder()
        Dim connectionString = _RecordDocuments(Path.Combine(folder, "res"))
        Dim exportPath = Path.Combine(folder, "out")
        Directory.CreateDirectory(exportPath)

        Dim exporter As New BrateNo.Utilities.Exporter(connectionString)
        Dim docs As Collection
        Using form As New frmExport
            form.Exporter = exporter
            form.radSinceLastExport.Checked = False
            form.radEntireDB.Checked = True
            Dim dc As New BrateNoDataDC(exporter.ConnectionStringLinq)
            docs = form.GetDocs(dc)
            exporter.DoExport(docs, dc, exportPath, False)
        End Using

        Assert.Equal({"101", "102"}, docs.Cast(Of String).OrderBy(Function(id) id).ToArray())
        Assert.Equal({"2024-000101", "2024-000102"}, exporter.ExportedDocs.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DocNumber"))).OrderBy(Function(n) n).ToArray())

        Dim exportFolder = Directory.GetDirectories(exportPath, "DALDADEX_27_*").Single()
        Dim deed = XElement.Load(Path.Combine(exportFolder, "2024-000101.xml"))
        Assert.Equal("Warranty Deed", deed.@Type)
        Assert.Equal({"SMITH JOHN", "JONES MARY"}, deed.Elements("Party").Select(Function(p) p.@Name).ToArray())
        Assert.Equal("3", deed.Element("Legal").@Block)
        Assert.Equal("2024-000102", deed.Element("RelatedDocument").@Number)
        Assert.True(File.Exists(Path.Combine(exportFolder, "Images", "2024-000101_1.tif")))
        Assert.Equal(2, XElement.Load(Path.Combine(exportFolder, "Export.xml")).Elements("Document").Count())

        Dim exportTime = #3/9/2024 8:30:00 AM#
        exporter.UpdateLastExport(exportTime)
        Assert.Equal(exportTime, CDate(exporter.GetOption("last_daldadex_export")))
    End Sub

End Class
