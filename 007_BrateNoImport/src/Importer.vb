Imports System.data.OleDb
Imports System.Xml
''' <summary>
''' Imports recording-office documents into the target database from two kinds of source. Import
''' reads one XML file per document. TitleSearchImport reads a pipe-delimited text export through
''' the ODBC text driver. Both paths record their outcome in the three public result tables, and the
''' caller reads those tables after the run.
''' </summary>
Public Class Importer

    ''' <summary>
    ''' OleDb connection string for the target database. Both import paths open their own connection
    ''' with it.
    ''' </summary>
    Private mConStr As String
    ''' <summary>
    ''' Root folder that Import searches recursively for XML files. ImportFile also looks for this
    ''' text inside each XML file's folder so it can swap in mSrcImagePath.
    ''' </summary>
    Private mSrcDataPath As String
    ''' <summary>
    ''' When non-empty, this replaces mSrcDataPath inside each XML file's folder path to give the
    ''' folder holding that document's images. When empty, images are read from the XML file's own
    ''' folder.
    ''' </summary>
    Private mSrcImagePath As String
    ''' <summary>
    ''' Defaults to True. When True, ImportFile copies image files and writes Images rows, and
    ''' DeleteIfExists removes the old Images rows on overwrite. When False, neither happens, and
    ''' the old Images rows are moved to the new DocID instead.
    ''' </summary>
    Private mImportImages As Boolean = True
    ''' <summary>
    ''' When set, this name replaces the XML Department attribute. It applies both to the department
    ''' row that is looked up or created and to the first folder of each image's relative path.
    ''' </summary>
    Private mDeptName As String
    ''' <summary>
    ''' Written as CreatorID, LastModID and the EventLog UserID by ImportFile. TitleSearchImport
    ''' does not read it and writes the literal 1 instead.
    ''' </summary>
    Private iUserID As Integer
    Private _sourceFileName As String


    ''' <summary>
    ''' Opened only by TitleSearchImport, in append mode. WriteLogEntry reads CanWrite on this
    ''' field, so it can only run after TitleSearchImport has assigned it; while the field is still
    ''' Nothing the call throws.
    ''' </summary>
    Private mLogFile As System.IO.FileStream
    ''' <summary>
    ''' Buffers log text over mLogFile. Entries reach disk only on the Flush and Close at the end of
    ''' TitleSearchImport.
    ''' </summary>
    Private mLogWriter As System.IO.StreamWriter

    ''' <summary>
    ''' The three tables share the four columns added by InitTables. Rows are appended per document:
    ''' imported or updated here, skipped in dtDocsSkipped, and replaced in dtDocsOverwritten.
    ''' </summary>
    Public dtImported As New DataTable
    Public dtDocsSkipped As New DataTable
    Public dtDocsOverwritten As New DataTable
    ''' <summary>
    ''' Image counters are incremented by ImportFile and never reset in this class, so they add up
    ''' across calls on one instance. iImageOverwritten counts copies that landed on a file that
    ''' already existed.
    ''' </summary>
    Public iImageCount As Integer = 0
    Public iPageCount As Integer = 0
    Public iImageOverwritten As Integer = 0

