Imports System.IO
Imports System.Xml.Linq
Imports BrateNo.DALDADEX
Imports Xunit

''' <summary>
''' Recorded documents leaving the office and coming back: the DALDADEX export plug-in (005) and
''' the import of exported XML (007), each on a fresh database.
''' </summary>
<Collection("modMain")>
Public Class ExportImportTests

    ''' <summary>
    ''' A recorded warranty deed in the Recorder department (marked for DALDADEX) with two parties,
    ''' a legal and a page image, relating to a mortgage in the Clerk department; a third document
    ''' in the Clerk department stands alone.
    ''' </summary>
    Private Shared Function _RecordDocuments(resourcePath As String) As String
        ' _RecordDocuments seeds the database Create returns and hands back its connection string,
        ' so both DALDADEX tests start from the same three documents. 101 is in department 101,
        ' which is marked for export, and relates to 102. 102 and 103 are in department 102, which
        ' is not marked, and 103 relates to nothing.
        Dim connectionString = TestDatabase.Create()
        ' The folder under resourcePath\Images repeats the RelativePath of the Images row inserted
        ' below. resourcePath is also stored as the resource_path option, so the exporter can find
        ' the page only because these two paths agree.
        Dim imageFolder = Path.Combine(resourcePath, "Images", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(imageFolder)
        ' The assertion later checks only that the export copied this file. The bytes themselves
        ' are never inspected by the test.
        File.WriteAllBytes(Path.Combine(imageFolder, "2024-000101-0001.tif"), New Byte() {73, 73, 42, 0})
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' The daldadex_countyid value of 27 reappears in the export folder name
                ' DALDADEX_27_*. ExportToDALDADEX is 1 for department 101 and 0 for department
                ' 102, which is what separates the marked document from the two unmarked ones.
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
                ' All the statements run as one semicolon-separated batch, so every row exists
                ' before the function returns. Documents refers to departments 101 and 102, and
                ' DocInstruments gives each document one primary instrument with book and page.
                command.ExecuteNonQuery()
            End Using
        End Using
        ' The caller gets the connection string, not the resource folder. The resource folder is
        ' whatever path the caller passed in.
        Return connectionString
    End Function

    ''' <summary>
    ''' Each test gets its own empty directory under the temp path, named by a GUID in N format (32
    ''' hex digits, no hyphens). Tests in the shared modMain collection therefore do not write into
    ''' each other's folders.
    ''' </summary>
    Friend Shared Function _NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' An entire-database DALDADEX export runs through the form's own GetDocs and the exporter's
    ''' DoExport. The test then checks what was written, the report over it and the stored export
    ''' mark.
    ''' </summary>
    <Fact>
    Public Sub DaldadexExportWritesTheMarkedDepartmentsDocumentsAndWhatTheyRelateTo()
        Dim folder = _NewFolder()
        ' The source pages live under folder\res and the export goes to folder\out, so the
        ' original image and its exported copy sit in sibling trees.
        Dim connectionString = _RecordDocuments(Path.Combine(folder, "res"))
        Dim exportPath = Path.Combine(folder, "out")
        Directory.CreateDirectory(exportPath)

        ' GetDocs and DoExport share one data context built from the exporter's
        ' ConnectionStringLinq, so both calls read the same data.
        Dim exporter As New BrateNo.Utilities.Exporter(connectionString)
        Dim docs As Collection
        Using form As New BrateNo.DALDADEX.frmExport
            form.Exporter = exporter
            ' radSinceLastExport is cleared before radEntireDB is checked, so GetDocs applies the
            ' entire-database rule rather than the since-mark rule.
            form.radSinceLastExport.Checked = False
            form.radEntireDB.Checked = True
            Dim dc As New BrateNoDataDC(exporter.ConnectionStringLinq)
            ' GetDocs returns a Collection of DocIDs held as strings, which is why the assertion
            ' below casts them to String and sorts them as text. The same collection and data
            ' context are then handed to DoExport.
            docs = form.GetDocs(dc)
            exporter.DoExport(docs, dc, exportPath, False)
        End Using

        ' Expected are 101, from the marked department, and 102, which 101 relates to. 103 is in
        ' the unmarked department and relates to nothing, so it is absent.
        Assert.Equal({"101", "102"}, docs.Cast(Of String).OrderBy(Function(id) id).ToArray())
        ' DoExport fills ExportedDocs with one row per exported document, read here by DocNumber.
        ' The same table later serves as the report's data source.
        Assert.Equal({"2024-000101", "2024-000102"}, exporter.ExportedDocs.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DocNumber"))).OrderBy(Function(n) n).ToArray())

        ' Single fails the test unless exactly one folder matching DALDADEX_27_* exists under the
        ' export path. Only the prefix and the county id 27 are fixed by the test.
        Dim exportFolder = Directory.GetDirectories(exportPath, "DALDADEX_27_*").Single()
        ' Each exported document gets its own XML file named after its DocNumber inside the
        ' DALDADEX folder. The deed's attributes and children carry its instrument name, parties,
        ' legal and relation.
        Dim deed = XElement.Load(Path.Combine(exportFolder, "2024-000101.xml"))
        Assert.Equal("Warranty Deed", deed.@Type)
        ' The two party names are compared in order, so the export must keep the SortOrder of the
        ' seed rows: the type 1 party first, the type 2 party second.
        Assert.Equal({"SMITH JOHN", "JONES MARY"}, deed.Elements("Party").Select(Function(p) p.@Name).ToArray())
        Assert.Equal("3", deed.Element("Legal").@Block)
        Assert.Equal("2024-000102", deed.Element("RelatedDocument").@Number)
        ' On export the page is renamed to DocNumber_PageNumber.tif inside an Images subfolder.
        ' For example, 2024-000101-0001.tif, page 1, becomes 2024-000101_1.tif.
        Assert.True(File.Exists(Path.Combine(exportFolder, "Images", "2024-000101_1.tif")))
        ' Export.xml lists one Document element per exported document: two here, matching the two
        ' rows of ExportedDocs.
        Assert.Equal(2, XElement.Load(Path.Combine(exportFolder, "Export.xml")).Elements("Document").Count())

        ' The "Report..." button: the export list over the exported documents.
        Dim report As New rptExported With {.CountyName = "Cass", .ValidationDate = "3/8/2024"}
        ' The report reads the same ExportedDocs table the export filled. CountyName and
        ' ValidationDate are plain strings set before PrepareReport runs.
        report.DataSource = exporter.ExportedDocs
        report.PrepareReport()
        report.Run()
        ' Two exported rows fit on one report page.
        Assert.Equal(1, report.Document.Pages.Count)

        ' UpdateLastExport stores the mark as the last_daldadex_export option. Reading it back
        ' through GetOption and CDate must give the same moment, so the stored text has to parse
        ' back to it exactly.
        Dim exportTime = #3/9/2024 8:30:00 AM#
        exporter.UpdateLastExport(exportTime)
        Assert.Equal(exportTime, CDate(exporter.GetOption("last_daldadex_export")))
    End Sub

    ''' <summary>
    ''' "Since last export" takes the marked department's documents modified, created or logged
    ''' after the last export mark, and what they relate to.
    ''' </summary>
    <Fact>
    Public Sub DaldadexSinceLastExportTakesDocumentsChangedOrLoggedAfterTheMark()
        ' This test reuses the shared seed and then adds more rows on top of it. The extra rows
        ' give 101 a modification after the mark and add two older documents in the marked
        ' department.
        Dim folder = _NewFolder()
        Dim connectionString = _RecordDocuments(Path.Combine(folder, "res"))
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' 104 and 105 were both created and recorded before the mark, and each has one
                ' event after it. The two events differ in Title and ItemType; the expected result
                ' includes 104 but not 105.
                command.CommandText =
                    "UPDATE Documents SET LastModDateTime = '2024-03-09 08:00:00' WHERE DocID = 101;" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (104, '2024-000090', 101, '2024-03-01 09:00:00', '2024-03-01 09:00:00', 1);" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (105, '2024-000091', 101, '2024-03-01 09:05:00', '2024-03-01 09:05:00', 1);" &
                    "INSERT INTO EventLog (Title, UserID, EventDateTime, ItemType, ItemID) VALUES ('Document Updated', 1, '2024-03-10 11:00:00', 2, 104);" &
                    "INSERT INTO EventLog (Title, UserID, EventDateTime, ItemType, ItemID) VALUES ('Receipt Printed', 1, '2024-03-10 11:00:00', 1, 105);"
                command.ExecuteNonQuery()
            End Using
        End Using
        Dim exporter As New BrateNo.Utilities.Exporter(connectionString)
        ' The date literal has no time part, so the mark is midnight at the start of that day. 101
        ' and 102 were created before it, and 103 was created after it but sits in the unmarked
        ' department.
        exporter.UpdateLastExport(#3/8/2024#)

        Using form As New BrateNo.DALDADEX.frmExport
            form.Exporter = exporter
            ' LoadLastExport runs before since-last-export is chosen, so the form holds the mark
            ' that UpdateLastExport has just stored.
            form.LoadLastExport()
            form.radSinceLastExport.Checked = True
            Dim docs = form.GetDocs(New BrateNoDataDC(exporter.ConnectionStringLinq))
            ' Expected are 101 (modified after the mark), 104 (logged after the mark) and 102,
            ' which comes in through 101's relation. 103 is left out by its department and 105 by
            ' its log entry.
            Assert.Equal({"101", "102", "104"}, docs.Cast(Of String).OrderBy(Function(id) id).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Two documents as the export writes them (one XML file each under Export\department\year\month\day,
    ''' the page image beside it) go into a database that has none of their departments,
    ''' instruments, cities or subdivisions yet; a second run finds them there and skips them.
    ''' </summary>
    <Fact>
    Public Sub ImportRecordsExportedDocumentsAndSkipsThemTheSecondTime()
        Dim folder = _NewFolder()
        Dim connectionString = TestDatabase.Create()
        Dim resourcePath = Path.Combine(folder, "res")
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' Only resource_path is seeded, so the import must create every department,
                ' instrument, city and subdivision itself. This folder is where the import copies
                ' the page images.
                command.CommandText = "INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resourcePath & "')"
                command.ExecuteNonQuery()
            End Using
        End Using
        ' The import root is folder\Export, with the department\year\month\day layout the export
        ' writes. The Recorder folder name matches the Department attribute in the XML.
        Dim dayFolder = Path.Combine(folder, "Export", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(dayFolder)
        ' A real 40 by 50 TIFF is saved here so that the document window opened at the end of the
        ' test can load the page.
        Using page As New System.Drawing.Bitmap(40, 50)
            page.Save(Path.Combine(dayFolder, "2024-000101-0001.tif"), System.Drawing.Imaging.ImageFormat.Tiff)
        End Using
        ' The deed's literal holds every kind of child the import reads: two parties, only one of
        ' them with an address, a legal naming a city and subdivision, a relation to the mortgage
        ' by number, and the page image by file name.
        Dim deed = <Document Number="2024-000101" RecordDateTime="3/7/2024 10:15:00 AM" Type="Warranty Deed" Pages="1" Department="Recorder" Book="12" Page="345">
                       <Party Name="SMITH JOHN" Address1="12 Main St" Address2="" City="Fargo" State="ND" Zip="58102" Type="1" Sort="1"/>
                       <Party Name="JONES MARY" Address1="" Address2="" City="" State="" Zip="" Type="2" Sort="2"/>
                       <Legal City="Fargo" Subdivision="Original Townsite" Lot="7" Block="3" Township="139" Range="50" Section="12" Description="Lot 7 Block 3"/>
                       <RelatedDocument Number="2024-000102" Book="12" Page="346" FullRelease="False" PartialRelease="False"/>
                       <Image Filename="2024-000101-0001.tif" Page="1"/>
                   </Document>
        ' Each XML file is named after its Number attribute and saved beside the page image.
        deed.Save(Path.Combine(dayFolder, "2024-000101.xml"))
        ' The mortgage carries attributes only, so it is imported with no parties, legal, relation
        ' or image.
        Dim mortgage = <Document Number="2024-000102" RecordDateTime="3/7/2024 10:20:00 AM" Type="Mortgage" Pages="2" Department="Recorder" Book="12" Page="346"/>
        mortgage.Save(Path.Combine(dayFolder, "2024-000102.xml"))

        ' UserID is set on this first importer. The second importer below is created without it.
        Dim importer As New BrateNo.Import.Importer(connectionString, Path.Combine(folder, "Export")) With {.UserID = 1}
        importer.Import()

        ' dtImported gets one row per document this run recorded: two here.
        Assert.Equal(2, importer.dtImported.Rows.Count)
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' The joined row checks that the import created the Recorder department and both
                ' instruments. It also checks that each instrument became the primary
                ' DocInstrument with the Book and Page attributes, so 12 and 345 read as 12-345.
                command.CommandText = "SELECT d.DocNumber || '|' || dp.DeptName || '|' || i.Name || '|' || di.Book || '-' || di.Page FROM Documents d " &
                                      "JOIN Departments dp ON dp.DeptID = d.DepartmentID JOIN DocInstruments di ON di.DocID = d.DocID AND di.IsPrimary = 1 " &
                                      "JOIN Instruments i ON i.InstrumentID = di.InstrumentID ORDER BY d.DocNumber"
                Dim rows As New List(Of String)
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(reader.GetString(0))
                    End While
                End Using
                Assert.Equal({"2024-000101|Recorder|Warranty Deed|12-345", "2024-000102|Recorder|Mortgage|12-346"}, rows.ToArray())

                ' The LEFT JOIN with IFNULL keeps the party without an address. Whether that party
                ' has no PartyAddresses row or a row with a null or empty City, it ends up as its
                ' name followed by an empty text after the bar.
                command.CommandText = "SELECT p.PartyName || '|' || IFNULL(a.City, '') FROM Parties p LEFT JOIN PartyAddresses a ON a.PartyID = p.PartyID ORDER BY p.SortOrder"
                rows.Clear()
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(reader.GetString(0))
                    End While
                End Using
                Assert.Equal({"SMITH JOHN|Fargo", "JONES MARY|"}, rows.ToArray())

                ' The legal must point to a Subdivisions row and a Cities row that the import
                ' created by name. If either join failed, ExecuteScalar would return Nothing, CStr
                ' would give an empty string, and the assertion would fail.
                command.CommandText = "SELECT s.SubdivisionName || '|' || c.CityName || '|' || l.Block || '|' || l.Lot FROM Legals l JOIN Subdivisions s ON s.SubdivisionID = l.SubdivisionID JOIN Cities c ON c.CityID = l.CityID"
                Assert.Equal("Original Townsite|Fargo|3|7", CStr(command.ExecuteScalar()))
                command.CommandText = "SELECT RelatedDocNumber FROM RelatedDocs"
                Assert.Equal("2024-000102", CStr(command.ExecuteScalar()))
                command.CommandText = "SELECT RelativePath || '|' || Filename FROM Images"
                ' RelativePath and Filename come back joined by a bar. The stored path uses
                ' backslashes, so they are swapped for the platform separator before checking that
                ' the copy exists under resource_path\Images.
                Dim image = CStr(command.ExecuteScalar()).Split("|"c)
                Assert.Equal("2024-000101-0001.tif", image(1))
                Assert.True(File.Exists(Path.Combine(resourcePath, "Images", image(0).Replace("\"c, Path.DirectorySeparatorChar), image(1))))
            End Using
        End Using

        ' A second importer over the same folder finds both DocNumbers already in the database. It
        ' records nothing and lists both documents in dtDocsSkipped.
        Dim again As New BrateNo.Import.Importer(connectionString, Path.Combine(folder, "Export"))
        again.Import()
        Assert.Equal(0, again.dtImported.Rows.Count)
        Assert.Equal(2, again.dtDocsSkipped.Rows.Count)

        ' The imported deed opens in the document window with its page, a document page.
        DocumentFormTests.LogInTo(connectionString)
        ' LogInTo comes before the form is created. The DocID is then looked up by number because
        ' the XML carries no DocID, so the database assigned a new one on import.
        Using form As New BrateNo.frmDocument
            form.OpenDoc(CLng(Scalar("SELECT DocID FROM Documents WHERE DocNumber = '2024-000101'")))
            form.Show()
            ' Field is applied twice: first to reach the form's ImageControl, then that control's
            ' tstCurrentImage box. The text 1 of 1 shows the single imported page was loaded.
            Assert.Equal("1 of 1", DocumentFormTests.Field(Of System.Windows.Forms.ToolStripTextBox)(DocumentFormTests.Field(Of BrateNo.DocImageControl)(form, "ImageControl"), "tstCurrentImage").Text)
        End Using
    End Sub

    ''' <summary>
    ''' The mortgage XML has no consideration attribute, yet the document search must still find the
    ''' imported document and report its ConsiderationNumeric as 0.
    ''' </summary>
    <Fact>
    Public Sub DocumentImportedWithNoConsiderationIsFoundByTheDocumentSearchWithConsiderationZero()
        Dim folder = _NewFolder()
        Dim connectionString = TestDatabase.Create()
        Dim dayFolder = Path.Combine(folder, "Export", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(dayFolder)
        ' Call lets a statement start with an XML literal so its Save method can run. The mortgage
        ' carries no Image element.
        Call <Document Number="2024-000102" RecordDateTime="3/7/2024 10:20:00 AM" Type="Mortgage" Pages="2" Department="Recorder" Book="12" Page="346"/>.Save(Path.Combine(dayFolder, "2024-000102.xml"))
        ' Call again lets the importer be built, given its UserID and run in a single statement.
        Call New BrateNo.Import.Importer(connectionString, Path.Combine(folder, "Export")) With {.UserID = 1}.Import()

        ' DepartmentFilters is set to an empty list rather than left unset. With OperatorAnd on
        ' the document number, Single fails the test unless the search returns exactly the one
        ' imported document.
        Dim criteria As New BrateNo.Common.Criteria.DocumentSearchCriteria(Of BrateNo.Common.POCO.DocumentsGridDocumentQueryableItem) With {
            .DocumentNumber = "2024-000102", .DocumentNumberSearchOperator = BrateNo.Common.Enums.SearchOperators.OperatorAnd, .DepartmentFilters = New List(Of Integer)}
        Dim found = New BrateNo.Services.DocumentService(connectionString).GetDocumentsForDocumentGrids(criteria).Single()
        Assert.Equal(0D, found.ConsiderationNumeric)
    End Sub


    ''' <summary>
    ''' A title plant's pipe-delimited file (read through the ODBC text driver) indexes documents
    ''' that are recorded but have no parties yet: dates, instrument, book and page, grantors and
    ''' grantees, a lot range as one legal a lot, and the relation; a document that already has
    ''' parties is skipped.
    ''' </summary>
    <Fact>
    Public Sub TitleSearchImportIndexesRecordedDocumentsThatHaveNoParties()
        Dim folder = _NewFolder()
        Dim connectionString = TestDatabase.Create()
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                ' Documents 201 to 203 exist with a primary Mortgage instrument and no book, page
                ' or record date. 203 already has a party, which is what makes it the one skipped,
                ' and subdivision 5 is there to be matched by name to the addition field.
                command.CommandText =
                    "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType) VALUES (1, 'Warranty Deed', 1, 1);" &
                    "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType) VALUES (2, 'Mortgage', 1, 1);" &
                    "INSERT INTO Subdivisions (SubdivisionID, SubdivisionName) VALUES (5, 'Original Townsite');" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (201, '1998-000201', 1);" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (202, '1998-000202', 1);" &
                    "INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (203, '1998-000203', 1);" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (201, 2, 1);" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (202, 2, 1);" &
                    "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (203, 2, 1);" &
                    "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (203, 'ALREADY INDEXED', 1, 1);"
                command.ExecuteNonQuery()
            End Using
        End Using
        ' row builds one pipe-delimited line of 82 fields; the array declared with bound 81 has
        ' indexes 0 to 81 because VB bounds are inclusive. If(f, "") turns each unset Nothing
        ' entry into an empty field, so every line has 81 pipes.
        Dim row = Function(docNumber As String, book As String, page As String, recDate As String, recTime As String, instrument As String,
                           grantor As String, grantee As String, lot As String, block As String, addition As String, relatedNumber As String)
                      Dim fields(81) As String
                      ' Positions filled: 1 document number, 3 book, 4 page, 5 date as MMDDYYYY, 6
                      ' time as HHMM, 8 instrument name, 17 grantor, 18 grantee, 21 lot, 22 block,
                      ' 23 addition, and 39 related document number.
                      fields(1) = docNumber : fields(3) = book : fields(4) = page : fields(5) = recDate : fields(6) = recTime
                      fields(8) = instrument : fields(17) = grantor : fields(18) = grantee : fields(21) = lot : fields(22) = block
                      fields(23) = addition : fields(39) = relatedNumber
                      Return String.Join("|", fields.Select(Function(f) If(f, "")))
                  End Function
        ' 201 appears on two lines. The first line brings the instrument, book, page, date, the
        ' lot range 1-3 in block 4, and one grantor. The second adds a second grantor with the
        ' same grantee, which must not be stored twice. 202 relates to 201 by number, and 203 is
        ' already indexed.
        File.WriteAllLines(Path.Combine(folder, "titles.txt"), {
            row("1998-000201", "88", "12", "03071998", "1015", "Warranty Deed", "SMITH JOHN", "JONES MARY", "1-3", "4", "Original Townsite", ""),
            row("1998-000201", "88", "12", "03071998", "1015", "Warranty Deed", "SMITH JANE", "JONES MARY", "", "", "", ""),
            row("1998-000202", "88", "13", "03071998", "1020", "Mortgage", "JONES MARY", "FIRST BANK", "", "", "", "1998-000201"),
            row("1998-000203", "88", "14", "03081998", "0900", "Mortgage", "BROWN AL", "FIRST BANK", "", "", "", "")})

        Dim importer As New BrateNo.Import.Importer(connectionString, folder)
        ' The folder is passed again with a trailing separator, and the file name is passed apart
        ' from it.
        importer.TitleSearchImport(folder & Path.DirectorySeparatorChar, "titles.txt")

        ' The expected array is not sorted, so 201 must appear once, despite its two lines, and
        ' ahead of 202, as in the file. 203 appears only in dtDocsSkipped.
        Assert.Equal({"1998-000201", "1998-000202"}, importer.dtImported.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DocNumber"))).ToArray())
        Assert.Equal("1998-000203", CStr(importer.dtDocsSkipped.Rows(0)("DocNumber")))
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                command.CommandText = "SELECT i.Name || '|' || di.Book || '-' || di.Page FROM DocInstruments di JOIN Instruments i ON i.InstrumentID = di.InstrumentID WHERE di.DocID = 201"
                ' The primary instrument of 201 changes from the seeded Mortgage to Warranty Deed,
                ' found by name, and book 88 with page 12 is written onto it.
                Assert.Equal("Warranty Deed|88-12", CStr(command.ExecuteScalar()))
                command.CommandText = "SELECT CAST(RecordDateTime AS TEXT) FROM Documents WHERE DocID = 201"
                ' RecordDateTime is cast to text before CDate parses it. The MMDDYYYY field and
                ' the HHMM field 1015 combine into a single record time of 10:15 in the morning.
                Assert.Equal(#3/7/1998 10:15:00 AM#, CDate(command.ExecuteScalar()))
                command.CommandText = "SELECT group_concat(PartyType || ':' || PartyName, ',') FROM (SELECT * FROM Parties WHERE DocID = 201 ORDER BY PartyType, SortOrder)"
                ' The parts are re-sorted in .NET rather than relying on the order group_concat
                ' returns. The expected result holds two type 1 parties and the grantee once, even
                ' though the grantee appeared on both lines.
                Assert.Equal("1:SMITH JANE,1:SMITH JOHN,2:JONES MARY", String.Join(",", CStr(command.ExecuteScalar()).Split(","c).OrderBy(Function(p) p)))
                command.CommandText = "SELECT group_concat(Lot, ',') FROM (SELECT Lot FROM Legals WHERE DocID = 201 AND SubdivisionID = 5 AND Block = '4' ORDER BY Lot)"
                ' The range 1-3 becomes one Legals row per lot (1, 2 and 3), each with block 4 and
                ' the subdivision found by the addition's name.
                Assert.Equal("1,2,3", CStr(command.ExecuteScalar()))
                command.CommandText = "SELECT RelatedDocID FROM RelatedDocs WHERE DocID = 202"
                ' The related number on 202's line resolves to DocID 201.
                Assert.Equal(201L, CLng(command.ExecuteScalar()))
                command.CommandText = "SELECT COUNT(*) FROM Parties WHERE DocID = 203"
                ' 203 still has only its pre-existing party; nothing from its line was added.
                Assert.Equal(1L, CLng(command.ExecuteScalar()))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A line with a blank date, a 24-hour time and the lot A-B is imported. A second line, whose
    ''' document number is not in the database, is not imported.
    ''' </summary>
    <Fact>
    Public Sub TitleSearchImportTakesABlankDateA24HourTimeAndALotNamedWithAHyphen()
        Dim folder = _NewFolder()
        Dim connectionString = TestDatabase.Create()
        SelectDatabase(connectionString)
        ' Execute runs against the database that SelectDatabase has just chosen, so document 201
        ' exists there but 1998-000299 does not.
        Execute("INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType) VALUES (1, 'Warranty Deed', 1, 1)",
                "INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (201, '1998-000201', 1)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (201, 1, 1)")
        Dim fields(81) As String
        ' Only the number, the time 1430, the instrument and the lot are set. The date, book, page
        ' and block stay Nothing, which String.Join writes as empty fields.
        fields(1) = "1998-000201" : fields(6) = "1430" : fields(8) = "Warranty Deed" : fields(21) = "A-B"
        ' Clone copies the array, so the second line differs from the first only in its document
        ' number.
        Dim missing = CType(fields.Clone(), String()) : missing(1) = "1998-000299"
        File.WriteAllLines(Path.Combine(folder, "titles.txt"), {String.Join("|", fields), String.Join("|", missing)})

        Dim importer As New BrateNo.Import.Importer(connectionString, folder)
        importer.TitleSearchImport(folder & Path.DirectorySeparatorChar, "titles.txt")

        Assert.Equal({"1998-000201"}, importer.dtImported.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DocNumber"))).ToArray())
        ' The blank date yields the date part the assertion expects, while 1430 still becomes 2:30
        ' PM.
        Assert.Equal(#1/1/1900 2:30:00 PM#, CDate(_Rows(connectionString, "SELECT CAST(RecordDateTime AS TEXT) FROM Documents WHERE DocID = 201").Single()))
        ' A-B stays a single lot with that name, whereas the numeric 1-3 in the other title test
        ' became three lots.
        Assert.Equal({"A-B"}, _Rows(connectionString, "SELECT Lot FROM Legals WHERE DocID = 201"))
    End Sub

    ''' <summary>
    ''' Importing one new document must not alter rows that belong to other documents, or to no
    ''' document at all.
    ''' </summary>
    <Fact>
    Public Sub ImportingANewDocumentLeavesOtherDocumentsUnresolvedRelationsAndLooseImagesAlone()
        Dim folder = _NewFolder()
        Dim dayFolder = Path.Combine(folder, "Export", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(dayFolder)
        Call <Document Number="2024-000102" RecordDateTime="3/7/2024 10:20:00 AM" Type="Mortgage" Pages="2" Department="Recorder" Book="12" Page="346"/>.Save(Path.Combine(dayFolder, "2024-000102.xml"))
        Dim connectionString = TestDatabase.Create()
        SelectDatabase(connectionString)
        ' Document 301 has a relation with RelatedDocID 0 and a number absent from the database.
        ' The Images row has DocID 0, so it belongs to no document.
        Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID) VALUES (301, '1990-000301', 1)",
                "INSERT INTO RelatedDocs (DocID, RelatedDocID, RelatedDocNumber) VALUES (301, 0, '1950-000001')",
                "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber) VALUES (0, 'Scans', 'loose.tif', 1)")

        ' The import runs with ImportImages set to False and a UserID of 1.
        Call New BrateNo.Import.Importer(connectionString, Path.Combine(folder, "Export")) With {.UserID = 1, .ImportImages = False}.Import()

        ' _Rows returns text, so both untouched zeros are compared as the string 0.
        Assert.Equal({"0"}, _Rows(connectionString, "SELECT RelatedDocID FROM RelatedDocs WHERE DocID = 301"))
        Assert.Equal({"0"}, _Rows(connectionString, "SELECT DocID FROM Images WHERE Filename = 'loose.tif'"))
    End Sub

    ''' <summary>
    ''' Makes modMain's database a fresh one (as the program's start does) with two recorded
    ''' documents in the Recorder department: a warranty deed with a grantor's address, a grantee,
    ''' a legal and a page image, and a mortgage relating to it. Returns the resource folder.
    ''' </summary>
    Friend Shared Function _RecordTwoDocuments(folder As String) As String
        ' Unlike _RecordDocuments, this seeds through modMain's shared connection after choosing a
        ' fresh database and logging in, so the program's own windows and option calls see the
        ' same data.
        SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Dim resourcePath = Path.Combine(folder, "res")
        Dim imageFolder = Path.Combine(resourcePath, "Images", "Recorder", "2024", "Mar", "07")
        Directory.CreateDirectory(imageFolder)
        Using page As New System.Drawing.Bitmap(40, 50)
            page.Save(Path.Combine(imageFolder, "2024-000101-0001.tif"), System.Drawing.Imaging.ImageFormat.Tiff)
        End Using
        Using command = modMain.SharedConnection.CreateCommand()
            ' Compared with the DALDADEX seed, the documents carry a ValidatedDate, instruments a
            ' Restricted flag, and the image an ImageTypeID pointing to type 1, whose Private is
            ' 0. The legal has a CityID and SubdivisionID. PartyIDs are fixed so the address row
            ' can name party 1, and 102 relates to 101 by id, number, book and page.
            command.CommandText =
                "INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resourcePath & "');" &
                "INSERT INTO Departments (DeptID, DeptName, Active) VALUES (101, 'Recorder', 1);" &
                "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType, Restricted) VALUES (101, 'Warranty Deed', 1, 1, 0);" &
                "INSERT INTO Instruments (InstrumentID, Name, Active, IsDocumentType, Restricted) VALUES (102, 'Mortgage', 1, 1, 0);" &
                "INSERT INTO ImageTypes (ImageTypeID, Name, Private) VALUES (1, 'Document', 0);" &
                "INSERT INTO Cities (CityID, CityName) VALUES (1, 'Fargo');" &
                "INSERT INTO Subdivisions (SubdivisionID, CityID, SubdivisionName) VALUES (5, 1, 'Original Townsite');" &
                "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages, ValidatedDate) VALUES (101, '2024-000101', 101, '2024-03-07 10:15:00', '2024-03-07 10:15:00', 1, '2024-03-07 11:00:00');" &
                "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages, ValidatedDate) VALUES (102, '2024-000102', 101, '2024-03-07 10:20:00', '2024-03-07 10:20:00', 2, '2024-03-07 11:00:00');" &
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (101, 101, 1, '12', '345');" &
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (102, 102, 1, '12', '346');" &
                "INSERT INTO Parties (PartyID, DocID, PartyName, PartyType, SortOrder) VALUES (1, 101, 'SMITH JOHN', 1, 1);" &
                "INSERT INTO Parties (PartyID, DocID, PartyName, PartyType, SortOrder) VALUES (2, 101, 'JONES MARY', 2, 2);" &
                "INSERT INTO PartyAddresses (PartyID, Address1, City, State, Zip) VALUES (1, '12 Main St', 'Fargo', 'ND', '58102');" &
                "INSERT INTO Legals (DocID, CityID, SubdivisionID, Block, Lot, Sec, Twp, Rge, Custom1, Custom2, Custom3) VALUES (101, 1, 5, '3', '7', '12', '139', '50', '', '', '');" &
                "INSERT INTO RelatedDocs (DocID, RelatedDocID, RelatedDocNumber, RelatedBook, RelatedPage) VALUES (102, 101, '2024-000101', '12', '345');" &
                "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (101, 'Recorder\2024\Mar\07', '2024-000101-0001.tif', 1, 1);"
            command.ExecuteNonQuery()
        End Using
        ' The caller gets the resource folder, under which the page sits at
        ' Images\Recorder\2024\Mar\07.
        Return resourcePath
    End Function

    ''' <summary>
    ''' _Rows opens its own connection on every call. It returns the first column of each row
    ''' through ToString, so a null comes back as an empty string and a number as its digits, in the
    ''' query's row order.
    ''' </summary>
    Private Shared Function _Rows(connectionString As String, sql As String) As String()
        Dim rows As New List(Of String)
        Using connection = SqlServer.SqliteFiles.OpenConnection(connectionString)
            Using command = connection.CreateCommand()
                command.CommandText = sql
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(reader.GetValue(0).ToString())
                    End While
                End Using
            End Using
        End Using
        Return rows.ToArray()
    End Function

    ''' <summary>
    ''' The two jobs meet: 003's Exporter writes two recorded documents as XML (on the program's
    ''' own connection, handed over as the export window hands it) and as the plain text layout (the
    ''' legal has no custom values), and 007's Import reads the XML back into a fresh database:
    ''' department, instruments, parties with their addresses, the legal with its city and
    ''' subdivision, the relation and the page image.
    ''' </summary>
    <Fact>
    Public Sub ExportedDocumentsImportIntoAFreshDatabase()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim exportRoot = Path.Combine(folder, "out")
        ' The seed stores empty strings in Custom1 to Custom3. Nulling them checks that the text
        ' export still writes empty quoted fields when the values are null.
        Execute("UPDATE Legals SET Custom1 = NULL, Custom2 = NULL, Custom3 = NULL")
        Dim exporter As New BrateNo.Export.Exporter(modMain.DBConStr, modMain.SqlConnectionString, exportRoot) With {.ShouldIncludeExtendedFields = True}
        For Each docId In {101, 102}
            ' ExportDoc runs once per DocID on the shared connection, with the same trailing
            ' arguments used everywhere in this file.
            exporter.ExportDoc(docId, modMain.SharedConnection, "", Nothing, True)
        Next
        ' One ExportText call writes both documents into IndexDocs.txt and the deed's legal into
        ' IndexLegals.txt, both under the Export folder.
        exporter.ExportText(New List(Of Integer) From {101, 102}, modMain.SharedConnection, False)

        Dim dayFolder = Path.Combine(exportRoot, "Export", "Recorder", "2024", "Mar", "07")
        ' WrittenFiles is 2 for the two documents, even though a page image was copied beside them
        ' as well.
        Assert.Equal(2, exporter.WrittenFiles)
        Assert.True(File.Exists(Path.Combine(dayFolder, "2024-000101-0001.tif")))
        Dim textLines = File.ReadAllLines(Path.Combine(exportRoot, "Export", "IndexDocs.txt"))
        ' The first comma-separated field of each IndexDocs line is the quoted document number.
        ' Sorting the numbers makes the check independent of line order.
        Assert.Equal({"""2024-000101""", """2024-000102"""}, textLines.Select(Function(l) l.Split(","c)(0)).OrderBy(Function(n) n).ToArray())
        ' After the number, the deed's line carries the quoted instrument name, an unquoted 1, and
        ' then the quoted book and page.
        Assert.Contains("""Warranty Deed"", 1, ""12"", ""345""", textLines.Single(Function(l) l.StartsWith("""2024-000101""")))
        ' IndexLegals has one line, for the deed. In order it holds the number, block 3, lot 7,
        ' township 139, range 50, section 12, two empty fields, the city, the subdivision and two
        ' more empty fields, with every value quoted.
        Assert.Equal({"""2024-000101"", ""3"", ""7"", ""139"", ""50"", ""12"", """", """", ""Fargo"", ""Original Townsite"", """", """""},
                     File.ReadAllLines(Path.Combine(exportRoot, "Export", "IndexLegals.txt")))

        Dim freshDatabase = TestDatabase.Create()
        Dim importer As New BrateNo.Import.Importer(freshDatabase, Path.Combine(exportRoot, "Export")) With {.UserID = 1}
        ' The import reads what the exporter just wrote into a second, fresh database. Department,
        ' instruments, city and subdivision must therefore all come from the XML.
        importer.Import()

        Assert.Equal(2, importer.dtImported.Rows.Count)
        Assert.Equal({"2024-000101|Recorder|Warranty Deed|12-345", "2024-000102|Recorder|Mortgage|12-346"},
                     _Rows(freshDatabase, "SELECT d.DocNumber || '|' || dp.DeptName || '|' || i.Name || '|' || di.Book || '-' || di.Page FROM Documents d " &
                                          "JOIN Departments dp ON dp.DeptID = d.DepartmentID JOIN DocInstruments di ON di.DocID = d.DocID AND di.IsPrimary = 1 " &
                                          "JOIN Instruments i ON i.InstrumentID = di.InstrumentID ORDER BY d.DocNumber"))
        ' Ordered by PartyType, the grantor with the seeded address comes first. The grantee has
        ' no address, so both of its parts are empty.
        Assert.Equal({"SMITH JOHN|12 Main St|Fargo", "JONES MARY||"},
                     _Rows(freshDatabase, "SELECT p.PartyName || '|' || IFNULL(a.Address1, '') || '|' || IFNULL(a.City, '') FROM Parties p LEFT JOIN PartyAddresses a ON a.PartyID = p.PartyID ORDER BY p.PartyType"))
        Assert.Equal({"Original Townsite|Fargo|3|7"},
                     _Rows(freshDatabase, "SELECT s.SubdivisionName || '|' || c.CityName || '|' || l.Block || '|' || l.Lot FROM Legals l JOIN Subdivisions s ON s.SubdivisionID = l.SubdivisionID JOIN Cities c ON c.CityID = l.CityID"))
        ' The relation survives as 102 pointing to 101's document number.
        Assert.Equal({"2024-000102>2024-000101"},
                     _Rows(freshDatabase, "SELECT d.DocNumber || '>' || r.RelatedDocNumber FROM RelatedDocs r JOIN Documents d ON d.DocID = r.DocID"))
        Assert.Equal({"2024-000101-0001.tif"}, _Rows(freshDatabase, "SELECT Filename FROM Images"))
    End Sub

    ''' <summary>
    ''' The page file and its Images row are renamed to page1.tif, which has no hyphen. With
    ''' book-and-page naming the copy is then called 12-345 followed by the whole original name,
    ''' giving 12-345page1.tif.
    ''' </summary>
    <Fact>
    Public Sub BookAndPageNamingKeepsAPageFileNameThatHasNoHyphen()
        Dim folder = _NewFolder()
        Dim imageFolder = Path.Combine(_RecordTwoDocuments(folder), "Images", "Recorder", "2024", "Mar", "07")
        File.Move(Path.Combine(imageFolder, "2024-000101-0001.tif"), Path.Combine(imageFolder, "page1.tif"))
        Execute("UPDATE Images SET Filename = 'page1.tif'")
        Dim exportRoot = Path.Combine(folder, "out")
        Dim exporter As New BrateNo.Export.Exporter(modMain.DBConStr, modMain.SqlConnectionString, exportRoot) With {.UseBookPageForDocNumber = True}

        exporter.ExportDoc(101, modMain.SharedConnection, "", Nothing, True)

        Assert.True(File.Exists(Path.Combine(exportRoot, "Export", "Recorder", "2024", "Mar", "07", "12-345page1.tif")))
    End Sub

    ''' <summary>
    ''' A preloaded document's private page is neither copied nor listed unless private images
    ''' are exported.
    ''' </summary>
    <Fact>
    Public Sub PreloadedExportLeavesOutAPrivatePageUnlessPrivateImagesAreExported()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim result As New BrateNo.Common.POCO.DocumentExportResult With {.DocumentNumber = "2024-000101"}
        ' The export result is built by hand, with one page marked IsPrivate. Its relative
        ' ImagePath points at the page that _RecordTwoDocuments saved under the resource folder.
        result.Images.Add(New BrateNo.Common.POCO.DocumentImage With {.ImagePath = "Images\Recorder\2024\Mar\07\2024-000101-0001.tif", .FileName = "2024-000101-0001.tif", .PageNumber = 1, .IsPrivate = True})
        For Each exportPrivate In {False, True}
            ' Each pass writes to its own folder, outFalse or outTrue, so the two outcomes never
            ' share files.
            Dim target = Path.Combine(folder, "out" & exportPrivate.ToString())
            Dim exporter As New BrateNo.Export.Exporter(modMain.SqlConnectionString) With {.ExportPath = target, .ShouldExportPrivateImages = exportPrivate}

            exporter.ExportDocNew(result, target)

            ' When private images are exported, both the copied page and an Image element appear.
            ' When they are not, neither does.
            Assert.Equal(exportPrivate, File.Exists(Path.Combine(target, "2024-000101-0001.tif")))
            Assert.Equal(exportPrivate, File.ReadAllText(Path.Combine(target, "2024-000101.xml")).Contains("<Image "))
        Next
    End Sub

    ''' <summary>An exporter given the connections and the export path copies a preloaded document's page.</summary>
    <Fact>
    Public Sub PreloadedExportByAnExporterGivenItsPathCopiesThePage()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim target = Path.Combine(folder, "out")
        Dim result As New BrateNo.Common.POCO.DocumentExportResult With {.DocumentNumber = "2024-000101"}
        result.Images.Add(New BrateNo.Common.POCO.DocumentImage With {.ImagePath = "Images\Recorder\2024\Mar\07\2024-000101-0001.tif", .FileName = "2024-000101-0001.tif", .PageNumber = 1})
        ' Here the three-argument constructor supplies the connections and the path, and the page
        ' is not private, so the copy must appear in the target.
        Dim exporter As New BrateNo.Export.Exporter(modMain.DBConStr, modMain.SqlConnectionString, target)

        exporter.ExportDocNew(result, target)

        Assert.True(File.Exists(Path.Combine(target, "2024-000101-0001.tif")))
    End Sub

    ''' <summary>
    ''' The Fidlar layout: DOC.txt's record of a document with notes and no book has the header's
    ''' ten quoted fields, the notes last as the memo.
    ''' </summary>
    <Fact>
    Public Sub FidlarDocumentRecordHasTheHeadersFields()
        Dim folder = _NewFolder()
        Dim exporter As New BrateNo.Export.Exporter()
        ' The parameterless exporter needs no database: it first writes the layout files with
        ' their header lines, then appends one record for a result built by hand.
        exporter.CreateFidlarFiles(folder)
        exporter.ExportFidlarResult(New BrateNo.Common.POCO.DocumentExportResult With {.DocumentNumber = "2024-17", .InstrumentCode = "DEED", .InstrumentName = "Deed", .Page = "34", .Notes = "Sale"}, folder)

        Dim lines = File.ReadAllLines(Path.Combine(folder, "DOC.txt"))
        ' The record's ten quoted fields read as number, code, name, three empty fields, 0,
        ' another empty field, the page, and last the notes.
        Assert.Equal("""2024-17""|""DEED""|""Deed""|""""|""""|""""|""0""|""""|""34""|""Sale""", lines(1))
        ' Equal field counts in header and record show that each missing value still leaves its
        ' empty field.
        Assert.Equal(lines(0).Split("|"c).Length, lines(1).Split("|"c).Length)
    End Sub

    ''' <summary>
    ''' _Control searches the whole control tree (True includes nested containers) and fails unless
    ''' exactly one control has the name. It then casts that control to the type asked for.
    ''' </summary>
    Private Shared Function _Control(Of T As System.Windows.Forms.Control)(form As System.Windows.Forms.Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' The export window on the grid's two documents, zipped to a folder (XML is behind the
    ''' licence, which the test database lacks): the page image goes into the zip in the standard
    ''' layout with its redactions burnt in, the button turns to Report (the summary), and the workstation's
    ''' Default profile keeps the settings and the export time, so the next window (from the main
    ''' window's menu) opens with them and exports what changed since.
    ''' </summary>
    <Fact>
    Public Sub ExportWindowZipsTheImagesAndKeepsTheProfile()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim target = Path.Combine(folder, "dest")

        Using form As New BrateNo.frmExport
            ' Docs is what the document search hands the window (a Friend field).
            GetType(BrateNo.frmExport).GetField("Docs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, New Collection From {"101", "102"})
            ' The non-public Docs field is set by reflection before Show, so the window loads with
            ' the two grid documents already in place.
            form.Show()
            Dim profiles = _Control(Of System.Windows.Forms.ComboBox)(form, "cboProfiles")
            ' A fresh database offers only the Default profile.
            Assert.Equal({"Default"}, CType(profiles.DataSource, List(Of BrateNo.Common.POCO.Lookups.StandardComboBoxItem)).Select(Function(p) p.DisplayText).ToArray())
            Assert.False(_Control(Of System.Windows.Forms.CheckBox)(form, "chkExportXML").Enabled)
            ' Since-last-export starts disabled here; once the first export has run, the next
            ' window enables it.
            Assert.False(_Control(Of System.Windows.Forms.RadioButton)(form, "radSinceLastExport").Enabled)
            _Control(Of System.Windows.Forms.RadioButton)(form, "radGridContents").Checked = True
            _Control(Of System.Windows.Forms.TextBox)(form, "txtPath").Text = target
            _Control(Of System.Windows.Forms.CheckBox)(form, "chkZip").Checked = True
            Dim export = _Control(Of System.Windows.Forms.Button)(form, "btnExport")
            export.PerformClick()
            ' The first click exports and relabels the same button Report. A second click then
            ' opens the summary preview.
            Assert.Equal("Report", export.Text)

            ' Report shows the export summary (documents, pages, images) in a preview and closes the window.
            export.PerformClick()
            ' The second click disposes the export window, so the preview is then found among the
            ' application's open forms and closed explicitly.
            Assert.True(form.IsDisposed)
            Dim preview = System.Windows.Forms.Application.OpenForms.OfType(Of BrateNo.frmPreview)().Single()
            Assert.Equal("Export Summary Report", preview.Text)
            Dim viewer As Object = preview.Controls.Find("arView", True).Single()
            Assert.Equal(1, viewer.Document.Pages.Count)
            preview.Close()
        End Using

        ' Single requires exactly one zip with the export prefix under target\Export.
        Dim zipFile = Directory.GetFiles(Path.Combine(target, "Export"), "BrateNo Export *.zip").Single()
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(zipFile)
            ' Only file entries are compared. The page keeps its department\year\month\day path,
            ' written with forward slashes, and its original name.
            Assert.Equal({"Recorder/2024/Mar/07/2024-000101-0001.tif"}, zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Where(Function(e) e.IsFile).Select(Function(e) e.Name).ToArray())
        End Using
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = "SELECT LastExport FROM ExportProfiles WHERE Name = 'Default'"
            ' The Default profile row now holds an export time, which is what enables
            ' since-last-export in the next window.
            Assert.True(IsDate(command.ExecuteScalar()))
        End Using

        ' The deed changes after the export; the window opened from the main window's File menu
        ' (no grid) offers the documents since the profile's last export, unzipped this time.
        Using command = modMain.SharedConnection.CreateCommand()
            ' datetime('now', 'localtime') places the deed's change after the profile's export
            ' time, so since-last-export picks the deed and not the mortgage.
            command.CommandText = "UPDATE Documents SET LastModDateTime = datetime('now', 'localtime') WHERE DocID = 101"
            command.ExecuteNonQuery()
        End Using
        Dim target2 = Path.Combine(folder, "dest2")
        Using main As New BrateNo.frmMain
            main.Show()
            Dim fileMenu = CType(main.Controls.OfType(Of System.Windows.Forms.MenuStrip)().Single().Items("FileMenu"), System.Windows.Forms.ToolStripMenuItem)
            fileMenu.DropDownItems("ExportMenuItem").PerformClick()
            ' The File menu's Export item opens the window as an owned form of the main window, so
            ' it is found through OwnedForms. It has no grid documents, which is why
            ' radGridContents is disabled.
            Dim again = main.OwnedForms.OfType(Of BrateNo.frmExport)().Single()
            ' The path and zip settings come back from the Default profile that the first export
            ' saved.
            Assert.Equal(target, _Control(Of System.Windows.Forms.TextBox)(again, "txtPath").Text)
            Assert.True(_Control(Of System.Windows.Forms.CheckBox)(again, "chkZip").Checked)
            Assert.False(_Control(Of System.Windows.Forms.RadioButton)(again, "radGridContents").Enabled)
            Dim sinceLastExport = _Control(Of System.Windows.Forms.RadioButton)(again, "radSinceLastExport")
            Assert.True(sinceLastExport.Enabled)
            sinceLastExport.Checked = True
            _Control(Of System.Windows.Forms.TextBox)(again, "txtPath").Text = target2
            _Control(Of System.Windows.Forms.CheckBox)(again, "chkZip").Checked = False
            _Control(Of System.Windows.Forms.Button)(again, "btnExport").PerformClick()
            again.Close()
        End Using
        ' The whole of target2 is one file: the deed's page, unzipped, in the
        ' department\year\month\day layout.
        Assert.Equal({Path.Combine(target2, "Export", "Recorder", "2024", "Mar", "07", "2024-000101-0001.tif")}, Directory.GetFiles(target2, "*", SearchOption.AllDirectories))
    End Sub

    ''' <summary>
    ''' The profile's class filter: a grid document in two of its classes is exported once, one in
    ''' none of them not at all.
    ''' </summary>
    <Fact>
    Public Sub ClassFilterExportsADocumentInTwoOfItsClassesOnce()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        ' The workstation's Default profile is created with ClassFilterList 1,2. The deed is in
        ' both classes, and the mortgage is in neither.
        TestDatabase.Execute(
            "INSERT INTO Classes (ClassID, ClassName) VALUES (1, 'Deeds'), (2, 'Land')",
            "INSERT INTO DocClasses (DocID, ClassID) VALUES (101, 1), (101, 2)",
            "INSERT INTO ExportProfiles (Name, Workstation, ClassFilterList) VALUES ('Default', '" & Environment.MachineName & "', '1,2')")

        Using form As New BrateNo.frmExport
            GetType(BrateNo.frmExport).GetField("Docs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, New Collection From {"101", "102"})
            form.Show()
            _Control(Of System.Windows.Forms.RadioButton)(form, "radGridContents").Checked = True
            _Control(Of System.Windows.Forms.TextBox)(form, "txtPath").Text = Path.Combine(folder, "dest")
            _Control(Of System.Windows.Forms.CheckBox)(form, "chkBurnRedact").Checked = False
            _Control(Of System.Windows.Forms.Button)(form, "btnExport").PerformClick()
            ' dtExport is the window's non-public summary table, read by reflection. Its Docs
            ' column holds the count as text, and 1 means the deed was counted once and the
            ' mortgage not at all.
            Dim summary = CType(GetType(BrateNo.frmExport).GetField("dtExport", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), DataTable)
            Assert.Equal("1", summary.Rows(0)("Docs"))
        End Using
    End Sub

    ''' <summary>
    ''' A mail server on this machine for one session: it takes one message and keeps its text.
    ''' </summary>
    Friend NotInheritable Class LocalSmtpServer
        ''' <summary>
        ''' Binding loopback port 0 lets the system pick a free port, which Port reports so the test
        ''' can write it into the mail settings.
        ''' </summary>
        Private ReadOnly _listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        Private ReadOnly _session As Threading.Tasks.Task(Of String)

        Public Sub New()
            _listener.Start()
            ' The session starts on a pool thread as soon as the server is constructed, so the
            ' listener is already accepting before any mail is sent.
            _session = Threading.Tasks.Task.Run(Function() _Serve())
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, System.Net.IPEndPoint).Port
            End Get
        End Property

        Public Function ReceivedMessage() As String
            ' ReceivedMessage waits up to 30 seconds for the session to finish and returns Nothing
            ' if it has not.
            Return If(_session.Wait(TimeSpan.FromSeconds(30)), _session.Result, Nothing)
        End Function

        Private Function _Serve() As String
            Dim message As New Text.StringBuilder
            Using client = _listener.AcceptTcpClient(), stream = client.GetStream(),
                  reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                ' The 220 greeting goes first. QUIT gets 221 and ends the session, DATA gets 354
                ' and then 250 once the body ends, and every other command gets 250.
                writer.WriteLine("220 localhost")
                Do
                    Dim line = reader.ReadLine()
                    ' A closed connection also ends the session, and the text collected so far is
                    ' returned.
                    If line Is Nothing Then Exit Do
                    Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                    If verb = "DATA" Then
                        writer.WriteLine("354 go ahead")
                        Do
                            line = reader.ReadLine()
                            ' Body lines are kept until a line holding a single dot, which ends
                            ' the body and is not kept itself.
                            If line = "." Then Exit Do
                            message.AppendLine(line)
                        Loop
                        writer.WriteLine("250 queued")
                    ElseIf verb = "QUIT" Then
                        writer.WriteLine("221 bye")
                        Exit Do
                    Else
                        writer.WriteLine("250 ok")
                    End If
                Loop
            End Using
            ' After this one session the listener stops, so it takes no further client.
            _listener.Stop()
            Return message.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Sends the search results' images (both documents) from the email window to a mail server
    ''' on this machine (the user's email_server setting) and returns the message it took.
    ''' </summary>
    Private Shared Function _EmailSearchResults(singlePdf As Boolean) As String
        ' The mail settings are stored as user 1's options, pointing at the local server's port,
        ' before the window opens.
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim server As New LocalSmtpServer
        modMain.AppOptions.SetOptionByUser("email_server", 1, "localhost")
        modMain.AppOptions.SetOptionByUser("email_port", 1, server.Port.ToString())
        modMain.AppOptions.SetOptionByUser("email_address", 1, "recorder@county.test")
        modMain.AppOptions.SetOptionByUser("email_name", 1, "County Recorder")

        ' Both documents are offered with only 101 selected, but the all-documents option is
        ' checked below, so both are sent.
        Dim info As New BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo With {
            .AllDocumentIds = New List(Of Integer) From {101, 102}, .SelectedDocumentIds = New List(Of Integer) From {101},
            .AllowAllDocumentsOption = True, .AllowSelectedDocumentsOption = True, .SupportSplitting = True}
        Dim form As New BrateNo.Forms.ImportExportEmail.EmailSearchResultsImagesForm(info)
        form.Show()
        Dim sizes = _Control(Of System.Windows.Forms.ComboBox)(form, "ComboBoxMaxMessageSize")
        Dim waited = Stopwatch.StartNew()
        ' The message-size list fills after Show, so DoEvents pumps messages until it has items or
        ' 20 seconds pass.
        While sizes.Items.Count = 0 AndAlso waited.Elapsed < TimeSpan.FromSeconds(20)
            System.Windows.Forms.Application.DoEvents()
        End While
        _Control(Of System.Windows.Forms.RadioButton)(form, "RadioButtonSendFromAllDocuments").Checked = True
        _Control(Of System.Windows.Forms.CheckBox)(form, "CheckboxSendAsSinglePdf").Checked = singlePdf
        _Control(Of System.Windows.Forms.TextBox)(form, "TextBoxTo").Text = "clerk@title.test"
        _Control(Of System.Windows.Forms.TextBox)(form, "TextBoxSubject").Text = "Deed images"
        _Control(Of System.Windows.Forms.Button)(form, "ButtonSend").PerformClick()
        ' After Send, messages are pumped until the form is disposed or 40 seconds from the
        ' stopwatch's start have passed.
        While Not form.IsDisposed AndAlso waited.Elapsed < TimeSpan.FromSeconds(40)
            System.Windows.Forms.Application.DoEvents()
        End While
        Assert.True(form.IsDisposed)
        Return server.ReceivedMessage()
    End Function

    ''' <summary>
    ''' Emailing search results: the window takes the user's mail settings, sends the results'
    ''' page images as TIFF attachments in one message, and keeps the recipient among the user's
    ''' addresses.
    ''' </summary>
    <Fact>
    Public Sub EmailWindowSendsTheResultsPageImagesAndKeepsTheRecipient()
        Dim message = _EmailSearchResults(False)
        Assert.Contains("Subject: Deed images", message)
        Assert.Contains("clerk@title.test", message)
        Assert.Contains("2024-000101-0001.tif", message)
        ' The recipient becomes user 1's only saved email address.
        Assert.Equal({"clerk@title.test"}, New BrateNo.Services.UserService(modMain.SqlConnectionString).GetUserEmailAddressListing(1).Select(Function(a) a.EmailAddress).ToArray())
    End Sub

    ''' <summary>"Send as single PDF": each document's pages go as one PDF named after the document.</summary>
    <Fact>
    Public Sub EmailWindowSendsEachDocumentsPagesAsOnePdf()
        Dim message = _EmailSearchResults(True)
        ' With single PDF, the attachment is named DocNumber_Images.pdf and the TIFF file name no
        ' longer appears in the message.
        Assert.Contains("2024-000101_Images.pdf", message)
        Assert.DoesNotContain("2024-000101-0001.tif", message)
    End Sub

    ''' <summary>
    ''' The DADS export of search results (discharge records): each document's veteran is split
    ''' from the chosen party's full name into first, middle, last and suffix, with the county and
    ''' the notes; the CSV the export writes carries them under the "Vet" captions, and choosing
    ''' the grantor instead is kept for the next time.
    ''' </summary>
    <Fact>
    Public Sub DadsExportSplitsTheVeteransNameFromTheChosenParty()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        ' county_name supplies the county value the CSV row is checked for.
        modMain.AppOptions.SetOption("county_name", "Cass")
        ' The grantor's full name has four parts in the order last, first, middle, suffix, which
        ' is the order the split must map onto the Vet columns.
        Dim results As New List(Of BrateNo.DocumentResult) From {
            New BrateNo.DocumentResult With {.DocID = 101, .DocNumber = "2024-000101", .Recorded = #3/7/2024 10:15:00 AM#, .Grantor = "SMITH JOHN ALLEN JR", .Grantee = "JONES MARY"}}

        Using form As New BrateNo.Forms.ImportExportEmail.DADSExportForm(results)
            form.Show()
            Dim count = _Control(Of System.Windows.Forms.Label)(form, "LabelRecordCount")
            Dim waited = Stopwatch.StartNew()
            ' The count label starts with Total Records once loading ends, so messages are pumped
            ' until then or for at most 20 seconds.
            While Not count.Text.StartsWith("Total Records") AndAlso waited.Elapsed < TimeSpan.FromSeconds(20)
                System.Windows.Forms.Application.DoEvents()
            End While
            Assert.Equal("Total Records: 1", count.Text)
            ' Choosing the grantor here is what the final assertion expects to find saved as an
            ' option.
            _Control(Of System.Windows.Forms.RadioButton)(form, "RadioButtonGrantor").Checked = True

            Dim csv = Path.Combine(folder, "dads.csv")
            Dim view = CType(_Control(Of DevExpress.XtraGrid.GridControl)(form, "GridControlExport").MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            view.Columns("GrantorFullName").Visible = False
            view.ExportToCsv(csv)
            Dim lines = File.ReadAllLines(csv)
            ' Each Vet caption's index in the header row picks the value out of the data row. This
            ' works because no field here contains a comma.
            Dim header = lines(0).Split(","c).ToList()
            Dim row = lines(1).Split(","c)
            Assert.Equal("JOHN", row(header.IndexOf("Vet First Name")))
            Assert.Equal("ALLEN", row(header.IndexOf("Vet Middle Name")))
            Assert.Equal("SMITH", row(header.IndexOf("Vet Last Name")))
            Assert.Equal("JR", row(header.IndexOf("Vet Suffix")))
            Assert.Contains("Cass", row)
            Assert.Contains("3/7/2024", row)
        End Using
        ' The option holds the enum's integer value as text, so the expected value is built with
        ' CInt and then CStr.
        Assert.Equal(CStr(CInt(BrateNo.Common.Enums.DADSExportVetNameSources.Grantor)), modMain.AppOptions.GetOption("dads_export_vet_name_source"))
    End Sub

    ''' <summary>
    ''' Save Profile under a new name: the window's settings go into a new profile of this
    ''' workstation, which is listed and chosen in the window, usable again once the name dialog
    ''' has closed; going back to Default loads its own settings.
    ''' </summary>
    <Fact>
    Public Sub ExportSettingsSavedAsANewProfileAreListedAndLoadedAgain()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        Dim target = Path.Combine(folder, "nightly")

        Using form As New BrateNo.frmExport
            form.Show()
            Dim profiles = _Control(Of System.Windows.Forms.ComboBox)(form, "cboProfiles")
            Dim pathBox = _Control(Of System.Windows.Forms.TextBox)(form, "txtPath")
            pathBox.Text = target
            _Control(Of System.Windows.Forms.CheckBox)(form, "chkZip").Checked = True

            ' The name dialog is modal: a timer fills it in and presses its OK.
            Dim answer As New System.Windows.Forms.Timer With {.Interval = 100}
            ' The timer ticks inside the modal dialog's message loop. Once the dialog is open, the
            ' timer stops itself, fills in the name and presses ButtonCopy, which lets
            ' btnSaveProfile's PerformClick return.
            AddHandler answer.Tick, Sub()
                                        Dim dialog = System.Windows.Forms.Application.OpenForms.OfType(Of BrateNo.Forms.ImportExportEmail.SaveExportProfileAsForm)().FirstOrDefault()
                                        If dialog Is Nothing Then Return
                                        answer.Stop()
                                        _Control(Of System.Windows.Forms.TextBox)(dialog, "TextBoxProfileName").Text = "Nightly"
                                        _Control(Of System.Windows.Forms.Button)(dialog, "ButtonCopy").PerformClick()
                                    End Sub
            answer.Start()
            _Control(Of System.Windows.Forms.Button)(form, "btnSaveProfile").PerformClick()
            answer.Dispose()

            ' The window must be enabled again once the name dialog has closed.
            Assert.True(form.Enabled)
            Assert.Equal({"Default", "Nightly"}, CType(profiles.DataSource, List(Of BrateNo.Common.POCO.Lookups.StandardComboBoxItem)).Select(Function(p) p.DisplayText).OrderBy(Function(n) n).ToArray())
            Assert.Equal("Nightly", profiles.Text)
            Assert.Equal(target, pathBox.Text)

            profiles.SelectedIndex = profiles.FindStringExact("Default")
            ' Switching to Default reloads its own empty path and unzipped setting, which shows
            ' the Nightly settings were kept separately.
            Assert.Equal("", pathBox.Text)
            Assert.False(_Control(Of System.Windows.Forms.CheckBox)(form, "chkZip").Checked)

            profiles.SelectedIndex = profiles.FindStringExact("Nightly")
            Assert.Equal(target, pathBox.Text)
            Assert.True(_Control(Of System.Windows.Forms.CheckBox)(form, "chkZip").Checked)
        End Using
    End Sub

    ''' <summary>
    ''' An FTP server on this machine for one upload: it takes one stored file (passive mode) and
    ''' keeps its name, folder and bytes.
    ''' </summary>
    Private NotInheritable Class LocalFtpServer
        Private ReadOnly _listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        Private ReadOnly _session As Threading.Tasks.Task(Of KeyValuePair(Of String, Byte()))

        Public Sub New()
            _listener.Start()
            ' As with the mail server, one session runs on a pool thread from construction, on a
            ' port the system picks.
            _session = Threading.Tasks.Task.Run(Function() _Serve())
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, System.Net.IPEndPoint).Port
            End Get
        End Property

        ''' <summary>The stored file's path and bytes; Nothing when none came.</summary>
        Public Function ReceivedFile() As KeyValuePair(Of String, Byte())
            ' The wait returns Nothing after 30 seconds with no finished session. Otherwise it
            ' returns the stored path and bytes.
            Return If(_session.Wait(TimeSpan.FromSeconds(30)), _session.Result, Nothing)
        End Function

        Private Function _Serve() As KeyValuePair(Of String, Byte())
            Dim stored As New KeyValuePair(Of String, Byte())
            ' folder starts at the root and tracks the last CWD argument. data is created only by
            ' PASV, so STOR depends on PASV having come first.
            Dim folder = "/"
            Dim data As System.Net.Sockets.TcpListener = Nothing
            Using client = _listener.AcceptTcpClient(), stream = client.GetStream(),
                  reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                writer.WriteLine("220 localhost")
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                    ' argument is everything after the first space, or an empty string when the
                    ' verb stands alone.
                    Dim argument = If(line.Length > verb.Length, line.Substring(verb.Length + 1), "")
                    Select Case verb
                        Case "USER" : writer.WriteLine("331 password please")
                        Case "PASS" : writer.WriteLine("230 logged in")
                        Case "PWD" : writer.WriteLine("257 """ & folder & """")
                        Case "CWD" : folder = argument : writer.WriteLine("250 ok")
                        Case "PASV"
                            data = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
                            data.Start()
                            Dim port = CType(data.LocalEndpoint, System.Net.IPEndPoint).Port
                            ' The passive reply splits the data port into a high and a low byte.
                            ' For example, port 50001 gives 195 and 81, since 195 × 256 + 81 =
                            ' 50001.
                            writer.WriteLine(String.Format("227 Entering Passive Mode (127,0,0,1,{0},{1})", port \ 256, port Mod 256))
                        Case "STOR"
                            writer.WriteLine("150 receiving")
                            ' STOR reads the data connection to its end. The stored key joins the
                            ' folder and file name with one slash, so /exports and name give
                            ' /exports/name.
                            Using upload = data.AcceptTcpClient(), received As New MemoryStream
                                upload.GetStream().CopyTo(received)
                                stored = New KeyValuePair(Of String, Byte())(folder.TrimEnd("/"c) & "/" & argument.TrimStart("/"c), received.ToArray())
                            End Using
                            data.Stop()
                            writer.WriteLine("226 stored")
                        Case "QUIT" : writer.WriteLine("221 bye") : Exit Do
                        ' EPSV and EPRT are refused, so this server offers PASV as its only data
                        ' mode.
                        Case "EPSV", "EPRT" : writer.WriteLine("500 not here")
                        Case Else : writer.WriteLine("200 ok")
                    End Select
                    ' The session ends right after the first stored file, without waiting for
                    ' QUIT.
                    If stored.Value IsNot Nothing AndAlso verb = "STOR" Then Exit Do
                Loop
            End Using
            _listener.Stop()
            Return stored
        End Function
    End Class

    ''' <summary>
    ''' The external export: the zip of the export goes to the FTP server the profile's address
    ''' names (here on this machine), signed in with the window's user name and password, and no
    ''' copy stays behind.
    ''' </summary>
    <Fact>
    Public Sub ExternalExportSendsTheZipToTheFtpServer()
        Dim folder = _NewFolder()
        _RecordTwoDocuments(folder)
        ' Passive FTP is switched on because the server handles only PASV data connections.
        modMain.AppOptions.SetOption("use_passive_ftp", "yes")
        Dim server As New LocalFtpServer

        Using form As New BrateNo.frmExport
            GetType(BrateNo.frmExport).GetField("Docs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, New Collection From {"101"})
            form.Show()
            _Control(Of System.Windows.Forms.RadioButton)(form, "radGridContents").Checked = True
            _Control(Of System.Windows.Forms.RadioButton)(form, "radExternalExport").Checked = True
            ' Choosing external export leaves zip checked, which the assertion confirms.
            Assert.True(_Control(Of System.Windows.Forms.CheckBox)(form, "chkZip").Checked)
            ' The path field holds host:port/folder, which is why the upload lands under /exports.
            _Control(Of System.Windows.Forms.TextBox)(form, "txtPath").Text = "localhost:" & server.Port & "/exports"
            _Control(Of System.Windows.Forms.TextBox)(form, "txtUsername").Text = "county"
            _Control(Of System.Windows.Forms.TextBox)(form, "txtPassword").Text = "secret"
            Dim export = _Control(Of System.Windows.Forms.Button)(form, "btnExport")
            export.PerformClick()
            Assert.Equal("Report", export.Text)
        End Using

        Dim upload = server.ReceivedFile()
        ' The uploaded name starts with the export prefix and ends in .zip, inside the /exports
        ' folder.
        Assert.Matches("^/exports/BrateNo Export .*\.zip$", upload.Key)
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(New MemoryStream(upload.Value))
            Assert.Equal({"Recorder/2024/Mar/07/2024-000101-0001.tif"}, zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Where(Function(e) e.IsFile).Select(Function(e) e.Name).ToArray())
        End Using
        ' No BratenoExport folder is left in the temp directory after the upload.
        Assert.False(Directory.Exists(Path.Combine(Path.GetTempPath(), "BratenoExport")))
    End Sub

End Class
