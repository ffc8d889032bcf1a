Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Linq

Namespace Global.BrateNo.Utilities

    ''' <summary>
    ''' The DALDADEX plug-in: shows the export form, keeps its settings in the Options table and
    ''' writes each chosen document as one XML file (with its page images) into a folder for the
    ''' county, optionally zipped. ExportedDocs lists what went out, for the report.
    ''' </summary>
    Public Class Exporter

        ''' <summary>
        ''' GetOption and SetOption pass this string unchanged to OleDbConnection, so it must keep
        ''' its Provider keyword.
        ''' </summary>
        Public Property ConnectionString As String
        ''' <summary>The same database without the OLE DB provider keyword, for BrateNoDataDC.</summary>
        Public Property ConnectionStringLinq As String
        Public Property BurnAnnotations As Boolean
        ''' <summary>
        ''' When set, ExportDocument adds a Notes element with the document's notes.
        ''' </summary>
        Public Property IncludeDocNotes As Boolean
        ''' <summary>
        ''' Each DoExport replaces this table with a new one. It holds one row per document actually
        ''' written, so ids with no Documents row are left out.
        ''' </summary>
        Public Property ExportedDocs As DataTable

        ''' <summary>
        ''' This field is set only while ShowExport's dialog is open. DoExport reads the validated
        ''' date, the publish flag and progress from the form when it is present, and otherwise
        ''' falls back to the Options table.
        ''' </summary>
        Private mForm As Global.BrateNo.DALDADEX.frmExport

        Public Sub New()
            Me.New(Global.BrateNo.DALDADEX.My.MySettings.Default.brateno_nortadex_devConnectionString)
        End Sub

        ''' <summary>
        ''' The builder parses the string into keys. Removing Provider keeps the others, so
        ''' Provider, Data Source and Initial Catalog become just Data Source and Initial Catalog.
        ''' Remove on a missing key leaves the string as it is.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
            Dim builder As New Common.DbConnectionStringBuilder
            builder.ConnectionString = connectionString
            builder.Remove("Provider")
            Me.ConnectionStringLinq = builder.ConnectionString
        End Sub

        ''' <summary>
        ''' Opens the export form on this exporter.
        ''' </summary>
        Public Function ShowExport(Optional ByVal owner As IWin32Window = Nothing) As DialogResult
            mForm = New Global.BrateNo.DALDADEX.frmExport
            mForm.Exporter = Me
            ' The Finally block disposes the form and clears mForm even when ShowDialog throws, so
            ' a later DoExport runs without the form.
            Try
                Return mForm.ShowDialog(owner)
            Finally
                mForm.Dispose()
                mForm = Nothing
            End Try
        End Function

        Public Function GetOption(ByVal key As String) As String
            Using cn As New OleDbConnection(ConnectionString)
                cn.Open()
                ' OLE DB binds ? placeholders by position, so the parameter names are ignored and
                ' the order of the Add calls is what matters.
                Using cmd As New OleDbCommand("SELECT OptionValue FROM Options WHERE OptionKey = ?", cn)
                    cmd.Parameters.AddWithValue("@OptionKey", key)
                    ' ExecuteScalar gives Nothing when no row matches and DBNull for a NULL value.
                    ' Concatenating with "" turns both into an empty string.
                    Return CStr(cmd.ExecuteScalar & "")
                End Using
            End Using
        End Function

        Public Sub SetOption(ByVal key As String, ByVal value As Object)
            Using cn As New OleDbConnection(ConnectionString)
                cn.Open()
                Using cmd As New OleDbCommand("UPDATE Options SET OptionValue = ? WHERE OptionKey = ?", cn)
                    cmd.Parameters.AddWithValue("@OptionValue", CStr(value & ""))
                    cmd.Parameters.AddWithValue("@OptionKey", key)
                    ' This is an update-or-insert. The INSERT lists OptionValue before OptionKey,
                    ' so the parameters already added in that order bind correctly without being
                    ' rebuilt.
                    If cmd.ExecuteNonQuery() = 0 Then
                        cmd.CommandText = "INSERT INTO Options (OptionValue, OptionKey) VALUES (?, ?)"
                        cmd.ExecuteNonQuery()
                    End If
                End Using
            End Using
        End Sub

        Public Sub UpdateLastExport(ByVal exportTime As Date)
            ' The time is stored with Date.ToString, so its text format follows the current
            ' culture.
            SetOption("last_daldadex_export", exportTime.ToString)
        End Sub

        ''' <summary>
        ''' Writes every document in docs (DocIDs as strings) to path\DALDADEX_countyid_time, with
        ''' an Export.xml listing them, then zips that folder when zip is set.
        ''' </summary>
        Public Sub DoExport(ByVal docs As Collection, ByVal dc As Global.BrateNo.DALDADEX.BrateNoDataDC, ByVal path As String, ByVal zip As Boolean)
            Dim countyId As String = GetOption("daldadex_countyid")
            Dim resourcePath As String = GetOption("resource_path").TrimEnd("\"c)
            ' The folder name carries a yyyyMMddHHmmss stamp, so exports a second apart get
            ' separate folders. A blank county id gives a name such as DALDADEX__ followed by the
            ' stamp. CreateDirectory on the Images folder also creates the export folder.
            Dim exportFolder As String = IO.Path.Combine(path, "DALDADEX_" & countyId & "_" & Now.ToString("yyyyMMddHHmmss"))
            Dim imageFolder As String = IO.Path.Combine(exportFolder, "Images")
            Directory.CreateDirectory(imageFolder)

            ExportedDocs = New DataTable("ExportedDocs")
            ExportedDocs.Columns.Add("DocID", GetType(Integer))
            ExportedDocs.Columns.Add("DocNumber", GetType(String))

            ' Publish counts as true unless the option is exactly "no", so a missing or blank
            ' option means publish.
            Dim index As New XElement("Export",
                                      New XAttribute("CountyID", countyId),
                                      New XAttribute("ExportDateTime", Now.ToString("s")),
                                      New XAttribute("Validated", If(mForm IsNot Nothing, mForm.ValidatedDatePicker.Text, GetOption("validated"))),
                                      New XAttribute("Publish", If(mForm IsNot Nothing, mForm.chkPublish.Checked, GetOption("daldadex_publish") <> "no")))
            Dim done As Integer = 0
            ' CInt throws on an item that is not numeric, which stops the export with the files
            ' written so far left in place.
            For Each item As String In docs
                Dim docId As Integer = CInt(item)
                Dim docNumber As String = ExportDocument(docId, dc, countyId, resourcePath, exportFolder, imageFolder)
                If docNumber IsNot Nothing Then
                    ExportedDocs.Rows.Add(docId, docNumber)
                    index.Add(New XElement("Document", New XAttribute("Number", docNumber), New XAttribute("File", docNumber & ".xml")))
                End If
                ' The counter counts skipped ids too, so progress reaches 100. With 3 ids it
                ' reports CInt(33.3)=33, CInt(66.7)=67, then 100. An empty collection never enters
                ' the loop, so there is no division by zero.
                done += 1
                If mForm IsNot Nothing Then mForm.UpdateProgress(CInt(done * 100 / docs.Count))
            Next
            ' The index is saved after the loop, so it lists only the documents that were written.
            index.Save(IO.Path.Combine(exportFolder, "Export.xml"))

            If zip Then
                ' The zip is written beside the folder, and the folder is then deleted.
                ' CreateFromDirectory throws if that zip already exists.
                ZipFile.CreateFromDirectory(exportFolder, exportFolder & ".zip")
                Directory.Delete(exportFolder, True)
            End If
        End Sub

        Private Function ExportDocument(ByVal docId As Integer, ByVal dc As Global.BrateNo.DALDADEX.BrateNoDataDC, ByVal countyId As String, ByVal resourcePath As String, ByVal exportFolder As String, ByVal imageFolder As String) As String
            Dim doc = (From d In dc.Documents Where d.DocID = docId).ToList.FirstOrDefault
            ' Nothing tells DoExport to skip this id without adding a row or an index entry.
            If doc Is Nothing Then Return Nothing

            Dim dept = (From d In dc.Departments Where d.DeptID = doc.DepartmentID Select d.DeptName).ToList.FirstOrDefault
            ' Only the first primary instrument found is used. A document with none gives empty
            ' Type, Book and Page attributes.
            Dim instrument = (From di In dc.DocInstruments Join i In dc.Instruments On di.InstrumentID Equals i.InstrumentID
                              Where di.DocID = docId AndAlso di.IsPrimary = True
                              Select i.Name, di.Book, di.Page).ToList.FirstOrDefault
            Dim docNumber As String = doc.DocNumber & ""

            Dim xDoc As New XElement("Document",
                                     New XAttribute("CountyID", countyId),
                                     New XAttribute("Number", docNumber),
                                     New XAttribute("RecordDateTime", If(doc.RecordDateTime.HasValue, doc.RecordDateTime.Value.ToString("s"), "")),
                                     New XAttribute("Department", dept & ""),
                                     New XAttribute("Type", If(instrument Is Nothing, "", instrument.Name & "")),
                                     New XAttribute("Book", If(instrument Is Nothing, "", instrument.Book & "")),
                                     New XAttribute("Page", If(instrument Is Nothing, "", instrument.Page & "")),
                                     New XAttribute("Pages", doc.Pages & ""))
            If IncludeDocNotes Then
                xDoc.Add(New XElement("Notes", doc.Notes & ""))
            End If

            For Each p In (From x In dc.Parties Where x.DocID = docId Order By x.SortOrder).ToList
                xDoc.Add(New XElement("Party", New XAttribute("Type", p.PartyType & ""), New XAttribute("Name", p.PartyName & "")))
            Next
            For Each l In (From x In dc.Legals Where x.DocID = docId).ToList
                xDoc.Add(New XElement("Legal",
                                      New XAttribute("Block", l.Block & ""), New XAttribute("Lot", l.Lot & ""),
                                      New XAttribute("Sec", l.Sec & ""), New XAttribute("Twp", l.Twp & ""),
                                      New XAttribute("Rge", l.Rge & ""), New XAttribute("Legal", l.LegalText & "")))
            Next
            For Each r In (From x In dc.RelatedDocs Where x.DocID = docId).ToList
                xDoc.Add(New XElement("RelatedDocument", New XAttribute("Number", r.RelatedDocNumber & ""),
                                      New XAttribute("Book", r.RelatedBook & ""), New XAttribute("Page", r.RelatedPage & "")))
            Next
            For Each img In (From x In dc.Images Where x.DocID = docId Order By x.PageNumber).ToList
                ' Images are read from resource_path\Images\RelativePath\Filename and renamed as
                ' number_page plus the original extension, so document 2001-15 page 2 from a.tif
                ' becomes 2001-15_2.tif.
                Dim source As String = IO.Path.Combine(resourcePath, "Images", img.RelativePath & "", img.Filename & "")
                Dim target As String = docNumber & "_" & img.PageNumber & IO.Path.GetExtension(img.Filename & "")
                ' An image missing on disk is skipped silently and gets no Image element. An
                ' existing target file is overwritten.
                If File.Exists(source) Then
                    File.Copy(source, IO.Path.Combine(imageFolder, target), True)
                    xDoc.Add(New XElement("Image", New XAttribute("Page", img.PageNumber & ""), New XAttribute("File", "Images\" & target)))
                End If
            Next

            ' The file is named after the document number, so two documents with the same number
            ' write to the same file and the later one wins.
            xDoc.Save(IO.Path.Combine(exportFolder, docNumber & ".xml"))
            Return docNumber
        End Function

    End Class

End Namespace