#Region " Events "
    ''' <summary>
    ''' Raised by Import once with zero progress before any file, then once after each file. Percent
    ''' is the rounded share of files processed so far.
    ''' </summary>
    Public Event PercentCompleteChanged(ByVal Total As Integer, ByVal Complete As Integer, ByVal Percent As Integer)
    ''' <summary>
    ''' Raised by ImportFile when a document with the same number already exists. The handler sets
    ''' Overwrite to True to delete and re-import the document. If Overwrite stays False, which
    ''' includes the case where no handler is attached, the file is skipped.
    ''' </summary>
    Public Event DocumentExists(ByVal DocNumber As String, ByVal Instrument As String, ByRef Overwrite As Boolean)
    ''' <summary>
    ''' Raised by TitleSearchImport once for the first row of each new document number, before that
    ''' document is checked or updated.
    ''' </summary>
    Public Event UpdateStatus(ByVal Message As String)


#End Region

#Region " Properties "
    Public Property ConnectionString() As String
        Get
            Return mConStr
        End Get
        Set(ByVal Value As String)
            mConStr = Value
        End Set
    End Property

    Public Property SourceDataPath() As String
        Get
            Return mSrcDataPath
        End Get
        Set(ByVal Value As String)
            mSrcDataPath = Value
        End Set
    End Property

    Public Property SourceImagePath() As String
        Get
            Return mSrcImagePath
        End Get
        Set(ByVal Value As String)
            mSrcImagePath = Value
        End Set
    End Property

    Public Property ImportImages() As Boolean
        Get
            Return mImportImages
        End Get
        Set(ByVal Value As Boolean)
            mImportImages = Value
        End Set
    End Property

    Public Property DepartmentName() As String
        Get
            Return mDeptName
        End Get
        Set(ByVal Value As String)
            mDeptName = Value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return iUserID
        End Get
        Set(ByVal Value As Integer)
            iUserID = Value
        End Set
    End Property

    Public Property SourceFileName() As String
        Get
            Return _sourceFileName
        End Get
        Set(ByVal Value As String)
            _sourceFileName = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Sets only the connection string and the XML search root. The image path, department, user
    ''' and image flag keep their defaults unless they are set through the properties.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, ByVal ImportPath As String)
        mConStr = ConnectionString
        mSrcDataPath = ImportPath
    End Sub

    ''' <summary>
    ''' Leaves every setting at its default. ConnectionString, and SourceDataPath for Import, must
    ''' be assigned before an import runs.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Adds the same four text columns to each result table. Both import methods call this at their
    ''' start, so a second import on the same instance throws: the column names already exist in the
    ''' tables. Each instance therefore supports one run.
    ''' </summary>
    Private Sub InitTables()
        dtImported.Columns.Add("DocNumber")
        dtImported.Columns.Add("RecordDateTime")
        dtImported.Columns.Add("Instrument")
        dtImported.Columns.Add("Comment")

        dtDocsSkipped.Columns.Add("DocNumber")
        dtDocsSkipped.Columns.Add("RecordDateTime")
        dtDocsSkipped.Columns.Add("Instrument")
        dtDocsSkipped.Columns.Add("Comment")

        dtDocsOverwritten.Columns.Add("DocNumber")
        dtDocsOverwritten.Columns.Add("RecordDateTime")
        dtDocsOverwritten.Columns.Add("Instrument")
        dtDocsOverwritten.Columns.Add("Comment")
    End Sub

    ''' <summary>
    ''' Walks the rows of a pipe-delimited file in folder path and updates documents that already
    ''' exist in the target database but have no parties yet. For each document it sets dates, notes
    ''' and the primary instrument, then adds grantors, grantees, legals and related documents.
    ''' Those child rows are gathered by querying the whole file again for that document number.
    ''' path is joined directly with "Schema.ini", so it needs a trailing separator.
    ''' </summary>
    Public Sub TitleSearchImport(ByVal path As String, ByVal fileName As String)
        Dim con As New Odbc.OdbcConnection
        Dim outCon As New OleDbConnection
        Dim cmd As New Odbc.OdbcCommand
        Dim idCmd As New Odbc.OdbcCommand
        Dim otherCmd As New OleDb.OleDbCommand
        Dim dt As New DataTable
        Dim dtLot As New DataTable
        Dim dtRelated As New DataTable
        Dim da As New Odbc.OdbcDataAdapter
        Dim newRw As DataRow
        Dim lastDoc As String
        Dim lotRW As DataRow
        Dim RelatedRW As DataRow
        Dim partyCount As Integer = 0
        Dim docID As Integer
        Dim instID As Integer
        Dim book As String
        Dim page As String
        Dim secondaryID As Integer
        Dim recDate As String
        Dim docDate As String
        Dim lot As String
        Dim startLot As Integer
        Dim endLot As Integer
        Dim relID As Integer
        Dim subdivID As Integer

        ' Log folder sits under the source folder and is created on first use. The log file inside
        ' it is appended to on every run.
        Dim LogDir As String = path & "\Log\"

        If Not IO.Directory.Exists(LogDir) Then
            IO.Directory.CreateDirectory(LogDir)
        End If

        InitTables()

        ' The ODBC text driver treats the folder as a database and each file in it as a table. It
        ' reads Schema.ini from the same folder to learn each file's delimiter and column names.
        con.ConnectionString = "Driver={Microsoft Text-Treiber (*.txt; *.csv)};dbq=" & path
        con.Open()
        ' The target connection serves every lookup, update and insert. The text connection serves
        ' only reads of the source file.
        outCon.ConnectionString = mConStr
        outCon.Open()

        ' cmd streams all rows of the file, and idCmd runs the per-document DISTINCT queries on
        ' the same text source. The two commands are kept separate so the open reader's command is
        ' never reused.
        cmd.Connection = con
        idCmd.Connection = con
        otherCmd.Connection = outCon
       

        ' The schema text is built before the log opens. The log has to be open before the first
        ' WriteLogEntry on the next lines.
        Dim schema As String = TitleSearchSchema(fileName)
        mLogFile = New IO.FileStream(LogDir & "log.txt", IO.FileMode.Append)
        mLogWriter = New IO.StreamWriter(mLogFile)
        WriteLogEntry("Begin conversion [" & Now.ToShortDateString & " " & Now.ToLongTimeString & "]")

        ' Schema.ini is written with FileMode.Create, which replaces any earlier copy. It is
        ' closed before the first SELECT so the driver sees this file's layout. Without it the
        ' driver would guess the delimiter and column names, and every column lookup by name below
        ' would fail.
        Dim fs As New System.IO.FileStream(path & "Schema.ini", IO.FileMode.Create)
        Dim sw As New System.IO.StreamWriter(fs)

        sw.Write(schema)
        sw.Flush()
        sw.Close()


        ' The file name itself is the table name, and it must match the section header that
        ' TitleSearchSchema wrote.
        cmd.CommandText = "SELECT * FROM  " & fileName
        Dim rdr As Odbc.OdbcDataReader = cmd.ExecuteReader
        Do While rdr.Read
            ' Appending "" turns a DBNull field into an empty string. The same idiom is used for
            ' every field read below.
            Dim docNum As String = rdr.Item("DocNumber") & ""

            ' Returns 0 when no Documents row carries this number. That case ends in the "not
            ' found" log entry below.
            docID = GetDocID(outCon, docNum)
            Dim inst As String = rdr.Item("InstType") & ""
            ' Returns 0 for an instrument name the target database does not know. That value
            ' selects the UNRECOGNIZED handling on the first row of the document.
            instID = GetInstID(outCon, inst)
            Dim newInst As String
            book = rdr.Item("BookNumber") & ""
            page = rdr.Item("PageNumber") & ""
            ' DocDate stays empty when the field is null or blank, and the update then writes NULL
            ' for it. Otherwise it is reshaped from digits, for example "03152001" becomes
            ' "03/15/2001".
            If Not (rdr.Item("DocDate") Is DBNull.Value) Then
                docDate = rdr.Item("DocDate") & ""
                If Not docDate = "" Then
                    docDate = FormatDateString(docDate)
                End If
            Else
                docDate = ""
            End If

            ' Unlike DocDate, RecDate is always reshaped, even when empty. Anything that is still
            ' not a date afterwards is replaced below.
            recDate = rdr.Item("RecDate") & ""
            recDate = FormatDateString(recDate)
            ' OrElse keeps DateValue from being evaluated on a string that is not a date, where it
            ' would throw. Dates before 1800 and unreadable values both fall back to 1/1/1900 and
            ' are logged.
            If Not IsDate(recDate) OrElse DateValue(recDate).Year < 1800 Then
                WriteLogEntry("DocNumber " & docNum & " has invalid Record Date (" & recDate & "), defaulting to 1/1/1900.")
                recDate = DateValue("1/1/1900").ToShortDateString & ""
            End If
            Dim recTime As String

            ' A null RecTime means midnight. Otherwise digits such as "830" become "8:30:00 AM"
            ' through FormatTimeString.
            If Not (rdr.Item("RecTime") Is DBNull.Value) Then
                recTime = FormatTimeString(rdr.Item("RecTime")) & ""
            Else
                recTime = "12:00:00 AM"
            End If
            ' Joins the date and time into one string formatted by the current culture. Under a US
            ' culture, "03/15/2001" and "8:30:00 AM" give "3/15/2001 8:30 AM". Seconds are dropped
            ' because ToShortTimeString omits them.
            recDate = DateValue(recDate).ToShortDateString & " " & TimeValue(recTime).ToShortTimeString

            Dim notes As String
            If rdr.Item("Comments") & "" <> "" Then
                notes = rdr.Item("Comments") & ""
            Else
                notes = ""
            End If


            ' The modification stamp is also cut to minutes by ToShortTimeString.
            Dim lastMod As String = DateValue(Now).ToShortDateString & " " & TimeValue(Now).ToShortTimeString


            ' Only the first row of each run of equal document numbers is acted on, because the
            ' child rows come from separate queries over the whole file. A number that comes back
            ' after a different one is handled again. If the first pass added parties, it then
            ' lands in dtDocsSkipped. On the first row lastDoc is Nothing, which VB compares as
            ' "", so a first row with an empty number is passed over.
            If docNum <> lastDoc Then

                Dim docExists As Boolean = False

                ' An unknown instrument is logged under its original name and replaced by the
                ' UNRECOGNIZED instrument. Because inst is reassigned, the result tables show
                ' "UNRECOGNIZED" for this document.
                If instID = 0 Then
                    newInst = inst
                    inst = "UNRECOGNIZED"
                    instID = GetInstID(outCon, inst)
                    WriteLogEntry("DocNumber " & docNum & " showed unrecognized instrument " & newInst)
                    If instID = 0 Then
                        ' Creates the UNRECOGNIZED instrument on first need, with BookTypeID 0 and
                        ' fixed flag values. It is created at most once, because later documents
                        ' find it by name.
                        otherCmd.CommandText = "INSERT INTO Instruments ([Name], [BookTypeID], IsDocumentType, Active, CanRelease, " & _
                                          "Restricted, ShowMainTab, ShowFeeTab, ShowRelatingTab, ShowLegalsTab) VALUES ('" & _
                                          SQLSafe(inst) & "', " & 0 & ", " & 1 & ", " & 1 & ", " & 0 & ", " & 0 & ", " & 1 & ", " & 1 & ", " & 1 & ", " & 1 & ")"
                        otherCmd.ExecuteNonQuery()
                    End If

                    ' Looks the name up again so instID holds the generated key of the row just
                    ' inserted.
                    instID = GetInstID(outCon, inst)

                End If

                ' A document already counts as indexed if it has any Parties row. ExecuteScalar
                ' yields Nothing when there is none, which becomes "" and then 0 through Val.
                otherCmd.CommandText = "SELECT PartyID FROM Parties WHERE DocID = " & docID
                docExists = Val(otherCmd.ExecuteScalar & "") > 0

                RaiseEvent UpdateStatus("Updating doc " & docNum)

                ' Updates happen only for a document that exists and has no parties. A number not
                ' found in Documents is logged and added to none of the result tables.
                If Not docExists Then

                    If Not docID = 0 Then

                        'update doc record
                        otherCmd.CommandText = "UPDATE Documents SET [DocNumber] = '" & _
                                               SQLSafe(docNum) & "', " & _
                                               "[RecordDateTime] = '" & _
                                               recDate & "', " & _
                                               "[DocumentDate] = " & _
                                               IIf(docDate.ToString = "", "NULL", "'" & SQLSafe(docDate) & "'") & ", " & _
                                               "[Notes] = '" & _
                                               SQLSafe(notes) & "', " & _
                                               "[LastModDateTime] = '" & _
                                               lastMod & "', " & _
                                               "[LastModID] = " & 1 & " " & _
                                               "WHERE DocID = " & docID
                        ' Overwrites the record date and time, the document date (NULL when empty)
                        ' and the notes. It stamps LastModID with the literal 1 and the
                        ' minute-precision time from lastMod.
                        otherCmd.ExecuteNonQuery()

                        'update primary doc instrument
                        otherCmd.CommandText = "UPDATE DocInstruments SET InstrumentID = " & instID & _
                                               ", Book = '" & SQLSafe(book) & "', Page = '" & SQLSafe(page) & _
                                               "' WHERE DocID = " & docID & " AND IsPrimary = 1"
                        ' Only the instrument link flagged IsPrimary = 1 is changed. Any other
                        ' links of the document keep their instrument, book and page.
                        otherCmd.ExecuteNonQuery()

                        'update eventlog
                        otherCmd.CommandText = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation]) " & _
                                               "VALUES ('Document Updated', " & 1 & ", '" & _
                                               Now.ToLongTimeString & " " & Now.ToShortDateString & _
                                               "', 'Document " & SQLSafe(docNum) & " was updated through utility.', " & _
                                               2 & ", " & docID & ", '" & SQLSafe(GetMachineName()) & "')"
                        ' A failure here is logged, and the run continues. The Documents and
                        ' DocInstruments updates above have already been executed and stay in
                        ' place.
                        Try
                            otherCmd.ExecuteNonQuery()
                        Catch ex As Exception
                            WriteLogEntry(docNum & "> exception occurred attempting to write Document record.")
                        End Try

                        'update Grantors
                        idCmd.CommandText = "SELECT DISTINCT Grantor FROM " & fileName & " WHERE DocNumber = '" & SQLSafe(docNum) & "' AND (Grantor <> '' AND Grantor IS NOT NULL)"
                        ' dt is shared by the grantor and grantee queries. Fill appends rows, so
                        ' the Clear after each loop keeps the grantee pass from iterating the
                        ' grantor rows. Clear keeps the columns, so dt collects both column names
                        ' over time.
                        da.SelectCommand = idCmd
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            Dim count As Integer = 0
                            For Each grantorRW As DataRow In dt.Rows
                                Dim grantor As String = grantorRW.Item("Grantor") & ""
                                count += 1
                                ' Names longer than 70 characters are logged and cut to their
                                ' first 70. SortOrder runs 1, 2, 3 in the order the DISTINCT query
                                ' returned them, and PartyType is 1 for grantors and 2 for
                                ' grantees.
                                If grantor.Length > 70 Then
                                    WriteLogEntry(docNum & "> Truncating Grantor name " & grantor)
                                    grantor = grantor.Substring(0, 70)
                                End If
                                otherCmd.CommandText = "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder ) VALUES (" & _
                                                       docID & ", '" & SQLSafe(grantor) & "', " & _
                                                       1 & ", " & count & ")"
                                otherCmd.ExecuteNonQuery()
                            Next
                            dt.Clear()
                        End If

                        'update Grantees
                        idCmd.CommandText = "SELECT DISTINCT Grantee FROM " & fileName & " WHERE DocNumber = '" & SQLSafe(docNum) & "' AND (Grantee <> '' AND Grantee IS NOT NULL)"
                        da.SelectCommand = idCmd
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            Dim count As Integer = 0
                            For Each granteeRw As DataRow In dt.Rows
                                Dim grantee As String = granteeRw.Item("Grantee") & ""
                                count += 1
                                If grantee.Length > 70 Then
                                    WriteLogEntry(docNum & "> Truncating Grantee name " & grantee)
                                    grantee = grantee.Substring(0, 70)
                                End If
                                otherCmd.CommandText = "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder ) VALUES (" & _
                                            docID & ", '" & SQLSafe(grantee) & "', " & _
                                            2 & ", " & count & ")"
                                otherCmd.ExecuteNonQuery()
                            Next
                            dt.Clear()
                        End If

                        'update Legals
                        idCmd.CommandText = "SELECT DISTINCT Unit, Lot, Block, Addition, Subdivision, LandComment, Quarters, Section, Township, Range FROM " & fileName & " WHERE DocNumber = '" & SQLSafe(docNum) & "' AND (Unit <> '' OR Lot <> '' OR Block <> '' OR Addition <> '' OR Subdivision <> '' OR LandComment <> '' OR Quarters <> '' OR Section <> '' OR Township <> '' OR Range <> '')"
                        ' A row counts as a legal when any of the ten land fields is non-empty.
                        ' DISTINCT folds identical land descriptions repeated across a document's
                        ' party rows into one row.
                        da.SelectCommand = idCmd
                        da.Fill(dtLot)
                        If dtLot.Rows.Count > 0 Then
                            Dim count As Integer = 0
                            For Each lotRW In dtLot.Rows
                                Dim startLot1 As Integer
                                Dim endLot1 As Integer
                                Dim lot1 As String
                                Dim lot2 As String
                                count += 1
                                ' Lot wins over Unit, and Unit is used only when Lot is null.
                                If Not lotRW.Item("Lot") Is DBNull.Value Then
                                    lot = lotRW.Item("Lot") & ""
                                ElseIf Not lotRW.Item("Unit") Is DBNull.Value Then
                                    lot = lotRW.Item("Unit") & ""
                                Else
                                    lot = ""
                                End If

                                ' Blocks longer than three characters are logged and cut, for
                                ' example "1234" becomes "123".
                                Dim block As String = lotRW.Item("Block") & ""
                                If block.Length > 3 Then
                                    WriteLogEntry(docNum & "> Truncating block " & block)
                                    block = block.Substring(0, 3)
                                End If
                                ' The Addition column, not Subdivision, supplies the subdivision
                                ' name matched against Subdivisions.
                                Dim subdiv As String = lotRW.Item("Addition") & ""
                                subdivID = GetSubdivID(outCon, subdiv)
                                Dim legal As String = lotRW.Item("LandComment") & ""
                                Dim sect As String = lotRW.Item("Quarters") & ""
                                Dim twp As String = lotRW.Item("Township") & ""
                                Dim rge As String = lotRW.Item("Range") & ""
                                ' One-digit sections get a leading zero, so "5" becomes "05".
                                ' Longer values such as "12" are unchanged.
                                Dim sec As String = lotRW.Item("Section") & ""
                                If sec <> "" Then
                                    sec = sec.PadLeft(2, "0")
                                Else
                                    sec = ""
                                End If
                                ' An addition name with no match is logged and replaced by the
                                ' UNRECOGNIZED subdivision. An empty addition keeps whatever
                                ' GetSubdivID returned for the empty name.
                                If Not subdiv = "" Then
                                    If subdivID = 0 Then
                                        WriteLogEntry("DocNumber " & docNum & " shows unrecognized subdivision: " & subdiv)
                                        subdiv = "UNRECOGNIZED"
                                        subdivID = GetSubdivID(outCon, subdiv)
                                        If subdivID = 0 Then
                                            ' Created once with SubCode CONVERT and CityID 0. The
                                            ' lookup that follows picks up its generated key.
                                            otherCmd.CommandText = "INSERT INTO Subdivisions (SubdivisionName, SubCode, Condo, CityID ) VALUES ('" & _
                                                                    SQLSafe(subdiv) & "', '" & "CONVERT" & "', " & 0 & ", " & 0 & ")"
                                            otherCmd.ExecuteNonQuery()
                                        End If


                                        subdivID = GetSubdivID(outCon, subdiv)

                                    End If
                                End If
                                ''find numeric or alphabetic lot
                                lot = lot.Replace("--", "-")
                                ' A hyphen marks a range. After doubled hyphens are collapsed, the
                                ' text after the last hyphen is the end and the text before it is
                                ' the start. For example, "3--7" gives lot1 "3" and lot2 "7".
                                If lot.Contains("-") Then
                                    lot2 = lot.Substring(lot.LastIndexOf("-"), lot.Length - lot.LastIndexOf("-"))
                                    lot2 = Trim(lot2.Replace("-", ""))
                                    lot1 = lot.Substring(0, lot.LastIndexOf("-"))
                                    lot1 = Trim(lot1.Replace("-", ""))
                                    ' Both ends must be numeric for the range to expand. "A-7"
                                    ' fails the test and is stored as one lot, cut to five
                                    ' characters.
                                    If IsNumeric(lot1) And IsNumeric(lot2) Then
                                        'if both are numeric, create multiple legals

                                        startLot1 = Val(lot1)
                                        endLot1 = Val(lot2)

                                        ' Writes one Legals row per lot number: "3-5" yields lots
                                        ' 3, 4 and 5. A start above the end, such as "7-3", runs
                                        ' the loop zero times and writes no row.
                                        For i As Integer = startLot1 To endLot1
                                            lot = i.ToString
                                            ' Column mapping: Quarters goes to Legal, LandComment
                                            ' goes to Notes, and the padded Section goes to Sec.
                                            ' Sort takes count and then advances. A first legal
                                            ' row with range 3-5 gets Sort 1, 2 and 3, and count
                                            ' ends at 4.
                                            otherCmd.CommandText = "INSERT INTO Legals (DocID, SubdivisionID, Block, Lot, Twp, Rge, Sec, Legal, Notes, Sort ) VALUES (" & _
                                                       docID & ", " & subdivID & ", '" & SQLSafe(block) & "', '" & SQLSafe(lot) & "', '" & _
                                                       SQLSafe(twp) & "', '" & SQLSafe(rge) & "', '" & _
                                                       SQLSafe(sec) & "', '" & SQLSafe(sect) & "', '" & _
                                                       SQLSafe(legal) & "', " & count & ")"
                                            otherCmd.ExecuteNonQuery()
                                            count += 1
                                        Next
                                    Else
                                        ' In the single-lot branch, count is bumped a second time
                                        ' before the insert. A first legal row with one lot is
                                        ' therefore stored with Sort 2. Sort orders the rows but
                                        ' is not a consecutive sequence.
                                        If lot.Length > 5 Then
                                            lot = Trim(lot.Substring(0, 5))
                                            WriteLogEntry(docNum & "> Truncating lot.")
                                        End If
                                        count += 1
                                        otherCmd.CommandText = "INSERT INTO Legals (DocID, SubdivisionID, Block, Lot, Twp, Rge, Sec, Legal, Notes, Sort ) VALUES (" & _
                                                              docID & ", " & subdivID & ", '" & SQLSafe(block) & "', '" & SQLSafe(lot) & "', '" & _
                                                              SQLSafe(twp) & "', '" & SQLSafe(rge) & "', '" & _
                                                              SQLSafe(sec) & "', '" & SQLSafe(sect) & "', '" & _
                                                              SQLSafe(legal) & "', " & count & ")"
                                        otherCmd.ExecuteNonQuery()
                                    End If
                                Else
                                    ' Without a hyphen, commas split the lot into separate rows.
                                    ' "1, 2,ABCDEFG" yields "1", "2" and "ABCDE". An empty lot
                                    ' still yields one row with an empty Lot.
                                    For Each tmpLot In lot.Split(",")
                                        If tmpLot.Length > 5 Then
                                            tmpLot = Trim(tmpLot.Substring(0, 5))
                                            WriteLogEntry(docNum & "> Truncating lot.")
                                        Else
                                            tmpLot = Trim(tmpLot)
                                        End If
                                        count += 1
                                        otherCmd.CommandText = "INSERT INTO Legals (DocID, SubdivisionID, Block, Lot, Twp, Rge, Sec, Legal, Notes, Sort ) VALUES (" & _
                                                              docID & ", " & subdivID & ", '" & SQLSafe(block) & "', '" & SQLSafe(tmpLot) & "', '" & _
                                                              SQLSafe(twp) & "', '" & SQLSafe(rge) & "', '" & _
                                                              SQLSafe(sec) & "', '" & SQLSafe(sect) & "', '" & _
                                                              SQLSafe(legal) & "', " & count & ")"
                                        otherCmd.ExecuteNonQuery()

                                    Next
                                End If

                            Next
                            dtLot.Clear()
                        End If

                        'update related docs
                        idCmd.CommandText = "SELECT DISTINCT RelatedDocNumber, RelatedBookNumber, RelatedPageNumber FROM " & fileName & " WHERE DocNumber = '" & SQLSafe(docNum) & "' AND (RelatedDocNumber <> '' OR RelatedBookNumber <> '' OR RelatedPageNumber <> '')"
                        ' A row counts as a related reference when any of the number, book or page
                        ' is non-empty. DISTINCT removes repeats across the document's rows.
                        da.SelectCommand = idCmd
                        da.Fill(dtRelated)
                        If dtRelated.Rows.Count > 0 Then
                            Dim count As Integer = 0
                            For Each relatedRW In dtRelated.Rows
                                Dim relDocNum As String = relatedRW.Item("RelatedDocNumber") & ""
                                Dim relBook As String = relatedRW.Item("RelatedBookNumber") & ""
                                Dim relPg As String = relatedRW.Item("RelatedPageNumber") & ""
                                ' With no related number, the number is looked up by book and
                                ' page. With neither book nor page, the problem is logged and the
                                ' row is still inserted with empty values.
                                If relDocNum = "" Then
                                    If Not (relBook & relPg = "") Then
                                        relDocNum = GetDocNumFromBookPage(outCon, relBook, relPg)
                                    Else
                                        WriteLogEntry("DocNumber " & docNum & " unable to find related doc match due to missing book and page number")
                                    End If
                                End If

                                ' relID is 0 when the related number is empty or not yet in
                                ' Documents. The row keeps the text number, book and page either
                                ' way.
                                relID = GetDocID(outCon, relDocNum)
                                count += 1
                                otherCmd.CommandText = "INSERT INTO RelatedDocs ([RelatedDocID], [DocID], [RelatedDocNumber], [RelatedBook], " & _
                                                       "[RelatedPage], [PartialRelease], [FullRelease], [Released], [SortOrder])" & _
                                                        "VALUES (" & relID & ", " & docID & ", '" & SQLSafe(relDocNum) & "', '" & SQLSafe(relBook) & "', '" & _
                                                         SQLSafe(relPg) & "', " & 0 & ", " & 0 & ", " & 0 & ", " & count & ")"
                                otherCmd.ExecuteNonQuery()
                            Next
                            dtRelated.Clear()
                        End If

                        ' Every updated document is listed with the comment "Document updated.".
                        newRw = dtImported.NewRow
                        newRw.Item("DocNumber") = docNum & String.Empty
                        newRw.Item("RecordDateTime") = recDate & String.Empty
                        newRw.Item("Instrument") = inst & String.Empty
                        newRw.Item("Comment") = "Document updated."
                        dtImported.Rows.Add(newRw)
                    Else
                        WriteLogEntry(docNum & "> Document not found in target database.")
                    End If

                Else
                    ' A document that already has parties is left untouched and listed in
                    ' dtDocsSkipped with the reason.
                    WriteLogEntry(docNum & "> Indexing data already exists for this document.")

                    newRw = dtDocsSkipped.NewRow
                    newRw.Item("DocNumber") = docNum & String.Empty
                    newRw.Item("RecordDateTime") = recDate & String.Empty
                    newRw.Item("Instrument") = inst & String.Empty
                    newRw.Item("Comment") = "Indexing data already exists for this document."
                    dtDocsSkipped.Rows.Add(newRw)


                End If
            End If
            ' Updated on every row, so the comparison above sees consecutive duplicates no matter
            ' which branch ran.
            lastDoc = docNum
        Loop

        ' The reader is closed before the end marker is written. The log is then flushed and
        ' closed, and after that WriteLogEntry can no longer write.
        rdr.Close()

        WriteLogEntry("End conversion [" & Now.ToShortDateString & " " & Now.ToLongTimeString & "]" & Environment.NewLine & "" & Environment.NewLine)
        mLogWriter.Flush()
        mLogWriter.Close()

        cmd.Dispose()
        idCmd.Dispose()
        otherCmd.Dispose()
        con.Close()
        outCon.Close()
    End Sub

    ''' <summary>
    ''' Imports every XML file under mSrcDataPath, including subfolders, one document per file, over
    ''' one shared target connection. Files are handled in sorted path order. With no files, the
    ''' only event raised is PercentCompleteChanged(0, 0, 0).
    ''' </summary>
    Public Sub Import()
        Dim outConn As New OleDb.OleDbConnection
        Dim count As Integer = 0
        Dim percent As Integer
        Dim fileList As New List(Of String)

        InitTables()

        ' GetFiles returns full paths. Sorting them later groups files by folder before
        ' processing.
        Dim files() As String = IO.Directory.GetFiles(mSrcDataPath, "*.xml", IO.SearchOption.AllDirectories)
        Dim total As Integer = files.Length
        RaiseEvent PercentCompleteChanged(total, 0, 0)


        outConn.ConnectionString = mConStr
        outConn.Open()


        For Each strFile As String In files
            fileList.Add(strFile)
        Next

        ' List.Sort compares strings with the current culture, so "C:\In\a\1.xml" comes before
        ' "C:\In\b\0.xml".
        fileList.Sort()

        Dim di As New IO.DirectoryInfo(mSrcDataPath)

        For Each f As String In fileList
            count += 1

            ' Percent is computed in Double and rounded on assignment to Integer. With 3 files,
            ' the steps are 33, 67 and 100.
            percent = (count / total) * 100

            ' Lists the tree again for every file and imports it only if a file with the same name
            ' still exists somewhere under the root. The match is on name, not full path.
            Dim files2 As IO.FileInfo() = di.GetFiles("*.xml", IO.SearchOption.AllDirectories)

            Dim newVal As String = IO.Path.GetFileName(f)

            For Each f2 As IO.FileInfo In files2
                If f2.Name = newVal Then
                    ImportFile(f, outConn)
                    Exit For
                End If
            Next

            RaiseEvent PercentCompleteChanged(total, count, percent)

            ' Sleep(0) gives up the rest of the time slice between files, so other threads, such
            ' as one that handles the progress events, can run.
            System.Threading.Thread.Sleep(0)
        Next

        outConn.Close()
        outConn.Dispose()

    End Sub

    ''' <summary>
    ''' Builds one document from one XML file. It reads the root attributes, handles an existing
    ''' document of the same number, and inserts the Documents row. It then re-reads the new DocID
    ''' and adds the event log, instrument link, parties, legals, related documents, assessor
    ''' numbers, collateral, custom fields, classes and images, all keyed by that DocID.
    ''' </summary>
    Private Sub ImportFile(ByVal sFilename As String, ByVal con As OleDb.OleDbConnection)
        Dim cmd As New OleDbCommand
        Dim reader As XmlElement
        Dim node As XmlElement
        Dim dt As DateTime
        Dim fi As System.IO.FileInfo
        Dim bookTypeID As Integer
        Dim docTypeID As Integer
        Dim docID As Integer
        Dim deletedDocID As Integer
        Dim deptID As Integer
        Dim instID As Integer
        Dim queryString As String
        Dim relID As Integer
        Dim partyID As Integer
        Dim subdivID As Integer
        Dim cityID As Integer
        Dim Document As New Xml.XmlDocument
        Dim sourceDir As String
        Dim dstDir As String
        Dim docNumber As String
        Dim docDate As String
        Dim dept As String
        Dim instrument As String
        Dim book As String
        Dim page As String
        Dim pages As Integer
        Dim recordDate As String
        Dim returnDate As String
        Dim validatedDate As String
        Dim imageFile As String
        Dim partyName As String
        Dim partyType As String
        Dim filename As String
        Dim pageNumber As Integer
        Dim imgExt As String
        Dim dtCon As DateTime
        Dim sort As Integer
        Dim bSkip As Boolean
        Dim newRw As DataRow
        Dim imgCount As Integer = 0

        fi = New IO.FileInfo(sFilename)
        sourceDir = fi.DirectoryName

        ' Maps the data folder onto the image folder. With a data root "C:\In", an image root
        ' "D:\Img" and a file in "C:\In\2001", images are read from "D:\Img\2001". String.Replace
        ' is case-sensitive, so the roots must match in case.
        If Not mSrcImagePath = "" Then
            sourceDir = sourceDir.Replace(mSrcDataPath, mSrcImagePath)
        End If

        cmd.Connection = con

        'IMAGE PATH
        queryString = "SELECT OptionValue FROM Options WHERE OptionKey = 'resource_path'"
        cmd.CommandText = queryString
        ' Images are copied under the resource_path option followed by "\Images". A missing option
        ' leaves just "\Images".
        dstDir = cmd.ExecuteScalar & "\Images"

        ' The whole file is loaded, and the root element carries the document fields. GetAttribute
        ' returns an empty string for attributes that are missing, so the checks below compare
        ' against "".
        Document.Load(sFilename)

        reader = Document.DocumentElement

        'DOCUMENT
        'Create a new document and assign its values

        docNumber = reader.GetAttribute("Number")
        docDate = reader.GetAttribute("DocumentDate")
        recordDate = reader.GetAttribute("RecordDateTime")
        instrument = reader.GetAttribute("Type")
        book = reader.GetAttribute("Book")
        page = reader.GetAttribute("Page")
        ' Val reads the leading number, so a missing or non-numeric Pages attribute gives 0.
        pages = Val(reader.GetAttribute("Pages"))
        returnDate = reader.GetAttribute("ReturnDate")
        validatedDate = reader.GetAttribute("ValidatedDate")

        ' The department chosen here also becomes the first folder of the image path below.
        If Not mDeptName = "" Then
            dept = mDeptName
        Else
            dept = reader.GetAttribute("Department")
        End If

        ' The image subfolder is department\year\month\day. For example, a record date of March
        ' 15, 2001 in department "Rec" gives "Rec\2001\Mar\15" under an English culture. The
        ' doubled backslashes in the pattern emit literal separators. An unparseable date puts the
        ' images straight under the department folder.
        If DateTime.TryParse(recordDate, dt) Then
            filename = dept & "\" & Format(dt, "yyyy\\MMM\\dd")
        Else
            filename = dept
        End If


        ' Each optional date becomes an SQL literal: NULL when empty, otherwise quoted with its
        ' quotes doubled.
        If docDate = "" Then
            docDate = "NULL"
        Else
            docDate = "'" & SQLSafe(docDate) & "'"
        End If
        If returnDate = "" Then
            returnDate = "NULL"
        Else
            returnDate = "'" & SQLSafe(returnDate) & "'"
        End If
        If validatedDate = "" Then
            validatedDate = "NULL"
        Else
            validatedDate = "'" & SQLSafe(validatedDate) & "'"
        End If

        'Check if document exists
        queryString = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(docNumber) & "'"
        ' The number matches by exact text. deletedDocID keeps the old key, which is later used to
        ' move references from the old document to the new one.
        cmd.CommandText = queryString

        deletedDocID = Val(cmd.ExecuteScalar & "")
        If deletedDocID > 0 Then
            ' bSkip starts False on every call, and only a handler can set it. True means delete
            ' the old document and re-import it, while False means skip the file.
            RaiseEvent DocumentExists(docNumber, instrument, bSkip)

            If bSkip Then

                'Delete existing doc data
                DeleteIfExists(docNumber, con)

                ' Overwritten documents also get a dtImported row below, so they appear in both
                ' tables.
                newRw = dtDocsOverwritten.NewRow
                newRw.Item("DocNumber") = docNumber & String.Empty
                newRw.Item("RecordDateTime") = recordDate & String.Empty
                newRw.Item("Instrument") = instrument & String.Empty
                newRw.Item("Comment") = String.Empty
                dtDocsOverwritten.Rows.Add(newRw)

            Else
                ' A skipped file leaves the database untouched: nothing is inserted, and no image
                ' is copied.
                newRw = dtDocsSkipped.NewRow
                newRw.Item("DocNumber") = docNumber & String.Empty
                newRw.Item("RecordDateTime") = recordDate & String.Empty
                newRw.Item("Instrument") = instrument & String.Empty
                newRw.Item("Comment") = String.Empty
                dtDocsSkipped.Rows.Add(newRw)
                Exit Sub
            End If
        End If

        ' Creates the department on first use, so every document gets a real DepartmentID.
        deptID = GetDeptID(dept, con)

        queryString = "INSERT INTO Documents ([DocNumber], [DepartmentID], [RecordDateTime], [DocumentDate], [Notes], " & _
                      "[ReturnTo], [ReturnAdd1], [ReturnAdd2], [ReturnCity], [ReturnState], [ReturnZip], [DateReturned], " & _
                      "[ValidatedDate], [FileNumber], [Consideration], [UCCDesc], [CreateDateTime], [CreatorID], [LastModID], [Pages]) VALUES ('" & _
                      SQLSafe(docNumber) & "', " & _
                      deptID & ", '" & _
                      SQLSafe(recordDate) & "', " & _
                      docDate & ", '" & _
                      SQLSafe(reader.GetAttribute("Notes") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnTo") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnAddress1") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnAddress2") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnCity") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnState") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("ReturnZip") & "") & "', " & _
                      returnDate & ", " & _
                      validatedDate & ", '" & _
                      SQLSafe(reader.GetAttribute("FileNumber") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("Consideration") & "") & "', '" & _
                      SQLSafe(reader.GetAttribute("Description") & "") & "', '" & _
                      Now.ToShortDateString & " " & Now.ToLongTimeString & "', " & _
                      iUserID & ", " & iUserID & ", " & SQLSafe(pages) & ")"

        ' RecordDateTime takes the attribute text as given, without parsing. The Description
        ' attribute fills UCCDesc, and the creator and last modifier are both iUserID.
        cmd.CommandText = queryString
        cmd.ExecuteNonQuery()

        ' Every imported document is listed, including documents that replaced an older one.
        newRw = dtImported.NewRow
        newRw.Item("DocNumber") = docNumber & String.Empty
        newRw.Item("RecordDateTime") = recordDate & String.Empty
        newRw.Item("Instrument") = instrument & String.Empty
        newRw.Item("Comment") = String.Empty
        dtImported.Rows.Add(newRw)

        queryString = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(docNumber) & "'"
        cmd.CommandText = queryString
        ' Reads back the generated key by document number. When several rows share the number,
        ' ExecuteScalar takes the first. Every child insert below uses this value.
        docID = Val(cmd.ExecuteScalar & "")


        'Log to EventLog
        queryString = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation]) " & _
                      "VALUES ('Document Created', " & iUserID & ", '" & _
                      Now.ToLongTimeString & " " & Now.ToShortDateString & _
                      "', 'Document " & SQLSafe(docNumber) & " was created via import.', " & _
                      2 & ", " & docID & ", '" & SQLSafe(GetMachineName()) & "')"

        ' Event time is written as time then date. ItemType 2 and the DocID identify the document,
        ' and the workstation comes from GetMachineName.
        cmd.CommandText = queryString
        cmd.ExecuteNonQuery()

        'LINK DOCUMENT TO INSTRUMENT
        instID = GetInstrumentID(instrument, deptID, con)

        ' GetInstrumentID creates the instrument and its department link if needed. The link made
        ' here is the one flagged IsPrimary.
        queryString = "INSERT INTO DocInstruments (DocID, InstrumentID, Book, Page, IsPrimary) VALUES (" & _
                      docID & ", " & instID & ", '" & SQLSafe(book) & "', '" & SQLSafe(page) & "', 1)"

        cmd.CommandText = queryString
        cmd.ExecuteNonQuery()

        'PARTIES
        For Each node In reader.GetElementsByTagName("Party")
            partyName = node.GetAttribute("Name")
            ' Val followed by CStr always produces numeric text, so a missing Type becomes "0" and
            ' the SQL stays valid.
            partyType = CStr(Val(node.GetAttribute("Type")))
            sort = Val(node.GetAttribute("Sort"))

            queryString = "INSERT INTO Parties ([DocID], [PartyName], [PartyType], [SortOrder]) VALUES (" & _
                      docID & ", '" & _
                      SQLSafe(partyName) & "', " & _
                      partyType & ", " & _
                      sort & ")"


            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()

            ' An address row is written only when at least one of the five address fields is
            ' present. The party's key is found by DocID, type and sort. Two parties sharing type
            ' and sort would resolve to the first of them.
            If Not (node.GetAttribute("Address1") & node.GetAttribute("Address2") & node.GetAttribute("City") & node.GetAttribute("State") & node.GetAttribute("Zip")) = "" Then
                queryString = "SELECT PartyID FROM Parties WHERE DocID = " & docID & " AND PartyType = " & partyType & " AND SortOrder = " & sort
                cmd.CommandText = queryString
                partyID = Val(cmd.ExecuteScalar & "")

                queryString = "INSERT INTO PartyAddresses ([PartyID], [Address1], [Address2], [City], [State], [Zip]) VALUES (" & _
                          partyID & ", '" & _
                          SQLSafe(node.GetAttribute("Address1") & "") & "', '" & _
                          SQLSafe(node.GetAttribute("Address2") & "") & "', '" & _
                          SQLSafe(node.GetAttribute("City") & "") & "', '" & _
                          SQLSafe(node.GetAttribute("State") & "") & "', '" & _
                          SQLSafe(node.GetAttribute("Zip") & "") & "')"

                cmd.CommandText = queryString
                cmd.ExecuteNonQuery()
            End If

        Next

        'LEGAL
        sort = 0
        ' Legal sort numbers run 1, 2, 3 in document order and ignore any sort attribute.
        For Each node In reader.GetElementsByTagName("Legal")
            sort += 1
            ' The city is created on first use. No city means CityID 0, which also scopes the
            ' subdivision lookup.
            If Not node.GetAttribute("City") = "" Then
                cityID = GetCityID(node.GetAttribute("City"), con)
            Else
                cityID = 0
            End If

            ' Subdivisions are keyed by name and city together, so the same name under two cities
            ' yields two rows.
            If Not node.GetAttribute("Subdivision") = "" Then
                subdivID = GetSubdivisionID(node.GetAttribute("Subdivision"), cityID, con)
            Else
                subdivID = 0
            End If

            queryString = "INSERT INTO Legals ([DocID], [CityID], [SubdivisionID], [Block], [Lot], [Twp], [Rge], [Sec], " & _
                          "[Legal], [LegalCompare], [Notes], [Custom1], [Custom2], [Custom3], [Sort], [AbstractNumber], [SurveyName]) VALUES (" & _
                          docID & ", " & _
                          cityID & ", " & _
                          subdivID & ", '" & _
                          SQLSafe(node.GetAttribute("Block")) & "', '" & _
                          SQLSafe(node.GetAttribute("Lot")) & "', '" & _
                          SQLSafe(node.GetAttribute("Township")) & "', '" & _
                          SQLSafe(node.GetAttribute("Range")) & "', '" & _
                          SQLSafe(node.GetAttribute("Section")) & "', '" & _
                          SQLSafe(node.GetAttribute("Description")) & "', " & _
                          Val(node.GetAttribute("LegalMatrix")) & ", '" & _
                          SQLSafe(node.GetAttribute("Notes")) & "', '" & _
                          SQLSafe(node.GetAttribute("Custom1")) & "', '" & _
                          SQLSafe(node.GetAttribute("Custom2")) & "', '" & _
                          SQLSafe(node.GetAttribute("Custom3")) & "', " & _
                          sort & ", '" & _
                          SQLSafe(node.GetAttribute("AbstractNumber")) & "', '" & _
                          SQLSafe(node.GetAttribute("SurveyName")) & "')"

            ' Description fills Legal, and LegalMatrix is read with Val into LegalCompare, so
            ' missing or non-numeric values become 0.
            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        Next

        'RELATED DOCS
        For Each node In reader.GetElementsByTagName("RelatedDocument")

            ' docNumber is reused for each related number. No code after this loop reads the
            ' document's own number; any added code that needs it must read it before this loop.
            docNumber = node.GetAttribute("Number") & ""

            If Not docNumber = "" Then
                ' Only a lookup, nothing is created. A related document that has not been imported
                ' yet keeps RelatedDocID 0.
                relID = GetRelatedID(docNumber, con)
            Else
                relID = 0
            End If

            queryString = "INSERT INTO RelatedDocs ([DocID], [RelatedDocID], [RelatedDocNumber], [RelatedBook], " & _
                          "[RelatedPage], [PartialRelease], [FullRelease], [Released]) VALUES (" & _
                          docID & ", " & _
                          relID & ", '" & _
                          SQLSafe(node.GetAttribute("Number")) & "', '" & _
                          SQLSafe(node.GetAttribute("Book")) & "', '" & _
                          SQLSafe(node.GetAttribute("Page")) & "', " & _
                          IIf(node.GetAttribute("PartialRelease") = "True", 1, 0) & ", " & _
                          "" & IIf(node.GetAttribute("FullRelease") = "True", 1, 0) & ", " & _
                          "" & IIf(node.GetAttribute("FullRelease") = "True", 1, 0) & ")"

            ' Only the exact text "True" sets a flag. Released copies the FullRelease value.
            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        Next

        ' On overwrite, rows in other documents that pointed at the old key are moved to the new
        ' one. The deleted document's own RelatedDocs rows were removed by DeleteIfExists.
        If deletedDocID > 0 Then
            queryString = "UPDATE RelatedDocs SET RelatedDocID = " & docID & " WHERE RelatedDocID = " & deletedDocID
            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        End If

        ' ASSESSOR NUMBERS
        For Each node In reader.GetElementsByTagName("Assessor")
            ' partyName is reused here to hold each assessor number.
            partyName = node.GetAttribute("Number")

            queryString = "INSERT INTO AssessorNumbers ([DocID], [AssessorNumber]) VALUES (" & _
                          docID & ", '" & _
                          SQLSafe(partyName) & "')"


            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()

        Next

        'COLLATERAL
        For Each node In reader.GetElementsByTagName("Collateral")
            ' Year is stored as text, just as it appears in the attribute.
            queryString = "INSERT INTO Collateral ([DocID], [Year], [Make], [VIN], [Notes]) VALUES (" & _
                          docID & ", '" & _
                          SQLSafe(node.GetAttribute("Year")) & "', '" & _
                          SQLSafe(node.GetAttribute("Make")) & "', '" & _
                          SQLSafe(node.GetAttribute("VIN")) & "', '" & _
                          SQLSafe(node.GetAttribute("Notes")) & "')"


            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        Next


        'CUSTOM FIELDS

        If reader.GetElementsByTagName("CustomFields").Count = 1 Then
            ' Item finds only a direct child of the root, while the count above includes nested
            ' elements. The single CustomFields element is therefore expected directly under the
            ' root.
            node = reader.Item("CustomFields")
            ' Sets the field group on the instrument, not on the document, so it applies to every
            ' document of that instrument. A group name with no match makes the subquery yield
            ' NULL.
            queryString = "UPDATE Instruments SET FieldGroupID = (" & _
                        "SELECT FieldGroupID " & _
                        "FROM CustomFieldGroups " & _
                        "WHERE GroupName = '" & SQLSafe(node.GetAttribute("GroupName")) & "') " & _
                        "WHERE InstrumentID = " & instID
            cmd.CommandText = queryString
            ' Debug.WriteLine only emits output in debug builds.
            Debug.WriteLine(queryString)
            cmd.ExecuteNonQuery()

            ' docTypeID is reused here as the FieldID.
            For Each node In reader.Item("CustomFields").GetElementsByTagName("Field")
                queryString = "SELECT FieldID FROM CustomFields WHERE FieldName = '" & SQLSafe(node.GetAttribute("Name")) & "'"
                cmd.CommandText = queryString
                docTypeID = Val(cmd.ExecuteScalar & "")

                ' Fields whose name is not in CustomFields are skipped without any log entry.
                If docTypeID > 0 Then
                    queryString = "INSERT INTO CustomFieldValues ([FieldID], [DocID], [FieldValue]) VALUES (" & _
                                  docTypeID & ", " & _
                                  docID & ", '" & _
                                  SQLSafe(node.GetAttribute("Value")) & "')"


                    cmd.CommandText = queryString
                    cmd.ExecuteNonQuery()
                End If

            Next
        End If

        'CLASSES
        For Each node In reader.GetElementsByTagName("Class")
            ' Creates the class on first use. bookTypeID is reused here to hold the ClassID.
            bookTypeID = GetClassID(node.GetAttribute("Name"), con)
            queryString = "INSERT INTO DocClasses ([DocID], [ClassID]) VALUES (" & _
                          docID & ", " & _
                          bookTypeID & ")"
            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        Next

        'IMAGES
        For Each node In reader.GetElementsByTagName("Image")
            ' A missing Page attribute gives page number 0.
            imageFile = node.GetAttribute("Filename")
            pageNumber = Val(node.GetAttribute("Page"))

            ' The source must exist, and its full path must stay inside sourceDir. A name such as
            ' "..\x.tif" that resolves outside the folder is ignored.
            If System.IO.File.Exists(sourceDir & "\" & imageFile) AndAlso IsInsideFolder(sourceDir, sourceDir & "\" & imageFile) Then
                ' Both the image flag and a destination inside dstDir are required. When either
                ' fails, the image is neither copied nor recorded.
                If mImportImages AndAlso IsInsideFolder(dstDir, dstDir & "\" & filename & "\" & imageFile) Then
                    If Not System.IO.Directory.Exists(dstDir & "\" & filename) Then
                        System.IO.Directory.CreateDirectory(dstDir & "\" & filename)
                    End If

                    ' Counted before the copy, because the copy below replaces the existing file.
                    If IO.File.Exists(dstDir & "\" & filename & "\" & imageFile) Then
                        iImageOverwritten += 1
                    End If

                    ' The final True allows the copy to replace a file already at the destination.
                    System.IO.File.Copy(sourceDir & "\" & imageFile, dstDir & "\" & filename & "\" & imageFile, True)
                    iImageCount += 1

                    'Set attributes in case a file has been copied before during testing
                    System.IO.File.SetAttributes(dstDir & "\" & filename & "\" & imageFile, IO.FileAttributes.Normal)


                    queryString = "INSERT INTO Images ([DocID], [RelativePath], [Filename], [PageNumber]) VALUES (" & _
                                  docID & ", '" & _
                                  SQLSafe(filename) & "', '" & _
                                  SQLSafe(imageFile) & "', " & _
                                 pageNumber & ")"

                    ' RelativePath holds the subfolder under dstDir, and Filename holds the name
                    ' alone, so the full path is rebuilt from the two.
                    cmd.CommandText = queryString
                    cmd.ExecuteNonQuery()

                End If
            End If
        Next

        ' When images were not imported, DeleteIfExists kept the old Images rows. Here they are
        ' moved to the new DocID so the document keeps its pages.
        If Not mImportImages AndAlso deletedDocID > 0 Then
            queryString = "UPDATE Images SET DocID = " & docID & " WHERE DocID = " & deletedDocID
            cmd.CommandText = queryString
            cmd.ExecuteNonQuery()
        End If

        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and checks that the candidate starts with the base folder
    ''' plus a separator, ignoring case. For example, "C:\Img\..\Other\a.tif" resolves to
    ''' "C:\Other\a.tif" and fails. Any path that GetFullPath rejects gives False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal candidate As String) As Boolean
        Try
            ' The appended separator stops a sibling such as "C:\Img2\a.tif" from passing as
            ' inside "C:\Img".
            Dim root As String = IO.Path.GetFullPath(baseDir).TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
            Dim full As String = IO.Path.GetFullPath(candidate)
            Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds a book type by name or inserts it, using one T-SQL batch that ends with the SELECT
    ''' supplying the ID. It returns 0 when nothing comes back.
    ''' </summary>
    Private Function GetBookTypeID(ByVal TypeName As String, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim btID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT BookTypeID FROM BookTypes WHERE TypeName = '" & _
                      SQLSafe(TypeName) & "') INSERT INTO BookTypes (TypeName) VALUES ('" & _
                      SQLSafe(TypeName) & "'); SELECT BookTypeID FROM BookTypes WHERE TypeName = '" & _
                      SQLSafe(TypeName) & "';"
        cmd.CommandText = queryString

        btID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return btID
    End Function

    ''' <summary>
    ''' Finds or creates the instrument by name alone, with fixed display flags. It then makes sure
    ''' the department is linked to that instrument, so repeated calls add no duplicate link.
    ''' </summary>
    Private Function GetInstrumentID(ByVal Name As String, ByVal DeptID As Integer, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim instID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT InstrumentID FROM Instruments WHERE Name = '" & _
                      SQLSafe(Name) & "') INSERT INTO Instruments (Name, IsDocumentType, Active, CanRelease, " & _
                      "Restricted, ShowMainTab, ShowFeeTab, ShowRelatingTab, ShowLegalsTab, ShowExtendedTab, ShowAssessorTab, ShowCollateralTab, LienSearch) VALUES ('" & _
                      SQLSafe(Name) & "', " & 1 & ", " & 1 & ", " & 0 & ", " & 0 & ", " & 1 & ", " & 1 & _
                      ", " & 1 & ", " & 1 & ", " & 1 & ", " & 1 & ", " & 1 & ", " & 0 & "); SELECT InstrumentID FROM Instruments WHERE Name = '" & _
                      SQLSafe(Name) & "';"
        cmd.CommandText = queryString

        instID = Val(cmd.ExecuteScalar & "")

        ' Runs with the ID just found, so an existing instrument used by a new department still
        ' gets its DeptInstruments row.
        queryString = "IF NOT EXISTS (SELECT DeptInstrumentID FROM DeptInstruments WHERE DeptID = " & DeptID & " AND InstrumentID = " & instID & _
                      ") INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (" & _
                       DeptID & ", " & instID & ");"
        cmd.CommandText = queryString
        cmd.ExecuteNonQuery()

        cmd.Dispose()
        Return instID
    End Function

    ''' <summary>
    ''' Finds or creates the department by exact name. New departments are active, and the second
    ''' flag is set to 0.
    ''' </summary>
    Private Function GetDeptID(ByVal DeptName As String, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim deptID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT DeptID FROM Departments WHERE DeptName = '" & _
                      SQLSafe(DeptName) & "') INSERT INTO Departments (DeptName, Active, ExportToDALDADEX) VALUES ('" & _
                      SQLSafe(DeptName) & "', 1, 0); SELECT DeptID FROM Departments WHERE DeptName = '" & _
                      SQLSafe(DeptName) & "';"
        cmd.CommandText = queryString

        deptID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return deptID
    End Function

    ''' <summary>
    ''' Finds or creates the city by exact name in one batch.
    ''' </summary>
    Private Function GetCityID(ByVal Name As String, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim cityID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT CityID FROM Cities WHERE CityName = '" & _
                      SQLSafe(Name) & "') INSERT INTO Cities (CityName) VALUES ('" & _
                      SQLSafe(Name) & "'); SELECT CityID FROM Cities WHERE CityName = '" & _
                      SQLSafe(Name) & "';"
        cmd.CommandText = queryString

        cityID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return cityID
    End Function

    ''' <summary>
    ''' Finds or creates the subdivision for the given name and CityID pair. A CityID of 0 forms its
    ''' own group for legals without a city.
    ''' </summary>
    Private Function GetSubdivisionID(ByVal Name As String, ByVal CityID As Integer, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim subdivID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT SubdivisionID FROM Subdivisions WHERE SubdivisionName = '" & _
                      SQLSafe(Name) & "' AND CityID = " & CityID & ") INSERT INTO Subdivisions (CityID, SubdivisionName) VALUES (" & _
                      CityID & ", '" & SQLSafe(Name) & "'); SELECT SubdivisionID FROM Subdivisions WHERE SubdivisionName = '" & _
                      SQLSafe(Name) & "' AND CityID = " & CityID & ";"
        cmd.CommandText = queryString

        subdivID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return subdivID
    End Function

    ''' <summary>
    ''' Only looks a document up by number and never creates one. It returns 0 when the number is
    ''' absent.
    ''' </summary>
    Private Function GetRelatedID(ByVal DocNumber As String, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim orID As Integer
        Dim queryString As String

        cmd.Connection = con
        queryString = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(DocNumber) & "'"
        cmd.CommandText = queryString

        orID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return orID
    End Function

    ''' <summary>
    ''' Finds or creates the class by exact name in one batch.
    ''' </summary>
    Private Function GetClassID(ByVal Name As String, ByVal con As OleDb.OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim classID As Integer
        Dim queryString As String

        cmd.Connection = con

        queryString = "IF NOT EXISTS (SELECT ClassID FROM Classes WHERE ClassName = '" & _
                      SQLSafe(Name) & "') INSERT INTO Classes (ClassName) VALUES ('" & _
                      SQLSafe(Name) & "'); SELECT ClassID FROM Classes WHERE ClassName = '" & _
                      SQLSafe(Name) & "';"
        cmd.CommandText = queryString

        classID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        Return classID
    End Function

    ''' <summary>
    ''' Returns the remote client's name when the process runs in a Remote Desktop session,
    ''' otherwise the local computer name.
    ''' </summary>
    Public Function GetMachineName() As String
        Dim name As String

        Try
            ' A missing variable returns Nothing, which VB compares equal to "". The value
            ' "Console" marks a local session, and both cases fall through to MachineName.
            name = Environment.GetEnvironmentVariable("CLIENTNAME")
            If name = "Console" Then
                name = ""
            End If
        Catch ex As Exception
            name = ""
        End Try

        If name = "" Then
            name = System.Environment.MachineName
        End If

        GetMachineName = name
    End Function

    ''' <summary>
    ''' Removes the Documents row and its child rows for one document number. Nothing happens when
    ''' the number is absent. Images rows are removed only when images will be imported again;
    ''' otherwise ImportFile moves them to the new document.
    ''' </summary>
    Public Sub DeleteIfExists(ByVal DocNumber As String, ByVal con As OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand
        Dim docID As Integer

        cmd.Connection = con
        cmd.CommandText = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(DocNumber & "") & "'"

        docID = Val(cmd.ExecuteScalar & "")

        If docID > 0 Then

            cmd.CommandText = "DELETE FROM Documents WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            ' Only the database rows are removed here. The image files on disk stay, and a
            ' re-import copies over them.
            If mImportImages Then
                cmd.CommandText = "DELETE FROM Images WHERE DocID = " & docID
                cmd.ExecuteNonQuery()
            End If

            cmd.CommandText = "DELETE FROM Legals WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM Parties WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM AssessorNumbers WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            ' Removes only the references this document made. References from other documents to
            ' it are moved to the new key in ImportFile.
            cmd.CommandText = "DELETE FROM RelatedDocs WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM Collateral WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM DocClasses WHERE DocID = " & docID
            cmd.ExecuteNonQuery()

        End If

        cmd.Dispose()

    End Sub

    Private Sub CreateThumbnail(ByVal src As String, ByVal dest As String)
    End Sub
    ''' <summary>
    ''' Builds the Schema.ini section for one file: pipe-delimited, no text qualifier, no header
    ''' row, and 82 text columns in fixed order. The column names are the ones the SELECT statements
    ''' in TitleSearchImport use, and the order must match the file's field order.
    ''' </summary>
    Public Function TitleSearchSchema(ByVal fileName As String) As String
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("[" & fileName & "]")
        ' TextDelimiter=None means quote marks are kept as data. ColNameHeader=False means the
        ' first line is read as a data row.
        sb.AppendLine("Format=Delimited(|)")
        sb.AppendLine("TextDelimiter=None")
        sb.AppendLine("ColNameHeader=False")
        sb.AppendLine("Col1=RecordID Text")
        sb.AppendLine("Col2=DocNumber Text")
        sb.AppendLine("Col3=BookType Text")
        sb.AppendLine("Col4=BookNumber Text")
        sb.AppendLine("Col5=PageNumber Text")
        sb.AppendLine("Col6=RecDate Text")
        sb.AppendLine("Col7=RecTime Text")
        sb.AppendLine("Col8=DocDate Text")
        sb.AppendLine("Col9=InstType Text")
        sb.AppendLine("Col10=Consideration Text")
        sb.AppendLine("Col11=Comments Text")
        sb.AppendLine("Col12=MarketSource Text")
        sb.AppendLine("Col13=CompanyName Text")
        sb.AppendLine("Col14=CaseNumber Text")
        sb.AppendLine("Col15=UCCNumber Text")
        sb.AppendLine("Col16=MicroFilmNumber Text")
        sb.AppendLine("Col17=LoanNumber Text")
        sb.AppendLine("Col18=Grantor Text")
        sb.AppendLine("Col19=Grantee Text")
        sb.AppendLine("Col20=ArbitraryNumber Text")
        sb.AppendLine("Col21=Unit Text")
        sb.AppendLine("Col22=Lot Text")
        sb.AppendLine("Col23=Block Text")
        sb.AppendLine("Col24=Addition Text")
        sb.AppendLine("Col25=Subdivision Text")
        sb.AppendLine("Col26=PlatType Text")
        sb.AppendLine("Col27=PlatBookNumber Text")
        sb.AppendLine("Col28=PlatPageNumber Text")
        sb.AppendLine("Col29=LandComment Text")
        sb.AppendLine("Col30=Quarters Text")
        sb.AppendLine("Col31=Section Text")
        sb.AppendLine("Col32=Township Text")
        sb.AppendLine("Col33=Range Text")
        sb.AppendLine("Col34=AbsractNumber Text")
        sb.AppendLine("Col35=AbstractName Text")
        sb.AppendLine("Col36=ParcelNumber Text")
        sb.AppendLine("Col37=PropertyIDNumber Text")
        sb.AppendLine("Col38=PrevParcelNumber Text")
        sb.AppendLine("Col39=PrevArbitraryNumber Text")
        sb.AppendLine("Col40=RelatedDocNumber Text")
        sb.AppendLine("Col41=RelatedBookType Text")
        sb.AppendLine("Col42=RelatedBookNumber Text")
        sb.AppendLine("Col43=RelatedPageNumber Text")
        sb.AppendLine("Col44=RelatedInstType Text")
        sb.AppendLine("Col45=ImageNumber Text")
        sb.AppendLine("Col46=ImagePath Text")
        sb.AppendLine("Col47=ImageName Text")
        sb.AppendLine("Col48=PropertyStreetNumber Text")
        sb.AppendLine("Col49=PropertyStreetDirection Text")
        sb.AppendLine("Col50=PropertyStreetName Text")
        sb.AppendLine("Col51=PropertyStreetType Text")
        sb.AppendLine("Col52=PropertyUnitType Text")
        sb.AppendLine("Col53=PropertyUnitNumber Text")
        sb.AppendLine("Col54=PropertyCity Text")
        sb.AppendLine("Col55=PropertyState Text")
        sb.AppendLine("Col56=PropertyZip Text")
        sb.AppendLine("Col57=ReturnStreetNumber Text")
        sb.AppendLine("Col58=ReturnStreetDirection Text")
        sb.AppendLine("Col59=ReturnStreetName Text")
        sb.AppendLine("Col60=ReturnStreetType Text")
        sb.AppendLine("Col61=ReturnUnitType Text")
        sb.AppendLine("Col62=ReturnUnitNumber Text")
        sb.AppendLine("Col63=ReturnAddressCity Text")
        sb.AppendLine("Col64=ReturnAddressState Text")
        sb.AppendLine("Col65=ReturnAddressZip Text")
        sb.AppendLine("Col66=UserField1 Text")
        sb.AppendLine("Col67=UserField2 Text")
        sb.AppendLine("Col68=UserField3 Text")
        sb.AppendLine("Col69=UserField4 Text")
        sb.AppendLine("Col70=UserField5 Text")
        sb.AppendLine("Col71=UserField6 Text")
        sb.AppendLine("Col72=UserField7 Text")
        sb.AppendLine("Col73=UserField8 Text")
        sb.AppendLine("Col74=Userfield9 Text")
        sb.AppendLine("Col75=UserField10 Text")
        sb.AppendLine("Col76=UserField11 Text")
        sb.AppendLine("Col77=UserField12 Text")
        sb.AppendLine("Col78=UserField13 Text")
        sb.AppendLine("Col79=UserField14 Text")
        sb.AppendLine("Col80=UserField15 Text")
        sb.AppendLine("Col81=UserField16 Text")
        sb.AppendLine("Col82=UserField17 Text")
        Return sb.ToString

    End Function

    ''' <summary>
    ''' Writes go to the buffered writer and reach the file on Flush or Close. Once the stream is
    ''' closed, CanWrite is False, and the message goes only to debug output.
    ''' </summary>
    Public Sub WriteLogEntry(ByVal msg As String)
        If mLogFile.CanWrite Then

            mLogWriter.WriteLine(msg)
        Else

            Debug.WriteLine("Can't write to log")
        End If
    End Sub


    ''' <summary>
    ''' Matches the number exactly. When there is no row, ExecuteScalar's Nothing becomes "" and
    ''' then 0 through Val.
    ''' </summary>
    Public Function GetDocID(ByVal con As OleDbConnection, ByVal DocNum As String) As Integer
        Dim objCmd As New OleDbCommand
        Dim sql As String
        Dim DocID As Integer
        objCmd.Connection = con
        sql = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(DocNum & "") & "'"
        objCmd.CommandText = sql

        DocID = Val(objCmd.ExecuteScalar & "")
        objCmd.Dispose()

        Return DocID
    End Function

    ''' <summary>
    ''' Lookup only. Unknown names return 0, and TitleSearchImport uses that to trigger the
    ''' UNRECOGNIZED handling.
    ''' </summary>
    Public Function GetInstID(ByVal con As OleDbConnection, ByVal Inst As String) As Integer
        Dim objCmd As New OleDbCommand
        Dim sql As String
        Dim Instid As Integer
        objCmd.Connection = con
        sql = "SELECT InstrumentID FROM Instruments WHERE [Name] = '" & SQLSafe(Inst) & "'"
        objCmd.CommandText = sql

        InstID = Val(objCmd.ExecuteScalar & "")
        objCmd.Dispose()

        Return InstID
    End Function

    ''' <summary>
    ''' Expects digits in month-day-year order and splits them from the right: four digits for the
    ''' year, two for the day, and the rest for the month. "03152001" gives "03/15/2001" and
    ''' "3152001" gives "3/15/2001".
    ''' </summary>
    Public Function FormatDateString(ByVal str As String) As String
        FormatDateString = str		'by default return the original string

        'EXPECTED STRING FORMAT = MMDDYYYY

        If str.Length < 6 Then Exit Function
        ' Strings shorter than six characters, including "", are returned unchanged. A six-digit
        ' string leaves an empty month, so "152001" gives "/15/2001", which IsDate then rejects
        ' for record dates.
        Dim sYY As String = Right(str, 4)
        str = str.Substring(0, str.Length - 4)
        Dim sDD As String = Right(str, 2)
        str = str.Substring(0, str.Length - 2)
        Dim sMM As String = str

        FormatDateString = sMM & "/" & sDD & "/" & sYY

    End Function

    ''' <summary>
    ''' Turns three or four digits into a clock string. The last two digits are the minutes, and the
    ''' rest is the hour.
    ''' </summary>
    Public Function FormatTimeString(ByVal s As String) As String

        ' Any other length, including the empty string, means midnight.
        If s.Length = 4 Or s.Length = 3 Then
            Dim sSS As String = Right(s, 2)
            Dim sHH As String = s.Substring(0, s.Length - sSS.Length)
            Dim strAP As String

            ' Hours 8 through 11 are read as morning and 12 or 1 through 5 as afternoon. Other
            ' hours get no suffix, so "1415" gives "14:15:00" and "630" gives "6:30:00".
            If Val(sHH) = 8 Or Val(sHH) = 9 Or Val(sHH) = 10 Or Val(sHH) = 11 Then
                strAP = "A"
            ElseIf Val(sHH) = 12 Or Val(sHH) = 1 Or Val(sHH) = 2 Or Val(sHH) = 3 Or Val(sHH) = 4 Or Val(sHH) = 5 Then
                strAP = "P"
            End If

            ' For example, "830" gives "8:30:00 AM" and "1200" gives "12:00:00 PM".
            FormatTimeString = sHH & ":" & sSS & ":00" & IIf(strAP = "", "", " " & strAP & "M")
        Else
            FormatTimeString = "12:00:00 AM"
        End If

    End Function

    ''' <summary>
    ''' Matches the name in any city and returns the first match. It returns 0 when the name is
    ''' absent.
    ''' </summary>
    Public Function GetSubdivID(ByVal con As OleDbConnection, ByVal Subdiv As String) As Integer
        Dim objCmd As New OleDbCommand
        Dim sql As String
        Dim DocID As Integer
        objCmd.Connection = con
        sql = "SELECT SubdivisionID FROM Subdivisions WHERE SubdivisionName = '" & SQLSafe(Subdiv) & "'"
        objCmd.CommandText = sql

        DocID = Val(objCmd.ExecuteScalar & "")
        objCmd.Dispose()

        Return DocID
    End Function


    ''' <summary>
    ''' Joins each document to its instrument links and returns the number of the first document
    ''' whose book and page both match exactly. It returns "" when there is none.
    ''' </summary>
    Public Function GetDocNumFromBookPage(ByVal con As OleDbConnection, ByVal Book As String, ByVal Page As String) As String
        Dim objCmd As New OleDbCommand
        Dim sql As String
        Dim strdocNum As String
        objCmd.Connection = con
        sql = "SELECT DocNumber FROM Documents INNER JOIN DocInstruments On Documents.DocID = DocInstruments.DocID WHERE DocInstruments.Book = '" & SQLSafe(Book & "") & "' AND DocInstruments.Page = '" & SQLSafe(Page & "") & "'"
        objCmd.CommandText = sql

        strdocNum = objCmd.ExecuteScalar & ""
        objCmd.Dispose()

        Return strdocNum
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal, for example
    ''' "O'Neil" becomes "O''Neil". Calling Replace on Nothing throws, which is why callers append
    ''' "" to values that may be Nothing.
    ''' </summary>
    Public Function SQLSafe(ByVal src As String) As String
        Return src.Replace("'", "''")
    End Function
End Class
