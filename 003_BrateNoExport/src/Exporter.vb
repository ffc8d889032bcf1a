' Exports recorded documents from an OLE DB database, either as one XML file per document with its
' image files copied next to it, or as flat text, CSV and tab-separated files. Export,
' ExportNewAndChanged and ExportAll collect DocIDs and pass them to ExportDocuments, which opens
' one connection and calls ExportDoc for each ID, raising PercentCompleteChanged after each
' document. ExportDocNew writes the same XML shape from an already-loaded DocumentExportResult and
' finds images under ResourcePath. The _book and _page counters and the WrittenFiles total live on
' the instance, so they carry over from one export call to the next. The text exporters write into
' ExportPath\Export\, which must already exist, since FileStream with FileMode.Create does not
' create folders.
Imports System.Data.OleDb
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports System.Text

Public Class Exporter
    ''' <summary>
    ''' When True, each document's output folder is named after its book value instead of the
    ''' department, year, month and day folders built from the record date.
    ''' </summary>
    Public UsesBookFileStructure As Boolean
    ''' <summary>
    ''' When False, image rows still become Image elements in the XML, but no image file is copied.
    ''' </summary>
    Public Property HandleImageCopy As Boolean = True
    Public Property ConnectionString As String
    Public Property ExportPath As String
    Public Property ShouldExportData As Boolean = True
    ''' <summary>
    ''' Gates both the copying of image files and the writing of Image elements. With it False, the
    ''' XML lists no images at all.
    ''' </summary>
    Public Property ShouldExportImages As Boolean = True
    ''' <summary>
    ''' Private image types are left uncopied unless this is True. ExportDoc still lists them in the
    ''' XML with an IsPrivate flag. ExportDocNew only lists images that pass this check.
    ''' </summary>
    Public Property ShouldExportPrivateImages As Boolean = False
    Public Property ShouldIncludeParties As Boolean = True
    Public Property ShouldIncludeLegals As Boolean = True
    Public Property ShouldIncludeRelating As Boolean = True
    Public Property ShouldIncludeExtendedFields As Boolean = True
    ''' <summary>
    ''' Running counters for documents with a blank book or page when UseBookPageForDocNumber is
    ''' set. They produce "No Book(1)", "No Book(2)" and so on. They are never reset, so the
    ''' numbering continues across every document this instance exports.
    ''' </summary>
    Private _book As Integer = 0
    Private _page As Integer = 0
    ''' <summary>
    ''' Held as Object and read back through CBool in DirectoryOverwrite, so only Boolean values are
    ''' ever stored through the property.
    ''' </summary>
    Private _shouldOverwriteDirectory As Object = False
    ''' <summary>
    ''' When True and the target XML already exists, the user is asked in a message box before the
    ''' file is overwritten. When False, an existing XML file is replaced without asking.
    ''' </summary>
    Public Property DirectoryOverwrite As Boolean
        Get
            Return CBool(_shouldOverwriteDirectory)
        End Get
        Set(value As Boolean)
            _shouldOverwriteDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Replaces the document number with "book-page" for the XML file name and Number attribute,
    ''' and renames copied image files to start with that value.
    ''' </summary>
    Public Property UseBookPageForDocNumber As Boolean
    ''' <summary>
    ''' Counts XML and CSV files written. The class never resets it, and ExportFidlarResult assigns
    ''' 7 outright instead of adding.
    ''' </summary>
    Public Property WrittenFiles As Integer
    ''' <summary>
    ''' When set, an image is copied only if its last-modified time is on or after this value.
    ''' Images with no recorded last-modified time are copied regardless.
    ''' </summary>
    Public Property ExportImagesModifiedAfter As Date?
    ''' <summary>
    ''' With ExportIntents.iDoc, the image query in ExportDoc keeps only image types flagged
    ''' ExportToiDoc or Private.
    ''' </summary>
    Public Property ExportIntent As ExportIntents = ExportIntents.Default
    Private Property EntityFrameworkConnectionString As String
    ''' <summary>
    ''' Image root folder used by ExportDocNew, read from the "resource_path" option with any
    ''' trailing backslash removed.
    ''' </summary>
    Private Property ResourcePath As String

    ''' <summary>
    ''' Raised once with zeros before the loop in ExportDocuments, then once per document with the
    ''' running count and a whole-number percent.
    ''' </summary>
    Public Event PercentCompleteChanged(ByVal Total As Integer, ByVal Complete As Integer, ByVal Percent As Integer)

    ''' <summary>
    ''' The constructors that take efConnection set ResourcePath. ExportDocNew needs
    ''' ResourcePath to locate image files.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets the Entity Framework connection and immediately loads ResourcePath through it, so the
    ''' connection must be reachable at construction time.
    ''' </summary>
    Public Sub New(ByVal efConnection As String)
        Me.EntityFrameworkConnectionString = efConnection
        _SetResourcePath()
    End Sub
    ''' <summary>
    ''' Sets all three locations. The OLE DB ConnectionString serves the query-based exports, and
    ''' efConnection serves the service-based ones and ResourcePath.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, efConnection As String, ByVal ExportPath As String)
        Me.ConnectionString = ConnectionString
        Me.ExportPath = ExportPath
        Me.EntityFrameworkConnectionString = efConnection
        _SetResourcePath()
    End Sub

    ''' <summary>
    ''' Collects every DocID whose document row was modified in the range, or which has an EventLog
    ''' entry of ItemType 2 in the range, then exports them. UNION drops IDs that match both ways.
    ''' BETWEEN includes both ends.
    ''' </summary>
    Public Sub Export(ByVal StartDate As Date, ByVal EndDate As Date)
        Dim db As New OleDbConnection
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim query As String
        Dim docs As New Collection
        ' Dates go into the SQL as quoted text in the current culture's short-date and long-time
        ' form, so the database must read dates in that same form.
        Dim sd As String = StartDate.ToShortDateString & " " & StartDate.ToLongTimeString
        Dim ed As String = EndDate.ToShortDateString & " " & EndDate.ToLongTimeString

        db.ConnectionString = ConnectionString
        db.Open()

        sql.Connection = db
        query = "SELECT DocID FROM Documents " &
                "WHERE LastModDateTime BETWEEN '" & sd & "' AND '" & ed & "' " &
                "UNION SELECT ItemID AS DocID FROM EventLog " &
                "WHERE EventDateTime BETWEEN '" & sd & "' AND '" & ed & "' AND ItemType = 2 " &
                "ORDER BY DocID"
        sql.CommandText = query
        reader = sql.ExecuteReader

        While reader.Read
            ' IDs are kept as strings in a VB Collection. ExportDocuments converts each one back
            ' to Integer in its loop.
            docs.Add(reader("DocID") & "")
        End While

        reader.Close()
        sql.Dispose()
        ' This connection is closed before exporting, because ExportDocuments opens its own.
        db.Close()
        db.Dispose()

        ExportDocuments(docs)
    End Sub

    Public Sub ExportNewAndChanged(ByVal Since As Date)
        ' A fixed far-future upper bound, so everything changed since the given time is picked up.
        Dim maxDate As Date = Date.Parse("12/31/2100 12:00:00 PM")
        Me.Export(Since, maxDate)
    End Sub

    ''' <summary>
    ''' Exports every document, ordered by record time and then document number, so the XML files
    ''' are written in recording order.
    ''' </summary>
    Public Sub ExportAll()
        Dim db As New OleDbConnection
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim query As String
        Dim docs As New Collection

        db.ConnectionString = ConnectionString
        db.Open()

        sql.Connection = db
        query = "SELECT DocID FROM Documents " &
                "ORDER BY RecordDateTime, DocNumber"
        sql.CommandText = query
        reader = sql.ExecuteReader

        While reader.Read
            docs.Add(reader("DocID") & "")
        End While

        reader.Close()
        sql.Dispose()
        db.Close()
        db.Dispose()

        ExportDocuments(docs)
    End Sub

    ''' <summary>
    ''' Opens one connection for the whole batch and reuses it for every ExportDoc call. If Docs is
    ''' empty, the loop never runs, so there is no division by a zero Total.
    ''' </summary>
    Private Sub ExportDocuments(ByVal Docs As Collection)
        Dim db As New OleDbConnection
        Dim Total As Integer = Docs.Count
        Dim Complete As Integer = 0
        Dim Percent As Integer

        RaiseEvent PercentCompleteChanged(Total, 0, 0)

        db.ConnectionString = ConnectionString
        db.Open()

        For Each doc As Integer In Docs
            Complete += 1
            ' The division is done in floating point and then rounded into the Integer. For
            ' example, 1 of 3 gives 33.3, stored as 33, and 2 of 3 gives 66.7, stored as 67.
            Percent = Complete / Total * 100
            ' Uses the default folder layout with the Export subfolder and no transaction. The
            ' returned XML path is discarded.
            ExportDoc(doc, db, , Nothing, True)
            RaiseEvent PercentCompleteChanged(Total, Complete, Percent)
        Next

        db.Close()
        db.Dispose()

    End Sub

    ''' <summary>
    ''' Builds one document's XML from several queries on the given connection, copies its images,
    ''' and returns the XML path. It returns an empty string when the document has no primary
    ''' instrument row. The connection is assigned to an OleDbCommand, so at run time it must be an
    ''' OleDbConnection. Path, when given, replaces the computed output folder.
    ''' </summary>
    Public Function ExportDoc(ByVal DocID As Integer, ByVal con As System.Data.Common.DbConnection, Optional ByVal Path As String = "", Optional transaction As System.Data.Common.DbTransaction = Nothing, Optional appendExport As Boolean = True) As String
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim query As String
        Dim xmlDoc As New XmlDocument
        Dim nRoot As XmlElement
        Dim nChild As XmlElement
        Dim nChild2 As XmlElement
        Dim docNumber As String = ""
        Dim instrument As String
        Dim recordDate As Date
        Dim path1 As String
        Dim path2 As String
        Dim path3 As String
        Dim path4 As String
        Dim path5 As String
        Dim instrumentID As Integer = 0
        Dim groupID As Integer = 0
        Dim hasGroup As Boolean
        Dim groupName As String = String.Empty
        Dim tabName As String = String.Empty
        Dim department As String
        Dim isPrivate As Boolean = False

        sql.Connection = con
        ' When a transaction is supplied, every query here runs inside it, so this export can see
        ' uncommitted changes made on the same transaction.
        If transaction IsNot Nothing Then
            sql.Transaction = transaction
        End If

        ' Get resource path
        query = "SELECT OptionValue FROM Options WHERE OptionKey = 'resource_path'"
        sql.CommandText = query
        ' Appending "" turns a missing option (Nothing) into an empty string. Image source paths
        ' are built under this value.
        path3 = sql.ExecuteScalar & ""

        ' Add xml declaration 
        xmlDoc.InsertBefore(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", "yes"), xmlDoc.DocumentElement)

        ' Create document node
        nRoot = xmlDoc.CreateElement("Document")
        xmlDoc.AppendChild(nRoot)

        ' Get document data
        query = "SELECT Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, " &
                    "Documents.Pages, Documents.ReturnTo, Documents.ReturnAdd1, Documents.ReturnAdd2, " &
                    "Documents.ReturnCity, Documents.ReturnState, Documents.ReturnZip, " &
                    "Documents.DateReturned, Documents.ValidatedDate, " &
                    "Documents.Notes, Documents.Consideration, Documents.UCCDesc, " &
                    "Documents.FileNumber, Documents.ReleasedBy, Documents.ExpirationDate, Documents.MortgageAmount, " &
                    "Instruments.InstrumentID, Instruments.Name AS Instrument, Instruments.Restricted, " &
                    "DocInstruments.Book, DocInstruments.Page, BookTypes.TypeName AS BookType, Departments.DeptName, DocInstruments.VolCert " &
                    "FROM Documents " &
                    "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = 1 " &
                    "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                    "LEFT JOIN BookTypes ON Instruments.BookTypeID = BookTypes.BookTypeID " &
                    "LEFT JOIN Departments ON Documents.DepartmentID = Departments.DeptID " &
                    "WHERE Documents.DocID = " & DocID
        sql.CommandText = query
        reader = sql.ExecuteReader

        ' Only the first row is used. The INNER JOIN on DocInstruments.IsPrimary = 1 means a
        ' document without a primary instrument returns no row and takes the early exit below.
        If reader.Read Then
            docNumber = reader("DocNumber") & ""
            department = reader("DeptName") & ""
            ' Val yields 0 for an empty or non-numeric value. InstrumentID 0 then finds no custom
            ' field group later.
            instrumentID = Val(reader("InstrumentID") & "")
            Dim bk As String = reader("Book") & ""
            Dim pg As String = reader("Page") & ""

            ' Builds the number as book-page. For example, book blank, page 17, on the first such
            ' document gives "No Book(1)-17". The next blank book becomes "No Book(2)".
            If Me.UseBookPageForDocNumber Then
                If bk = "" Then
                    _book += 1
                    bk = "No Book(" & _book.ToString & ")"
                End If
                If pg = "" Then
                    _page += 1
                    pg = "No Page(" & _page.ToString & ")"
                End If
                docNumber = bk & "-" & pg
            End If

            ' The value is tested as text first, so DBNull or unparseable data leaves recordDate
            ' unassigned instead of failing on the cast.
            If IsDate(reader("RecordDateTime") & "") Then
                recordDate = reader("RecordDateTime")
            End If

            nRoot.SetAttribute("Number", docNumber)
            nRoot.SetAttribute("RecordDateTime", If(IsDate(recordDate), recordDate.ToString, ""))
            nRoot.SetAttribute("Type", reader("Instrument") & "")
            nRoot.SetAttribute("Pages", reader("Pages") & "")
            nRoot.SetAttribute("Department", department)
            nRoot.SetAttribute("ReleasedBy", reader("ReleasedBy") & "")

            ' Book and Page here are the raw column values, not the "No Book(n)" placeholders used
            ' for the number.
            If ShouldIncludeExtendedFields Then
                Dim expirationDate As String = String.Empty
                Dim expDate As Date
                ' ExpirationDate alone is reformatted as a short date. The other date columns are
                ' written as the reader returns them.
                If reader("ExpirationDate") IsNot DBNull.Value AndAlso IsDate(reader("ExpirationDate")) Then
                    expDate = reader("ExpirationDate")
                    expirationDate = expDate.ToShortDateString
                End If
                nRoot.SetAttribute("BookType", reader("BookType") & "")
                nRoot.SetAttribute("Book", reader("Book") & "")
                nRoot.SetAttribute("Page", reader("Page") & "")
                nRoot.SetAttribute("VolCert", reader("VolCert") & "")
                nRoot.SetAttribute("DocumentDate", reader("DocumentDate") & "")
                nRoot.SetAttribute("ReturnTo", reader("ReturnTo") & "")
                nRoot.SetAttribute("ReturnAddress1", reader("ReturnAdd1") & "")
                nRoot.SetAttribute("ReturnAddress2", reader("ReturnAdd2") & "")
                nRoot.SetAttribute("ReturnCity", reader("ReturnCity") & "")
                nRoot.SetAttribute("ReturnState", reader("ReturnState") & "")
                nRoot.SetAttribute("ReturnZip", reader("ReturnZip") & "")
                nRoot.SetAttribute("ReturnDate", reader("DateReturned") & "")
                nRoot.SetAttribute("ValidatedDate", reader("ValidatedDate") & "")
                nRoot.SetAttribute("Notes", reader("Notes") & "")
                nRoot.SetAttribute("Consideration", reader("Consideration") & "")
                nRoot.SetAttribute("Description", reader("UCCDesc") & "")
                nRoot.SetAttribute("FileNumber", reader("FileNumber") & "")
                nRoot.SetAttribute("Restricted", reader("Restricted") & "")
                nRoot.SetAttribute("MortgageAmount", reader("MortgageAmount") & "")
                nRoot.SetAttribute("ExpirationDate", expirationDate)
            End If

            ' In book mode, the folder is the book text, which may be a "No Book(n)" placeholder.
            ' A truly empty book goes to a shared "No Book" folder.
            If UsesBookFileStructure Then
                If Not bk = "" Then
                    path1 = bk
                Else
                    path1 = "\No Book"
                End If
            Else
                If IsDate(recordDate) Then
                    ' Builds department\year\month\day. For example, department "Recorder" and a
                    ' record date on the 5th of March gives "Recorder\{year}\Mar\05", with the
                    ' month abbreviation taken from the current culture.
                    path1 = department & "\" & recordDate.Year & "\" & Format(recordDate, "MMM") & "\" & recordDate.Day.ToString.PadLeft(2, "0")
                Else
                    path1 = department
                End If
            End If

        Else
            ' We have no data so we may as well exit the function
            reader.Close()
            sql.Dispose()
            Return String.Empty
        End If
        reader.Close()

        ' appendExport chooses between ExportPath\Export\ and ExportPath\ directly. A non-empty
        ' Path argument then discards the computed folder entirely.
        path1 = ExportPath & If(appendExport, "\Export\", "\") & path1
        If Not Path = "" Then
            path1 = Path
        End If
        ' CreateDirectory builds every missing folder level in one call.
        If Not Directory.Exists(path1) Then
            Directory.CreateDirectory(path1)
        End If

        ' Parties
        If ShouldIncludeParties Then
            ' The LEFT JOIN yields one Party element per address row. A party with no address
            ' still appears with empty address attributes, and one with two addresses appears
            ' twice.
            query = "SELECT Parties.PartyName, Parties.PartyType, Parties.SortOrder, PartyAddresses.* " &
                    "FROM Parties " &
                    "LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " &
                    "WHERE Parties.DocID = " & DocID & " " &
                    "ORDER BY Parties.PartyType, Parties.SortOrder"
            sql.CommandText = query
            reader = sql.ExecuteReader

            While reader.Read
                nChild = xmlDoc.CreateElement("Party")
                nChild.SetAttribute("Name", reader("PartyName") & "")
                nChild.SetAttribute("Address1", reader("Address1") & "")
                nChild.SetAttribute("Address2", reader("Address2") & "")
                nChild.SetAttribute("City", reader("City") & "")
                nChild.SetAttribute("State", reader("State") & "")
                nChild.SetAttribute("Zip", reader("Zip") & "")
                nChild.SetAttribute("Type", reader("PartyType") & "")
                nChild.SetAttribute("Sort", reader("SortOrder") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()
        End If

        ' Legal
        If ShouldIncludeLegals Then
            ' Legals are emitted in their stored Sort order. Cities and subdivisions are optional,
            ' so their names may be blank.
            query = "SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName " &
                    "FROM Legals " &
                    "LEFT JOIN Cities ON Legals.CityID = Cities.CityID " &
                    "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
                    "WHERE Legals.DocID = " & DocID & " " &
                    "ORDER BY [Sort]"
            sql.CommandText = query
            reader = sql.ExecuteReader

            While reader.Read
                nChild = xmlDoc.CreateElement("Legal")
                nChild.SetAttribute("City", reader("CityName") & "")
                nChild.SetAttribute("Subdivision", reader("SubdivisionName") & "")
                nChild.SetAttribute("Lot", reader("Lot") & "")
                nChild.SetAttribute("Block", reader("Block") & "")
                nChild.SetAttribute("Township", reader("Twp") & "")
                nChild.SetAttribute("Range", reader("Rge") & "")
                nChild.SetAttribute("Section", reader("Sec") & "")
                nChild.SetAttribute("Description", reader("Legal") & "")
                nChild.SetAttribute("Notes", reader("Notes") & "")
                nChild.SetAttribute("Custom1", reader("Custom1") & "")
                nChild.SetAttribute("Custom2", reader("Custom2") & "")
                nChild.SetAttribute("Custom3", reader("Custom3") & "")
                nChild.SetAttribute("AbstractNumber", reader("AbstractNumber") & "")
                nChild.SetAttribute("SurveyName", reader("SurveyName") & "")
                nChild.SetAttribute("LegalMatrix", reader("LegalCompare") & "")
                nChild.SetAttribute("Page", reader("Page") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()
        End If

        ' Related Documents
        If ShouldIncludeRelating Then
            ' Related documents are joined by ID, so the number, department and VolCert come from
            ' the related record when it exists in this database. DocInstruments is joined without
            ' an IsPrimary filter, so a related document with several instrument rows yields one
            ' element per row.
            query = "SELECT RelatedDocs.*, Documents.DocNumber, DocInstruments.VolCert, Departments.DeptName AS Name " &
                    "FROM RelatedDocs " &
                    "LEFT JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID " &
                    "LEFT JOIN DocInstruments ON RelatedDocs.RelatedDocID = DocInstruments.DocID " &
                    "LEFT JOIN Departments ON Documents.DepartmentID = Departments.DeptID " &
                    "WHERE RelatedDocs.DocID = " & DocID
            sql.CommandText = query
            reader = sql.ExecuteReader

            While reader.Read
                nChild = xmlDoc.CreateElement("RelatedDocument")
                ' Falls back to the typed-in RelatedDocNumber when the related ID matched no
                ' document here.
                If (reader("DocNumber") & "") <> "" Then
                    nChild.SetAttribute("Number", reader("DocNumber") & "")
                Else
                    nChild.SetAttribute("Number", reader("RelatedDocNumber") & "")
                End If
                nChild.SetAttribute("Book", reader("RelatedBook") & "")
                nChild.SetAttribute("Page", reader("RelatedPage") & "")
                nChild.SetAttribute("VolCert", reader("VolCert") & "")
                nChild.SetAttribute("FullRelease", reader("FullRelease") & "")
                nChild.SetAttribute("PartialRelease", reader("PartialRelease") & "")

                nChild.SetAttribute("RelatedDocID", reader("RelatedDocID") & "")
                nChild.SetAttribute("RelatedDocDepartment", reader("Name") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()
        End If

        ' Extended Fields, Collateral and Classes
        If ShouldIncludeExtendedFields Then

            ' Assessor Numbers
            query = "SELECT * FROM AssessorNumbers " &
                    "WHERE DocID = " & DocID
            sql.CommandText = query
            reader = sql.ExecuteReader

            ' Assessor numbers are written in the order returned, which is unsorted. The Sort
            ' value is kept as an attribute so consumers can order them.
            While reader.Read
                nChild = xmlDoc.CreateElement("Assessor")
                nChild.SetAttribute("Number", reader("AssessorNumber") & "")
                ' ToString on a DBNull Sort value gives an empty string.
                nChild.SetAttribute("Sort", reader("Sort").ToString)
                nRoot.AppendChild(nChild)
            End While
            reader.Close()

            ' Collateral
            query = "SELECT * FROM Collateral " &
                    "WHERE DocID = " & DocID
            sql.CommandText = query
            reader = sql.ExecuteReader

            While reader.Read
                nChild = xmlDoc.CreateElement("Collateral")
                nChild.SetAttribute("Year", reader("Year") & "")
                nChild.SetAttribute("Make", reader("Make") & "")
                nChild.SetAttribute("VIN", reader("VIN") & "")
                nChild.SetAttribute("Notes", reader("Notes") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()

            ' Custom Fields
            query = "SELECT CustomFieldGroups.FieldGroupID, GroupName, TabName " &
                    "FROM CustomFieldGroups " &
                    "INNER JOIN Instruments ON CustomFieldGroups.FieldGroupID = Instruments.FieldGroupID " &
                    "WHERE InstrumentID = " & instrumentID
            sql.CommandText = query
            reader = sql.ExecuteReader
            ' Only the first group linked to the instrument is used. Without one, hasGroup is
            ' False and no CustomFields element is written.
            If reader.Read Then
                hasGroup = True
                groupID = Val(reader("FieldGroupID") & "")
                groupName = reader("GroupName") & ""
                tabName = reader("TabName") & ""
            Else
                hasGroup = False
                groupID = 0
                groupName = ""
                tabName = ""
            End If
            reader.Close()

            If hasGroup Then
                nChild = xmlDoc.CreateElement("CustomFields")
                nChild.SetAttribute("GroupName", groupName)
                nChild.SetAttribute("TabName", tabName)

                ' The WHERE test on CustomFieldValues.DocID drops fields with no stored value for
                ' this document, so only filled-in fields appear, in their SortOrder.
                query = "SELECT FieldName, FieldType, MaxLength, ListValues, SortOrder, CustomFieldValues.FieldValue " &
                        "FROM CustomFields " &
                        "LEFT JOIN CustomFieldValues ON CustomFields.FieldID = CustomFieldValues.FieldID " &
                        "WHERE CustomFields.FieldGroupID = " & groupID & " AND CustomFieldValues.DocID = " & DocID & " " &
                        "ORDER BY CustomFields.SortOrder"
                sql.CommandText = query
                reader = sql.ExecuteReader

                While reader.Read
                    nChild2 = xmlDoc.CreateElement("Field")
                    nChild2.SetAttribute("Name", reader("FieldName") & "")
                    nChild2.SetAttribute("Type", reader("FieldType") & "")
                    nChild2.SetAttribute("Max", reader("MaxLength") & "")
                    nChild2.SetAttribute("List", reader("ListValues") & "")
                    nChild2.SetAttribute("Sort", reader("SortOrder") & "")
                    nChild2.SetAttribute("Value", reader("FieldValue") & "")
                    nChild.AppendChild(nChild2)
                End While
                nRoot.AppendChild(nChild)
                reader.Close()
            End If

            ' Classes
            query = "SELECT Classes.ClassName " &
                    "FROM Classes " &
                    "INNER JOIN DocClasses ON Classes.ClassID = DocClasses.ClassID " &
                    "WHERE DocClasses.DocID = " & DocID
            sql.CommandText = query
            reader = sql.ExecuteReader

            While reader.Read
                nChild = xmlDoc.CreateElement("Class")
                nChild.SetAttribute("Name", reader("ClassName") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()

            ' Fees
            query = "SELECT SUM(-Amount) AS TotalFees FROM Transactions WHERE DocumentID = " & DocID & " AND PaymentType = 'Charge' AND Void = 0"
            sql.CommandText = query
            reader = sql.ExecuteReader

            ' An aggregate query returns exactly one row, so one Fees element is written whenever
            ' extended fields are on.
            While reader.Read
                nChild = xmlDoc.CreateElement("Fees")
                nChild.SetAttribute("Total", reader("TotalFees") & "")
                nRoot.AppendChild(nChild)
            End While
            reader.Close()

        End If

        ' Image data
        query = "SELECT Images.*, ImageTypes.Private " &
                "FROM Images " &
                "INNER JOIN ImageTypes ON Images.ImageTypeID = ImageTypes.ImageTypeID " &
                "WHERE Images.DocID = " & DocID & " " & IIf(ExportIntent = ExportIntents.iDoc, " And (ImageTypes.ExportToiDoc = 1 Or ImageTypes.Private = 1)", "") &
                "ORDER BY Images.PageNumber"
        ' Images are ordered by page so the Image elements follow page order. For the iDoc intent,
        ' only types marked for that export or private ones are selected.
        sql.CommandText = query
        reader = sql.ExecuteReader

        While reader.Read
            path2 = reader("RelativePath") & ""
            ' The Private bit is compared as its text form. Any value other than "True", including
            ' NULL, counts as not private.
            isPrivate = IIf((reader("Private") & "") = "True", True, False)
            path4 = reader("Filename") & ""
            Dim pagenumber As Integer = Val(reader("PageNumber") & "")

            Dim lastModDate As Date? = Nothing
            ' A NULL LastModified leaves lastModDate empty, which always allows the copy below.
            If IsDBNull(reader("LastModified")) = False _
               AndAlso reader("LastModified") IsNot Nothing Then
                lastModDate = reader("LastModified")
            End If

            Dim shouldCopyImage As Boolean = False

            ' Copy when no cutoff is set, when the image has no modified time, or when it was
            ' modified at or after the cutoff. An image changed an hour after a cutoff on the same
            ' day is copied, and one changed a day before it is not.
            If Me.ExportImagesModifiedAfter Is Nothing _
                OrElse (Not lastModDate.HasValue Or lastModDate >= Me.ExportImagesModifiedAfter.Value) Then
                shouldCopyImage = True
            End If

            If UseBookPageForDocNumber Then
                ' This keeps the image file name from its last "-" onward and puts the book-page
                ' number in front of it. Example: "12-345" and "00012345-0001.tif" give
                ' "12-345-0001.tif". A file name with no hyphen is kept whole after the number.
                instrument = path4.Substring(Math.Max(path4.LastIndexOf("-"), 0))
                instrument = docNumber + instrument
            End If

            ' Source path is resource path, then Images, then RelativePath, then Filename. For
            ' example, "D:\Res\" with "batch1" and "p1.tif" gives "D:\Res\Images\batch1\p1.tif".
            ' The trailing backslash is trimmed so it is not doubled.
            path5 = path3.TrimEnd(Char.Parse("\")) & "\Images\" & path2 & "\" & path4
            If ShouldExportImages Then
                ' A private image is copied only when ShouldExportPrivateImages is on. A source
                ' file that is missing on disk is skipped without error.
                If (ShouldExportPrivateImages Or Not isPrivate) AndAlso File.Exists(path5) Then
                    If HandleImageCopy Then
                        If shouldCopyImage Then
                            If UseBookPageForDocNumber Then
                                path4 = instrument
                            End If
                            ' The copy overwrites an existing file at the destination. path4 is
                            ' switched to the book-page name only on this path, so an image that
                            ' is not copied keeps its original file name in the XML.
                            File.Copy(path5, path1 & "\" & path4, True)
                        End If
                        If File.Exists(path5) Then
                            If shouldCopyImage Then
                                If UseBookPageForDocNumber Then
                                    path4 = instrument
                                End If
                                File.Copy(path5, path1 & "\" & path4, True)
                            End If
                        End If
                    End If
                End If
                ' An Image element is added for each image row while ShouldExportImages is on,
                ' whether or not the file was copied, with IsPrivate recording the type's flag.
                nChild = xmlDoc.CreateElement("Image")
                nChild.SetAttribute("Filename", path4)
                nChild.SetAttribute("Page", pagenumber)
                nChild.SetAttribute("IsPrivate", isPrivate)
                nRoot.AppendChild(nChild)
            End If

        End While
        reader.Close()
        sql.Dispose()

        ' The file is named after docNumber, so under book-page numbering it is "book-page.xml"
        ' and lands in the folder chosen above.
        Dim xmlFileName = path1 & "\" & docNumber & ".xml"

        ' The prompt appears only for an existing file. Answering No writes nothing and leaves
        ' WrittenFiles unchanged, although the path is still returned.
        If Me.DirectoryOverwrite AndAlso File.Exists(xmlFileName) Then
            Dim result As DialogResult = MessageBox.Show("The file " & path1 & "\" & docNumber & ".xml already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                xmlDoc.Save(xmlFileName)
                WrittenFiles += 1
            End If
        Else
            xmlDoc.Save(xmlFileName)
            WrittenFiles += 1
        End If

        Return xmlFileName

    End Function

    ''' <summary>
    ''' Writes the same XML layout as ExportDoc from an already-loaded DocumentExportResult, with no
    ''' database access. When currentResult is Nothing, nothing is written. In this version, Image
    ''' elements appear only for files that pass the private and existence checks, and they carry no
    ''' IsPrivate attribute. Related documents here also omit the ID and department attributes.
    ''' </summary>
    Public Sub ExportDocNew(ByRef currentResult As DocumentExportResult, Optional ByVal targetPath As String = "", Optional ByVal appendExport As Boolean = True)
        Dim xmlDoc As New XmlDocument
        Dim nRoot As XmlElement
        Dim nChild As XmlElement
        Dim nChild2 As XmlElement
        Dim path1 As String
        Dim path2 As String = String.Empty
        Dim path5 As String
        Dim instrument As String = String.Empty

        ' Add xml declaration 
        xmlDoc.InsertBefore(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", "yes"), xmlDoc.DocumentElement)

        ' Create document node
        nRoot = xmlDoc.CreateElement("Document")
        xmlDoc.AppendChild(nRoot)

        If currentResult IsNot Nothing Then
            Dim book = currentResult.Book
            Dim pg = currentResult.Page
            Dim docNumber = currentResult.DocumentNumber
            If Me.UseBookPageForDocNumber Then
                ' Whitespace-only book or page values also count as missing here, which ExportDoc
                ' does not check for.
                If String.IsNullOrWhiteSpace(book) Then
                    _book += 1
                    book = "No Book(" & _book.ToString & ")"
                End If
                If String.IsNullOrWhiteSpace(pg) Then
                    _page += 1
                    pg = "No Page(" & _page.ToString & ")"
                End If
                docNumber = book & "-" & pg
            End If

            nRoot.SetAttribute("Number", docNumber)
            ' Nullable dates become empty attributes instead of default dates.
            nRoot.SetAttribute("RecordDateTime", If(currentResult.RecordDateTime Is Nothing, String.Empty, currentResult.RecordDateTime.Value.ToString))
            nRoot.SetAttribute("Type", currentResult.InstrumentName)
            nRoot.SetAttribute("Pages", currentResult.Pages)
            nRoot.SetAttribute("Department", currentResult.DepartmentName)
            nRoot.SetAttribute("ReleasedBy", currentResult.ReleasedBy)

            If ShouldIncludeExtendedFields Then
                nRoot.SetAttribute("BookType", currentResult.BookTypeName)
                nRoot.SetAttribute("Book", currentResult.Book)
                nRoot.SetAttribute("Page", currentResult.Page)
                nRoot.SetAttribute("VolCert", currentResult.VolCert)
                nRoot.SetAttribute("DocumentDate", If(currentResult.DocumentDate Is Nothing, String.Empty, currentResult.DocumentDate.Value.ToString))
                nRoot.SetAttribute("ReturnTo", currentResult.ReturnTo)
                nRoot.SetAttribute("ReturnAddress1", currentResult.ReturnAddressLine1)
                nRoot.SetAttribute("ReturnAddress2", currentResult.ReturnAddressLine2)
                nRoot.SetAttribute("ReturnCity", currentResult.ReturnCity)
                nRoot.SetAttribute("ReturnState", currentResult.ReturnState)
                nRoot.SetAttribute("ReturnZip", currentResult.ReturnZip)
                nRoot.SetAttribute("ReturnDate", If(currentResult.DateReturned Is Nothing, String.Empty, currentResult.DateReturned.Value.ToString))
                nRoot.SetAttribute("ValidatedDate", If(currentResult.ValidatedDate Is Nothing, String.Empty, currentResult.ValidatedDate.Value.ToString))
                nRoot.SetAttribute("Notes", currentResult.Notes)
                ' The "#.##" format drops trailing zeros and yields an empty string for zero. For
                ' example, 1500 gives "1500", 12.5 gives "12.5", and 0 gives "".
                nRoot.SetAttribute("Consideration", currentResult.Consideration.ToString("#.##"))
                nRoot.SetAttribute("Description", currentResult.UCCDescription)
                nRoot.SetAttribute("FileNumber", currentResult.FileNumber)
                ' The Boolean is written as "True" or "False".
                nRoot.SetAttribute("Restricted", currentResult.IsRestricted)
                nRoot.SetAttribute("MortgageAmount", currentResult.MortgageAmount.ToString("#.##"))
                nRoot.SetAttribute("ExpirationDate", If(currentResult.ExpirationDate Is Nothing, String.Empty, currentResult.ExpirationDate.Value.ToString))
            End If

            ' Uses the same folder rules as ExportDoc, using the possibly placeholder book value
            ' and the result's department name.
            If UsesBookFileStructure Then
                If Not book = "" Then
                    path1 = book
                Else
                    path1 = "\No Book"
                End If
            Else
                If currentResult.RecordDateTime IsNot Nothing Then
                    path1 = currentResult.DepartmentName & "\" & currentResult.RecordDateTime.Value.Year & "\" & Format(currentResult.RecordDateTime.Value, "MMM") & "\" & currentResult.RecordDateTime.Value.Day.ToString.PadLeft(2, "0")
                Else
                    path1 = currentResult.DepartmentName
                End If
            End If

            path1 = ExportPath & If(appendExport, "\Export\", "\") & path1

            ' A non-blank targetPath replaces the computed folder, including the Export subfolder
            ' choice.
            If Not String.IsNullOrWhiteSpace(targetPath) Then
                path1 = targetPath
            End If

            If Not Directory.Exists(path1) Then
                Directory.CreateDirectory(path1)
            End If

            ' Parties
            If ShouldIncludeParties Then
                For Each party In currentResult.Parties
                    nChild = xmlDoc.CreateElement("Party")
                    nChild.SetAttribute("Name", party.PartyName)
                    nChild.SetAttribute("Address1", party.AddressLine1)
                    nChild.SetAttribute("Address2", party.AddressLine2)
                    nChild.SetAttribute("City", party.City)
                    nChild.SetAttribute("State", party.State)
                    nChild.SetAttribute("Zip", party.ZipCode)
                    nChild.SetAttribute("Type", party.Type)
                    nChild.SetAttribute("Sort", party.Sort)
                    nRoot.AppendChild(nChild)
                Next
            End If

            ' Legal
            If ShouldIncludeLegals Then
                For Each legal In currentResult.Legals
                    nChild = xmlDoc.CreateElement("Legal")
                    nChild.SetAttribute("City", legal.CityName)
                    nChild.SetAttribute("Subdivision", legal.SubdivisionName)
                    nChild.SetAttribute("Lot", legal.Lot)
                    nChild.SetAttribute("Block", legal.Block)
                    nChild.SetAttribute("Township", legal.Township)
                    nChild.SetAttribute("Range", legal.Range)
                    nChild.SetAttribute("Section", legal.Section)
                    nChild.SetAttribute("Description", legal.Legal)
                    nChild.SetAttribute("Notes", legal.Notes)
                    nChild.SetAttribute("Custom1", legal.Custom1)
                    nChild.SetAttribute("Custom2", legal.Custom2)
                    nChild.SetAttribute("Custom3", legal.Custom3)
                    nChild.SetAttribute("AbstractNumber", legal.AbstractNumber)
                    nChild.SetAttribute("SurveyName", legal.SurveyName)
                    nChild.SetAttribute("LegalMatrix", legal.LegalCompare)
                    nChild.SetAttribute("Page", legal.Page)
                    nRoot.AppendChild(nChild)
                Next
            End If

            ' Related Documents
            If ShouldIncludeRelating Then
                For Each relatedTo In currentResult.RelatedToDocuments
                    nChild = xmlDoc.CreateElement("RelatedDocument")
                    nChild.SetAttribute("Number", relatedTo.DocumentNumber)
                    nChild.SetAttribute("Book", relatedTo.Book)
                    nChild.SetAttribute("Page", relatedTo.Page)
                    nChild.SetAttribute("VolCert", relatedTo.VolCert)
                    nChild.SetAttribute("FullRelease", relatedTo.IsFullRelease)
                    nChild.SetAttribute("PartialRelease", relatedTo.IsPartialRelease)
                    nRoot.AppendChild(nChild)
                Next
            End If

            ' Extended Fields, Collateral and Classes
            If ShouldIncludeExtendedFields Then

                ' Assessor Numbers
                For Each assessor In currentResult.Assessors
                    nChild = xmlDoc.CreateElement("Assessor")
                    nChild.SetAttribute("Number", assessor.AssessorNumber1)
                    nChild.SetAttribute("Sort", assessor.Sort)
                    nRoot.AppendChild(nChild)
                Next

                ' Collateral
                For Each collateral In currentResult.Collaterals
                    nChild = xmlDoc.CreateElement("Collateral")
                    nChild.SetAttribute("Year", collateral.Year)
                    nChild.SetAttribute("Make", collateral.Make)
                    nChild.SetAttribute("VIN", collateral.VIN)
                    nChild.SetAttribute("Notes", collateral.Notes)
                    nRoot.AppendChild(nChild)
                Next

                ' Custom Fields
                If currentResult.CustomFields IsNot Nothing Then
                    ' The CustomFields element is written only when the group has a name or a tab
                    ' name. Its Field children are added only if the Fields list exists.
                    If Not String.IsNullOrWhiteSpace(currentResult.CustomFields.GroupName) _
                        OrElse Not String.IsNullOrWhiteSpace(currentResult.CustomFields.TabName) Then
                        nChild = xmlDoc.CreateElement("CustomFields")
                        nChild.SetAttribute("GroupName", currentResult.CustomFields.GroupName)
                        nChild.SetAttribute("TabName", currentResult.CustomFields.TabName)

                        If currentResult.CustomFields.Fields IsNot Nothing Then
                            For Each field In currentResult.CustomFields.Fields
                                nChild2 = xmlDoc.CreateElement("Field")
                                nChild2.SetAttribute("Name", field.Name)
                                nChild2.SetAttribute("Type", field.Type)
                                nChild2.SetAttribute("Max", field.Max)
                                nChild2.SetAttribute("List", field.List)
                                nChild2.SetAttribute("Sort", field.Sort)
                                nChild2.SetAttribute("Value", field.FieldValue)
                                nChild.AppendChild(nChild2)
                            Next
                        End If
                        nRoot.AppendChild(nChild)
                    End If
                End If

                ' Classes
                For Each c In currentResult.Classes
                    nChild = xmlDoc.CreateElement("Class")
                    nChild.SetAttribute("Name", c.ClassName)
                    nRoot.AppendChild(nChild)
                Next

                ' Fees
                For Each f In currentResult.Fees
                    nChild = xmlDoc.CreateElement("Fees")
                    ' Non-numeric totals are written empty. Numeric ones use the same "#.##"
                    ' format, so a total of 15.50 gives "15.5".
                    nChild.SetAttribute("Total", If(IsNumeric(f.Total), CDec(f.Total).ToString("#.##"), String.Empty))
                    nRoot.AppendChild(nChild)
                Next

            End If

            ' Image data
            For Each i In currentResult.Images
                Dim lastModDate As Date? = Nothing
                ' path2 starts as the stored file name and is replaced by the book-page name only
                ' when the image is actually copied.
                path2 = i.FileName
                Dim shouldCopyImage = False

                If i.LastModifiedDate IsNot Nothing Then
                    lastModDate = CDate(i.LastModifiedDate)
                End If

                If Me.ExportImagesModifiedAfter Is Nothing _
                    OrElse (Not lastModDate.HasValue OrElse lastModDate.Value >= Me.ExportImagesModifiedAfter.Value) Then
                    shouldCopyImage = True
                End If

                If UseBookPageForDocNumber Then
                    ' Keeps the text from the last hyphen onward. For example, "page-0002.tif"
                    ' with docNumber "7-12" gives "7-12-0002.tif".
                    instrument = path2.Substring(Math.Max(path2.LastIndexOf("-", StringComparison.OrdinalIgnoreCase), 0))
                    instrument = String.Format("{0}{1}", docNumber, instrument)
                End If

                ' Leading slashes are trimmed so Path.Combine does not treat ImagePath as rooted
                ' and ignore ResourcePath. For example, "D:\Res" and "\Images\a.tif" give
                ' "D:\Res\Images\a.tif".
                path5 = Path.Combine(ResourcePath, i.ImagePath.TrimStart("\").TrimStart("/"))
                If ShouldExportImages Then
                    If (ShouldExportPrivateImages Or Not i.IsPrivate) AndAlso File.Exists(path5) Then
                        If HandleImageCopy Then
                            If shouldCopyImage Then
                                If UseBookPageForDocNumber Then
                                    path2 = instrument
                                End If
                                File.Copy(path5, path1 & "\" & path2, True)
                            End If
                            If File.Exists(path5) Then
                                If shouldCopyImage Then
                                    If UseBookPageForDocNumber Then
                                        path2 = instrument
                                    End If
                                    File.Copy(path5, path1 & "\" & path2, True)
                                End If
                            End If
                        End If
                        nChild = xmlDoc.CreateElement("Image")
                        nChild.SetAttribute("Filename", path2)
                        nChild.SetAttribute("Page", i.PageNumber.ToString)
                        nRoot.AppendChild(nChild)
                    End If
                End If
            Next

            ' Same overwrite prompt as ExportDoc. Declining skips the save and does not count the
            ' file.
            If Me.DirectoryOverwrite AndAlso
            File.Exists(path1 & "\" & docNumber & ".xml") Then
                Dim result As DialogResult = MessageBox.Show("The file " & path1 & "\" & docNumber & ".xml already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.Yes Then
                    xmlDoc.Save(path1 & "\" & docNumber & ".xml")
                    WrittenFiles += 1
                End If
            Else
                xmlDoc.Save(path1 & "\" & docNumber & ".xml")
                WrittenFiles += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates or truncates seven pipe-delimited files, each holding only its header row. No line
    ''' break follows the header, so line breaks must come from the lines ExportFidlarResult
    ''' appends. Call this before ExportFidlarResult, because appending to a missing file creates it
    ''' without a header.
    ''' </summary>
    Public Sub CreateFidlarFiles(ByVal exportPath As String)
        File.WriteAllText(Path.Combine(exportPath, "DOC.txt"), "DocName|DocTypeCode|DocTypeName|RecordedDate|RecordedTime|DocumentDate|Consideration|Book|Page|Memo")
        File.WriteAllText(Path.Combine(exportPath, "PARTY.txt"), "DocName|PartyTypeId|PartyType|Name|AdditionalName")
        File.WriteAllText(Path.Combine(exportPath, "ASSOCDOC.txt"), "DocName|AssocDoc")
        File.WriteAllText(Path.Combine(exportPath, "RETURN.txt"), "DocName|ReturnTo|Address1|Address2|Address3|ReturnDate")
        File.WriteAllText(Path.Combine(exportPath, "NOTE.txt"), "DocName|Note")
        File.WriteAllText(Path.Combine(exportPath, "PARCEL.txt"), "DocName|ParcelNumber")
        File.WriteAllText(Path.Combine(exportPath, "INDEX.txt"), "DocName|PageNum|Path")
    End Sub

    ''' <summary>
    ''' Appends one document's prepared lines to the seven files in exportPath. The notes line is
    ''' added only when Notes is not blank. WrittenFiles is set to 7, the number of files, rather
    ''' than counted up.
    ''' </summary>
    Public Sub ExportFidlarResult(ByVal currentResult As DocumentExportResult, ByVal exportPath As String)
        If currentResult IsNot Nothing Then
            File.AppendAllText(Path.Combine(exportPath, "DOC.txt"), currentResult.FidlarDocumentFileLine)
            For Each partyLine In currentResult.FidlarPartyFileLines
                File.AppendAllText(Path.Combine(exportPath, "PARTY.txt"), partyLine)
            Next
            For Each assocLine In currentResult.FidlarAssociatedDocumentLines
                File.AppendAllText(Path.Combine(exportPath, "ASSOCDOC.txt"), assocLine)
            Next
            File.AppendAllText(Path.Combine(exportPath, "RETURN.txt"), currentResult.FidlarDocumentReturnToLine)
            If Not String.IsNullOrWhiteSpace(currentResult.Notes) Then
                File.AppendAllText(Path.Combine(exportPath, "NOTE.txt"), currentResult.FidlarDocumentNotesLine)
            End If
            For Each parcelLine In currentResult.FidlarParcelNumberLines
                File.AppendAllText(Path.Combine(exportPath, "PARCEL.txt"), parcelLine)
            Next
            For Each imageLine In currentResult.FidlarImageFileLines
                File.AppendAllText(Path.Combine(exportPath, "INDEX.txt"), imageLine)
            Next
            Me.WrittenFiles = 7
        End If
    End Sub

    ''' <summary>
    ''' Reads the resource_path option through the service and strips trailing backslashes, so later
    ''' Path.Combine calls join it cleanly.
    ''' </summary>
    Private Sub _SetResourcePath()
        Dim utilities As Services.UtilitiesService = New Services.UtilitiesService(Me.EntityFrameworkConnectionString)
        Me.ResourcePath = utilities.GetOption(New OptionCriteria("resource_path")).TrimEnd("\")
    End Sub

    ''' <summary>
    ''' Writes comma-separated index files for documents, parties, legals, related documents and
    ''' parcels into ExportPath\Export\. Each data file is paired with a reference file that names
    ''' its field positions. extractSystems drops book, page, VolCert, the money fields and the
    ''' extra legal columns from both. docs must hold at least one ID, since every query filters
    ''' with an IN list built from it.
    ''' </summary>
    Public Sub ExportText(ByVal docs As List(Of Integer), ByVal con As System.Data.Common.DbConnection, ByVal extractSystems As Boolean)
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim query As String
        Dim docIDs As List(Of Integer)
        Dim commaSeparatedIDs As String
        Dim id As String
        Dim docNumber As String
        Dim document As New StringBuilder
        Dim parties As New StringBuilder
        Dim legals As New StringBuilder
        Dim relateds As New StringBuilder
        Dim parcels As New StringBuilder
        Dim partyType As String
        Dim address1 As String
        Dim address2 As String
        Dim city As String
        Dim state As String
        Dim zip As String
        Dim recordDateTime As String
        Dim docDate As String
        Dim instrument As String
        Dim pages As String
        Dim consideration As String
        Dim returnTo As String
        Dim returnAdd1 As String
        Dim returnAdd2 As String
        Dim returnCity As String
        Dim returnState As String
        Dim returnZip As String
        Dim book As String
        Dim page As String
        Dim volcert As String
        Dim mortgageAmount As String
        Dim expirationDate As String
        Dim fileNumber As String
        Dim ucc As String
        Dim block As String
        Dim lot As String
        Dim twp As String
        Dim rge As String
        Dim sec As String
        Dim legaldesc As String
        Dim notes As String
        Dim subdivision As String
        Dim city2 As String
        Dim surveyName As String
        Dim abstractNumber As String
        Dim assessorNumber As String
        Dim path As String
        Dim stream As Stream
        Dim writer As StreamWriter
        Dim showVolCert As Boolean
        Dim orig As String
        Dim rel As String
        Dim typeText As String
        Dim relBook As String
        Dim relPage As String
        Dim relVolCert As String

        Dim custom1Label As String = String.Empty
        Dim custom2Label As String = String.Empty
        Dim custom3Label As String = String.Empty
        ' The services read option flags and labels, such as show_volcert and the book and page
        ' labels, through the Entity Framework connection.
        Dim utilSvc As New Services.UtilitiesService(EntityFrameworkConnectionString)
        Dim docSvc As New Services.DocumentService(EntityFrameworkConnectionString)

        sql.Connection = con

        ' Get file contents
        docIDs = docs
        path = ExportPath & "\Export\"
        ' Joins the IDs into a list for the SQL IN clause. For example, 12, 15 and 20 give "12,
        ' 15, 20". The variable starts as Nothing, which VB compares equal to "".
        For Each id In docIDs
            If commaSeparatedIDs = "" Then
                commaSeparatedIDs = id
            Else
                commaSeparatedIDs = commaSeparatedIDs & ", " & id
            End If
        Next

        ' Documents
        query = "SELECT Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, Documents.Pages, Documents.Consideration, " &
                "Documents.ReturnTo, Documents.ReturnAdd1, Documents.ReturnAdd2, Documents.ReturnCity, " &
                "Documents.ReturnState, Documents.ReturnZip, Documents.MortgageAmount, Documents.ExpirationDate, " &
                "Documents.FileNumber, Documents.UCCDesc, Instruments.Name AS Instrument, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert " &
                "FROM Documents " &
                "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = 1 " &
                "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                "WHERE Documents.DocID IN(" & commaSeparatedIDs & ")"
        sql.CommandText = query
        reader = sql.ExecuteReader
        stream = New FileStream(path & "IndexDocs.txt", FileMode.Create)
        writer = New StreamWriter(stream)

        ' showVolCert is re-read for every row, and its last value is reused after the loop by the
        ' reference file and the related-documents file. With no rows, it stays False.
        While reader.Read
            showVolCert = False
            If Not extractSystems Then
                showVolCert = utilSvc.GetBooleanOption(New OptionCriteria("show_volcert"))
            End If
            docNumber = reader("DocNumber") & ""
            recordDateTime = If(IsDate(reader("RecordDateTime")), reader("RecordDateTime"), "")
            docDate = reader("DocumentDate") & ""
            instrument = reader("Instrument") & ""
            pages = reader("Pages") & ""
            consideration = reader("Consideration") & ""
            returnTo = reader("ReturnTo") & ""
            returnAdd1 = reader("ReturnAdd1") & ""
            returnAdd2 = reader("ReturnAdd2") & ""
            returnCity = reader("ReturnCity") & ""
            returnState = reader("ReturnState") & ""
            returnZip = reader("ReturnZip") & ""
            book = reader("Book") & ""
            page = reader("Page") & ""
            volcert = reader("volcert") & ""
            mortgageAmount = reader("MortgageAmount") & ""
            ' A non-date expiration value becomes empty. Valid dates are converted to text by
            ' default VB conversion.
            expirationDate = If(IsDate(reader("ExpirationDate")), reader("ExpirationDate"), String.Empty)
            fileNumber = reader("FileNumber") & ""
            ucc = reader("UCCDesc") & ""

            ' Text fields are wrapped in double quotes. Pages, consideration and mortgage amount
            ' are written bare, as numbers.
            document.Append("""" & docNumber & """")
            document.Append(", """ & recordDateTime & """")
            document.Append(", """ & docDate & """")
            document.Append(", """ & instrument & """")
            document.Append(", " & pages)
            If Not extractSystems Then
                document.Append(", """ & book & """")
                document.Append(", """ & page & """")
                If showVolCert Then
                    document.Append(", """ & volcert & """")
                End If
            End If
            document.Append(", " & consideration)
            If Not extractSystems Then
                document.Append(", " & mortgageAmount)
                document.Append(", """ & expirationDate & """")
                document.Append(", """ & fileNumber & """")
                document.Append(", """ & ucc & """")
            End If
            document.Append(", """ & returnTo & """")
            document.Append(", """ & returnAdd1 & """")
            document.Append(", """ & returnAdd2 & """")
            document.Append(", """ & returnCity & """")
            document.Append(", """ & returnState & """")
            document.Append(", """ & returnZip & """")
            document.Append(Environment.NewLine)
        End While
        ' Writes the whole StringBuilder in one call once all rows are read.
        writer.Write(document)
        reader.Close()

        ' The builder is emptied so it can be reused for the matching reference file.
        document.Remove(0, document.Length)
        writer.Flush()
        writer.Close()

        ' Documents Reference File
        stream = New FileStream(path & "IndexDocsReference.txt", FileMode.Create)
        writer = New StreamWriter(stream)

        Dim booklabel As String = String.Empty
        Dim pagelabel As String = String.Empty
        Dim volCertLabel As String = String.Empty

        If Not extractSystems Then
            booklabel = docSvc.GetBookLabel()
            pagelabel = docSvc.GetPageLabel()
            volCertLabel = docSvc.GetVolCertLabel()
        End If

        ' Field numbers follow the same conditional order as the data columns. For example, with
        ' extractSystems False and VolCert shown, Book is 6, Page 7, VolCert 8 and Consideration
        ' 9. Without VolCert, Consideration is 8. With extractSystems True, it is 6.
        Dim fieldNumber As Integer = 1
        document.AppendLine(String.Format("Field {0}, DocNumber", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, RecordDateTime", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, DocumentDate", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, Instrument", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, Pages", fieldNumber))
        fieldNumber += 1
        If Not extractSystems Then
            document.AppendLine(String.Format("Field {0}, {1}", fieldNumber, booklabel))
            fieldNumber += 1
            document.AppendLine(String.Format("Field {0}, {1}", fieldNumber, pagelabel))
            fieldNumber += 1
            If showVolCert Then
                document.AppendLine(String.Format("Field {0}, {1}", fieldNumber, volCertLabel))
                fieldNumber += 1
            End If
        End If
        document.AppendLine(String.Format("Field {0}, Consideration", fieldNumber))
        fieldNumber += 1
        If Not extractSystems Then
            document.AppendLine(String.Format("Field {0}, MortgageAmount", fieldNumber))
            fieldNumber += 1
            document.AppendLine(String.Format("Field {0}, ExpirationDate", fieldNumber))
            fieldNumber += 1
            document.AppendLine(String.Format("Field {0}, FileNumber", fieldNumber))
            fieldNumber += 1
            document.AppendLine(String.Format("Field {0}, UCCDesc", fieldNumber))
            fieldNumber += 1
        End If
        document.AppendLine(String.Format("Field {0}, ReturnTo", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, ReturnAdd1", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, ReturnAdd2", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, ReturnCity", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, ReturnState", fieldNumber))
        fieldNumber += 1
        document.AppendLine(String.Format("Field {0}, ReturnZip", fieldNumber))

        writer.Write(document)
        document.Remove(0, document.Length)
        writer.Flush()
        writer.Close()

        ' Parties
        query = "SELECT Documents.DocNumber, Parties.PartyName, Parties.PartyType, PartyAddresses.* " &
                "FROM Documents " &
                "INNER JOIN Parties ON Documents.DocID = Parties.DocID " &
                "LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " &
                "WHERE Parties.DocID IN(" & commaSeparatedIDs & ") " &
                "ORDER BY Documents.DocNumber, Parties.PartyType, Parties.SortOrder"
        sql.CommandText = query
        reader = sql.ExecuteReader

        stream = New FileStream(path & "IndexParties.txt", FileMode.Create)
        writer = New StreamWriter(stream)

        While reader.Read
            docNumber = (reader("DocNumber") & "")
            Dim partyName As String = (reader("PartyName") & "")
            ' PartyType 1 is written as Grantor, 2 as Grantee, and any other code as an empty
            ' string.
            If reader("PartyType") = 1 Then
                partyType = "Grantor"
            ElseIf reader("PartyType") = 2 Then
                partyType = "Grantee"
            Else
                partyType = ""
            End If
            address1 = (reader("Address1") & "")
            address2 = (reader("Address2") & "")
            city = (reader("City") & "")
            state = (reader("State") & "")
            zip = (reader("Zip") & "")

            parties.Append("""" & docNumber & """")
            parties.Append(", """ & partyName & """")
            parties.Append(", """ & partyType & """")
            parties.Append(", """ & address1 & """")
            parties.Append(", """ & address2 & """")
            parties.Append(", """ & city & """")
            parties.Append(", """ & state & """")
            parties.Append(", """ & zip & """")
            parties.Append(Environment.NewLine)
        End While
        writer.Write(parties)
        parties.Remove(0, parties.Length)
        reader.Close()
        writer.Flush()
        writer.Close()

        ' Create Parties reference file
        stream = New FileStream(path & "IndexPartiesReference.txt", FileMode.Create)
        writer = New StreamWriter(stream)
        parties.AppendLine("Field 1, DocNumber")
        parties.AppendLine("Field 2, PartyName")
        parties.AppendLine("Field 3, PartyType")
        parties.AppendLine("Field 4, PartyAddress1")
        parties.AppendLine("Field 5, PartyAddress2")
        parties.AppendLine("Field 6, PartyCity")
        parties.AppendLine("Field 7, PartyState")
        parties.AppendLine("Field 8, PartyZip")
        writer.Write(parties)
        parties.Remove(0, parties.Length)
        writer.Flush()
        writer.Close()


        ' Legals
        query = "SELECT Documents.DocNumber, Cities.CityName, Subdivisions.SubdivisionName, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.SurveyName,  Legals.AbstractNumber, Legals.Custom1, Legals.Custom2, Legals.Custom3 " &
                "FROM Documents " &
                "INNER JOIN Legals ON Documents.DocID = Legals.DocID " &
                "LEFT JOIN Cities ON Legals.CityID = Cities.CityID " &
                "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
                "WHERE Legals.DocID IN(" & commaSeparatedIDs & ") " &
                "ORDER BY Documents.DocNumber, Legals.Sort"
        sql.CommandText = query
        reader = sql.ExecuteReader
        stream = New FileStream(path & "IndexLegals.txt", FileMode.Create)
        writer = New StreamWriter(stream)

        Dim custom1 As String
        Dim custom2 As String
        Dim custom3 As String

        ' Rows are ordered by document number and then legal Sort. Notes have line breaks replaced
        ' by spaces so each legal stays on one line.
        While reader.Read
            docNumber = (reader("DocNumber") & "")
            block = (reader("Block") & "")
            lot = (reader("Lot") & "")
            twp = (reader("Twp") & "")
            rge = (reader("Rge") & "")
            sec = (reader("Sec") & "")
            legaldesc = (reader("Legal") & "")
            notes = (reader("Notes") & "")
            subdivision = (reader("SubdivisionName") & "")
            city2 = (reader("CityName") & "")
            surveyName = (reader("SurveyName") & "")
            abstractNumber = (reader("AbstractNumber") & "")
            custom1 = (reader("Custom1") & "")
            custom2 = (reader("Custom2") & "")
            custom3 = (reader("Custom3") & "")

            legals.Append("""" & docNumber & """")
            legals.Append(", """ & block & """")
            legals.Append(", """ & lot & """")
            legals.Append(", """ & twp & """")
            legals.Append(", """ & rge & """")
            legals.Append(", """ & sec & """")
            legals.Append(", """ & legaldesc & """")
            legals.Append(", """ & notes.Replace(Environment.NewLine, " ") & """")
            legals.Append(", """ & city2 & """")
            legals.Append(", """ & subdivision & """")
            If Not extractSystems Then
                legals.Append(", """ & surveyName & """")
                legals.Append(", """ & abstractNumber & """")
                ' The show_custom options are looked up again for each row. The data columns
                ' appear in the same order as the labels in the reference file.
                If utilSvc.GetBooleanOption(New OptionCriteria("show_custom1")) Then
                    legals.Append(", """ & custom1 & """")
                End If
                If utilSvc.GetBooleanOption(New OptionCriteria("show_custom2")) Then
                    legals.Append(", """ & custom2 & """")
                End If
                If utilSvc.GetBooleanOption(New OptionCriteria("show_custom3")) Then
                    legals.Append(", """ & custom3 & """")
                End If
            End If
            legals.Append(Environment.NewLine)

        End While
        writer.Write(legals)
        legals.Remove(0, legals.Length)
        reader.Close()
        writer.Flush()
        writer.Close()

        ' Legals Reference file
        stream = New FileStream(path & "IndexLegalsReference.txt", FileMode.Create)
        writer = New StreamWriter(stream)
        legals.AppendLine("Field 1, DocNumber")
        legals.AppendLine("Field 2, Block")
        legals.AppendLine("Field 3, Lot")
        legals.AppendLine("Field 4, Twp")
        legals.AppendLine("Field 5, Rge")
        legals.AppendLine("Field 6, Sec")
        legals.AppendLine("Field 7, Legal")
        legals.AppendLine("Field 8, Notes")
        legals.AppendLine("Field 9, City")
        legals.AppendLine("Field 10, Subdivision")
        If Not extractSystems Then
            legals.AppendLine("Field 11, SurveyName")
            legals.AppendLine("Field 12, AbstractNumber")
            ' Labels for enabled custom columns are numbered from 13 in order. For example, with
            ' only custom2 and custom3 shown, custom2 is Field 13 and custom3 is Field 14.
            fieldNumber = 13
            If utilSvc.GetBooleanOption(New OptionCriteria("show_custom1")) Then
                custom1Label = utilSvc.GetOption(New OptionCriteria("legal_custom1_label"))
                legals.AppendLine(String.Format("Field {0}, {1}", fieldNumber, custom1Label))
                fieldNumber += 1
            End If
            If utilSvc.GetBooleanOption(New OptionCriteria("show_custom2")) Then
                custom2Label = utilSvc.GetOption(New OptionCriteria("legal_custom2_label"))
                legals.AppendLine(String.Format("Field {0}, {1}", fieldNumber, custom2Label))
                fieldNumber += 1
            End If
            If utilSvc.GetBooleanOption(New OptionCriteria("show_custom3")) Then
                custom3Label = utilSvc.GetOption(New OptionCriteria("legal_custom3_label"))
                legals.AppendLine(String.Format("Field {0}, {1}", fieldNumber, custom3Label))
            End If
        End If
        writer.Write(legals)
        legals.Remove(0, legals.Length)
        writer.Flush()
        writer.Close()
        ' Legals Reference file

        ' Related Documents
        query = "SELECT D.DocNumber AS OriginalDocNumber, Documents.DocNumber, RelatedDocs.*, DI.Book AS Book, DI.Page AS Page, DI.VolCert as VolCert " &
                "FROM RelatedDocs " &
                "INNER JOIN Documents D ON D.DocID = RelatedDocs.DocID " &
                "LEFT JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID " &
                "LEFT JOIN DocInstruments DI ON DI.DocID = RelatedDocs.RelatedDocID And DI.IsPrimary = 1 " &
                "WHERE RelatedDocs.DocID IN(" & commaSeparatedIDs & ")"
        sql.CommandText = query
        reader = sql.ExecuteReader
        stream = New FileStream(path & "IndexRelatedDocs.txt", FileMode.Create)
        writer = New StreamWriter(stream)

        ' For each related number, book, page and VolCert, the value joined from the related
        ' document is preferred. The stored Related* value is used when the joined value is blank.
        While reader.Read
            orig = reader("OriginalDocNumber") & ""
            If (reader("DocNumber") & "") = "" Then
                rel = reader("RelatedDocNumber") & ""
            Else
                rel = reader("DocNumber") & ""
            End If
            ' typeText is never filled, so the third value on each line is empty and unquoted.
            typeText = ""
            If (reader("Book") & "") = "" Then
                relBook = reader("RelatedBook") & ""
            Else
                relBook = reader("Book") & ""
            End If
            If (reader("Page") & "") = "" Then
                relPage = reader("RelatedPage") & ""
            Else
                relPage = reader("Page") & ""
            End If
            If (reader("VolCert") & "") = "" Then
                relVolCert = reader("RelatedVolCert") & ""
            Else
                relVolCert = reader("VolCert") & ""
            End If

            relateds.Append("""" & orig & """")
            relateds.Append(", """ & rel & """")
            relateds.Append(", " & typeText)
            relateds.Append(", """ & relBook & """")
            relateds.Append(", """ & relPage & """")
            ' The VolCert column uses the showVolCert value left over from the documents loop.
            If Not extractSystems AndAlso showVolCert Then
                relateds.Append(", """ & relVolCert & """")
            End If
            relateds.Append(Environment.NewLine)

        End While
        writer.Write(relateds)
        relateds.Remove(0, relateds.Length)
        reader.Close()
        writer.Flush()
        writer.Close()

        ' Related Documents Reference file
        stream = New FileStream(path & "IndexRelatedReference.txt", FileMode.Create)
        writer = New StreamWriter(stream)
        relateds.AppendLine("Field 1, DocNumber")
        relateds.AppendLine("Field 2, RelatedDocNumber")
        relateds.AppendLine("Field 3, RelatedDocID")

        ' With extractSystems, fixed names are used because the book and page labels were not
        ' loaded.
        relateds.AppendLine("Field 4, " & If(extractSystems, "RelatedBook", booklabel))
        relateds.AppendLine("Field 5, " & If(extractSystems, "RelatedPage", pagelabel))
        If Not extractSystems AndAlso showVolCert Then
            relateds.AppendLine("Field 6, " & volCertLabel)
        End If
        writer.Write(relateds)
        relateds.Remove(0, relateds.Length)
        writer.Flush()
        writer.Close()
        ' Related Documents Reference file

        ' Parcels and addresses
        query = "SELECT Documents.DocNumber, AssessorNumbers.* " &
                "FROM Documents " &
                "INNER JOIN AssessorNumbers ON Documents.DocID = AssessorNumbers.DocID " &
                "WHERE AssessorNumbers.DocID IN(" & commaSeparatedIDs & ")"
        sql.CommandText = query
        reader = sql.ExecuteReader

        stream = New FileStream(path & "IndexParcelNumbers.txt", FileMode.Create)
        writer = New StreamWriter(stream)
        ' One line per assessor number, with its Sort value as a third quoted field.
        While reader.Read
            docNumber = (reader("DocNumber") & "")
            assessorNumber = (reader("AssessorNumber") & "")

            parcels.Append("""" & docNumber & """")
            parcels.Append(", """ & assessorNumber & """")
            parcels.Append(", """ & reader("Sort").ToString & """")
            parcels.Append(Environment.NewLine)
        End While
        writer.Write(parcels)
        parcels.Remove(0, parcels.Length)
        reader.Close()
        writer.Flush()
        writer.Close()

        stream = New FileStream(path & "IndexParcelsReference.txt", FileMode.Create)
        writer = New StreamWriter(stream)
        parcels.AppendLine("Field 1, DocNumber")
        parcels.AppendFormat("Field 2, ParcelNumber")
        writer.Write(parcels)
        parcels.Remove(0, parcels.Length)
        writer.Flush()
        writer.Close()
        ' Parcels and addresses

    End Sub

    ''' <summary>
    ''' Writes one CSV line per document and legal-description row into ExportPath\Export\, sorted
    ''' by township, range, section and document number. Only the grantor and grantee with SortOrder
    ''' 1 are included, and a document with no legals still gets one line. The file is recreated on
    ''' every call.
    ''' </summary>
    Public Sub ExportSybeVioFile(docs As List(Of Integer), con As System.Data.Common.DbConnection)
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim docIDs As List(Of Integer)
        Dim document As New StringBuilder
        Dim stream As Stream
        Dim writer As StreamWriter
        Dim id As String
        Dim path As String
        Dim commaSeparatedIDs As String
        Dim query As String
        Dim docNumber As String
        Dim recordDateTime As String
        Dim instrument As String

        sql.Connection = con

        docIDs = docs
        path = ExportPath & "\Export\"
        For Each id In docIDs
            If commaSeparatedIDs = "" Then
                commaSeparatedIDs = id
            Else
                commaSeparatedIDs = commaSeparatedIDs & ", " & id
            End If
        Next

        ' Documents
        query = "SELECT Documents.DocNumber, Documents.RecordDateTime, Instruments.Name AS Instrument, " &
                    "DocInstruments.Book, DocInstruments.Page, Grantors.PartyName AS Grantor, " &
                    "Grantees.PartyName AS Grantee, Legals.Twp, Legals.Rge, Legals.Sec, " &
                    "Legals.Legal, Legals.Notes, CityName, SubdivisionName, Legals.Block, Legals.Lot, Legals.Sort " &
                    "FROM Documents " &
                    "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID And DocInstruments.IsPrimary = 1 " &
                    "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                    "LEFT JOIN Parties AS Grantors ON Documents.DocID = Grantors.DocID And Grantors.PartyType = 1 And Grantors.SortOrder = 1 " &
                    "LEFT JOIN Parties AS Grantees ON Documents.DocID = Grantees.DocID And Grantees.PartyType = 2 And Grantees.SortOrder = 1 " &
                    "LEFT JOIN Legals ON Documents.DocID = Legals.DocID " &
                    "LEFT JOIN Cities ON Legals.CityID = Cities.CityID " &
                    "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
                    "WHERE Documents.DocID IN (" & commaSeparatedIDs & ") " &
                    "ORDER BY Twp, Rge, Sec, DocNumber"
        sql.CommandText = query
        reader = sql.ExecuteReader
        stream = New FileStream(path & "SybeVio Export.csv", FileMode.Create)
        writer = New StreamWriter(stream)

        While reader.Read
            docNumber = reader("DocNumber")
            recordDateTime = ""
            recordDateTime = If(IsDate(reader("RecordDateTime")), String.Format(reader("RecordDateTime"), "Short Date"), "")
            instrument = reader("Instrument") & String.Empty

            Dim book1, page1, block1, lot1, twp1, rge1, sec1, legal, note, grantor1, grantee, cityname1, subdivision1, strSort1 As String
            Dim legalParts() As String
            Dim parcels As String = String.Empty
            Dim counter As Integer = 0

            ' Each DBNull column becomes an empty string before it is used in the line.
            If Not reader("Book") Is System.Convert.DBNull Then book1 = reader("Book") & String.Empty Else book1 = String.Empty
            If Not reader("Page") Is System.Convert.DBNull Then page1 = reader("Page") & String.Empty Else page1 = String.Empty
            If Not reader("Block") Is System.Convert.DBNull Then block1 = reader("Block") & String.Empty Else block1 = String.Empty
            If Not reader("Lot") Is System.Convert.DBNull Then lot1 = reader("Lot") & String.Empty Else lot1 = String.Empty
            If Not reader("Twp") Is System.Convert.DBNull Then twp1 = reader("Twp") & String.Empty Else twp1 = String.Empty
            If Not reader("Rge") Is System.Convert.DBNull Then rge1 = reader("Rge") & String.Empty Else rge1 = String.Empty
            If Not reader("Sec") Is System.Convert.DBNull Then sec1 = reader("Sec") & String.Empty Else sec1 = String.Empty
            If Not reader("Legal") Is System.Convert.DBNull Then legal = reader("Legal") & String.Empty Else legal = String.Empty
            If Not reader("Notes") Is System.Convert.DBNull Then note = reader("Notes") & String.Empty Else note = String.Empty
            If Not reader("Grantor") Is System.Convert.DBNull Then grantor1 = reader("Grantor") & String.Empty Else grantor1 = String.Empty
            If Not reader("Grantee") Is System.Convert.DBNull Then grantee = reader("Grantee") & String.Empty Else grantee = String.Empty
            If Not reader("CityName") Is System.Convert.DBNull Then cityname1 = reader("CityName") & String.Empty Else cityname1 = String.Empty
            If Not reader("SubdivisionName") Is System.Convert.DBNull Then subdivision1 = reader("SubdivisionName") & String.Empty Else subdivision1 = String.Empty
            ' Val normalises the sort value. For example, "02" becomes "2".
            If Not reader("Sort") Is System.Convert.DBNull Then strSort1 = Val(reader("Sort") & String.Empty).ToString Else strSort1 = String.Empty

            ' Splits the legal text on commas into exactly eight columns. The first seven pieces
            ' each take their own column, and pieces from the eighth on are joined with hyphens
            ' into the eighth. For example, "A, B" gives "A,B" followed by six empty columns. Nine
            ' pieces p1 to p9 end in "p7,p8-p9,".
            legalParts = legal.Split(","c)

            If Not String.IsNullOrEmpty(legal) Then

                For Each part As String In legalParts
                    counter += 1
                    If counter < 8 Then
                        parcels += Trim(part) + ","
                    Else
                        parcels += Trim(part) + "-"
                    End If
                Next

                If parcels.EndsWith("-") Then
                    parcels = parcels.Substring(0, parcels.Length - 1)
                End If

                ' Pads short legals with commas. Seven pieces get one extra comma, so the eighth
                ' column is empty.
                If counter < 8 Then
                    For i = counter To 7
                        parcels = parcels & ","
                    Next
                End If

            Else
                ' An empty legal gives eight empty columns.
                parcels = ",,,,,,,,"
            End If

            If Not parcels.EndsWith(",") Then
                parcels += ","
            End If

            ' Strip newlines out for csv
            note = note.Replace(vbCrLf, " ")

            If note.EndsWith("""") Then
                note = note.Substring(0, note.Length - 1)
            End If

            document.Append(twp1)
            document.Append("," & rge1)
            document.Append("," & sec1)
            document.Append("," & parcels)
            document.Append("""" & note & """")
            document.Append("," & cityname1)
            document.Append("," & subdivision1)
            document.Append("," & lot1)
            document.Append("," & block1)
            document.Append("," & strSort1)
            document.Append("," & docNumber)
            document.Append(",""" & instrument & """")
            document.Append("," & book1)
            document.Append("," & page1)
            document.Append("," & recordDateTime)
            document.Append(",""" & grantor1 & """")
            document.Append(",""" & grantee & """")
            document.Append(Environment.NewLine)
        End While
        writer.Write(document)
        reader.Close()
        document.Remove(0, document.Length)
        writer.Flush()
        writer.Close()

    End Sub

    ''' <summary>
    ''' Gets the party rows from the export service and writes a single CSV into ExportPath\Export\,
    ''' named from the county_name option and today's date in MMddyyyy form. It returns the distinct
    ''' document IDs in the results. With no results, no file is written and an empty list is
    ''' returned.
    ''' </summary>
    Public Function ExportGrantorGranteeCSVFile(ByVal documentIds As List(Of Integer)) As List(Of Integer)
        Dim utilities As Services.UtilitiesService = New Services.UtilitiesService(Me.EntityFrameworkConnectionString)
        Dim exportService = New Services.ExportService(Me.EntityFrameworkConnectionString)
        Dim results = exportService.GetDataForGrantorGranteeCSVExport(documentIds)
        Dim hasResults = results.Any()
        Dim filename As String

        Dim exportedDocumentIds As New List(Of Integer)()

        If hasResults Then
            Dim exportDirectory = ExportPath & "\Export\"
            Dim csvContents As New StringBuilder()
            Dim countyName As String = utilities.GetOption(New OptionCriteria("county_name"))
            filename = $"{countyName}_Party_Export_{Now.ToString("MMddyyyy")}.csv"


            csvContents.AppendLine("Doc. #, Date of Rec., Time of Rec., Party, Grantor/Grantee, Doc. Type")

            For Each result In results
                csvContents.Append(result.DocumentNumber)
                ' The date is written as month/day/year without leading zeros, and the time in
                ' 12-hour form with the culture's AM/PM designator. A missing record time leaves
                ' both columns empty.
                csvContents.Append("," + If(result.RecordDateTime IsNot Nothing, result.RecordDateTime.Value.ToString("M/d/yyyy"), String.Empty))
                csvContents.Append("," + If(result.RecordDateTime IsNot Nothing, result.RecordDateTime.Value.ToString("h:mm tt"), String.Empty))
                ' Only the trimmed party name is quoted. The other columns are written as is.
                csvContents.Append($",{String.Format("""{0}""", result.PartyName.Trim())}")
                csvContents.Append("," + result.PartyType.ToString())
                csvContents.Append("," + result.InstrumentName)
                csvContents.AppendLine()

            Next

            Dim stream = New FileStream(Path.Combine(exportDirectory, filename), FileMode.Create)

            ' Disposing the writer also closes the underlying FileStream.
            Using writer As StreamWriter = New StreamWriter(stream)
                writer.Write(csvContents.ToString())
            End Using
            Me.WrittenFiles += 1
            ' A document with several parties appears once in the returned list.
            exportedDocumentIds = results.Select(Function(item) item.DocumentId).Distinct().ToList()
        End If

        Return exportedDocumentIds
    End Function

    ''' <summary>
    ''' Writes a tab-separated file with one line per document into ExportPath\Export\. The file
    ''' name is the county followed by the upper-cased month abbreviation and two-digit year, as in
    ''' "AdaMARyy.txt". The query returns one row per document and assessor number. The loop below
    ''' reduces these to one line per document, keeping the first two parcels.
    ''' </summary>
    Public Sub ExportSVCFile(ByVal docs As List(Of Integer), County As String, ByVal con As System.Data.Common.DbConnection)
        Dim sql As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim query As String
        Dim docIDs As List(Of Integer)
        Dim commaSeparatedIDs As String
        Dim id As String
        Dim affix As String
        Dim FileDocumentMainData As New StringBuilder
        Dim number As String
        Dim lastNumber As String = Nothing
        Dim counter As Integer = 0
        Dim recordDateTime As String = ""
        Dim pdf3, pdf4 As String
        Dim path As String
        Dim stream As Stream
        Dim writer As StreamWriter
        Dim countyName As String
        Dim book As String
        Dim page As String
        Dim notes As String
        Dim combination As String
        Dim multiparcel As String
        Dim split As String
        Dim parcel As String
        Dim cov As String
        Dim mainData As DataTable
        Dim row As DataRow = Nothing
        Dim newDocument As Boolean
        Dim sanityCheck As Boolean = False

        countyName = County
        path = ExportPath & "\Export\"

        docIDs = docs
        For Each id In docIDs
            If commaSeparatedIDs = "" Then
                commaSeparatedIDs = id
            Else
                commaSeparatedIDs = commaSeparatedIDs & ", " & id
            End If
        Next

        ' DateValue(Now) keeps today's date, and "MMMyy" turns it into a month abbreviation and a
        ' two-digit year.
        affix = Format(DateValue(Now), "MMMyy")
        affix = UCase(affix)
        affix = countyName & affix & ".txt"

        query = "SELECT d.DocID, d.DocNumber, d.RecordDateTime, d.DocumentDate, d.Notes, d.FileNumber, " &
                    "DocInstruments.Book, DocInstruments.Page, MultiParcel, Combination, Split, Parcel, Instruments.Name AS Instrument " &
                    "FROM Documents d " &
                    "INNER JOIN DocInstruments ON d.DocID = DocInstruments.DocID And DocInstruments.IsPrimary = 1 " &
                    "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                    "LEFT JOIN (SELECT CustomFieldValues.FieldValue AS Split, CustomFieldValues.DocID FROM CustomFieldValues INNER JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID WHERE CustomFields.FieldName = 'Split') AS Splits ON d.DocID = Splits.DocID " &
                    "LEFT JOIN (SELECT CustomFieldValues.FieldValue AS Combination, CustomFieldValues.DocID FROM CustomFieldValues INNER JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID WHERE CustomFields.FieldName = 'Combination') AS Combo ON d.DocID = Combo.DocID " &
                    "LEFT JOIN (SELECT CustomFieldValues.FieldValue AS Multiparcel, CustomFieldValues.DocID FROM CustomFieldValues INNER JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID WHERE CustomFields.FieldName = 'Multiparcel') AS Multi ON d.DocID = Multi.DocID " &
                    "LEFT JOIN (SELECT TOP 100 PERCENT AssessorNumber AS Parcel, DocID, Sort FROM AssessorNumbers ORDER BY Sort) AS a on d.DocID = a.DocID " &
                    "WHERE d.DocID IN(" & commaSeparatedIDs & ") " &
                    "ORDER BY d.DocNumber, a.Sort"
        sql.Connection = con
        sql.CommandText = query
        reader = sql.ExecuteReader
        stream = New FileStream(path & affix, FileMode.Create)
        writer = New StreamWriter(stream)

        mainData = New DataTable()
        mainData.Columns.Add("DocNumber")
        mainData.Columns.Add("ImageFile")
        mainData.Columns.Add("COV")
        mainData.Columns.Add("RecordDate")
        mainData.Columns.Add("Book")
        mainData.Columns.Add("Page")
        mainData.Columns.Add("Notes")
        mainData.Columns.Add("Parcel1")
        mainData.Columns.Add("Parcel2")
        mainData.Columns.Add("Combination")
        mainData.Columns.Add("Multiparcel")
        mainData.Columns.Add("Split")

        newDocument = True
        While reader.Read
            number = reader("DocNumber") & ""
            ' The image file name and the COV column are both taken from the document number, such
            ' as "1234.TIF" and "1234".
            pdf4 = number & ".TIF"
            cov = reader("DocNumber") & ""
            recordDateTime = If(IsDate(reader("RecordDateTime")), String.Format(reader("RecordDateTime"), "Short Date"), "")
            book = reader("Book") & ""
            page = reader("Page") & ""
            notes = reader("Notes") & ""
            combination = reader("Combination") & ""
            multiparcel = reader("MultiParcel") & ""
            split = reader("Split") & ""
            parcel = reader("Parcel") & ""

            ' Rows arrive grouped by document number. For example, document A with parcels P1, P2
            ' and P3 starts a row with Parcel1 = P1, then sets Parcel2 = P2, then ignores P3. When
            ' B begins, A's row is added to the table.
            If number <> lastNumber Then
                If Not (row Is Nothing) Then
                    mainData.Rows.Add(row)
                End If
                counter = 1
                newDocument = True
            Else
                If counter = 1 Then
                    counter = 2
                    newDocument = True
                ElseIf counter = 2 Then
                    newDocument = False
                End If
            End If

            If newDocument Then
                If counter = 1 Then
                    row = mainData.NewRow()
                    row("DocNumber") = number
                    row("ImageFile") = pdf4
                    row("COV") = cov
                    row("RecordDate") = recordDateTime
                    row("Book") = book
                    row("Page") = page
                    row("Notes") = notes
                    row("Parcel1") = parcel
                    row("Combination") = combination
                    row("Multiparcel") = multiparcel
                    row("Split") = split
                ElseIf counter = 2 Then
                    row("Parcel2") = parcel
                End If
            End If

            lastNumber = number
        End While
        ' The last document's row is added after the loop, because no later number change triggers
        ' it.
        If Not (row Is Nothing) Then
            mainData.Rows.Add(row)
        End If

        ' sanityCheck is still False here, so the header line is always written.
        If Not sanityCheck Then
            FileDocumentMainData.Remove(0, FileDocumentMainData.Length)
            FileDocumentMainData.Append("ImageFileName" & vbTab & "COUNTY" & vbTab & "COV" & vbTab & "BOOK" & vbTab & "PAGE" & vbTab & "DATE" & vbTab & "PARCEL" & vbTab & "PARCEL2" & vbTab & "NOTES" & vbTab & "COMBINATION" & vbTab & "MULTIPAGE" & vbTab & "SPLIT")
            FileDocumentMainData.Append(Environment.NewLine)
        End If
        sanityCheck = True

        ' The table rows are turned into tab-separated lines in the order they were added, which
        ' is document-number order. The row variable from the grouping loop is reused.
        For Each row In mainData.Rows
            pdf4 = row("ImageFile") & ""
            cov = row("COV") & ""
            book = row("Book") & ""
            page = row("Page") & ""
            recordDateTime = row("RecordDate") & ""
            parcel = row("Parcel1") & ""
            pdf3 = row("Parcel2") & ""
            notes = row("Notes") & ""
            combination = row("Combination") & ""
            multiparcel = row("Multiparcel") & ""
            split = row("Split") & ""

            FileDocumentMainData.Append(pdf4)
            ' The county value passed in is repeated in the COUNTY column of every line.
            FileDocumentMainData.Append(vbTab & countyName)
            FileDocumentMainData.Append(vbTab & cov)
            FileDocumentMainData.Append(vbTab & book)
            FileDocumentMainData.Append(vbTab & page)
            FileDocumentMainData.Append(vbTab & recordDateTime)
            FileDocumentMainData.Append(vbTab & parcel)
            FileDocumentMainData.Append(vbTab & pdf3)
            FileDocumentMainData.Append(vbTab & notes)
            FileDocumentMainData.Append(vbTab & combination)
            FileDocumentMainData.Append(vbTab & multiparcel)
            FileDocumentMainData.Append(vbTab & split)
            FileDocumentMainData.Append(Environment.NewLine)
        Next

        writer.Write(FileDocumentMainData)
        reader.Close()
        sql.Dispose()
        FileDocumentMainData.Remove(0, FileDocumentMainData.Length)
        writer.Flush()
        writer.Close()

    End Sub

End Class
