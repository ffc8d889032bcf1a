' Builds one XML export file for a single recorded document and can copy that document's image
' files next to it. _ExportDocument loads the document and its related rows through the
' data-access layer and writes them as attributes and child elements of one Document root. It then
' works out the destination folder, copies qualifying images from the resource store, and saves
' the XML under the document number. The flags in ExportDocumentArgs decide which sections are
' written and which images are copied, while the instance counters _exportBook and _exportPage
' outlive each call, so placeholder numbering carries on from one export to the next.
Imports System.Data.SqlClient
Imports System.IO
Imports Atalasoft.Imaging
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.POCO
Imports Ionic.Zip
Imports NameParser.CSharp
Imports System.Windows.Forms

Partial Public Class MelriBexcessor

#Region "Export Document Methods"

    ''' <summary>
    ''' Returns a results object whose WasSuccessful is set to True only after the XML is saved. The
    ''' optional dataContext goes to the first lookup exactly as passed; when it is Nothing it is
    ''' then replaced by one new context that every later DAL call shares.
    ''' </summary>
    Private Function _ExportDocument(args As ExportDocumentArgs, Optional dataContext As BrateNoDataContext = Nothing) As ExportDocumentResults
        Dim results As New ExportDocumentResults

        Dim xMain As System.Xml.XmlElement
        Dim xItem As System.Xml.XmlElement
        Dim xExtItem As System.Xml.XmlElement
        Dim fileLocation As String
        Dim document As ExportDocument = _documentDal.Value.GetExportDocument(args.DocumentId, dataContext)
        If Not document Is Nothing Then
            Dim xDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument

            Dim book As String
            Dim page As String
            Dim PgStr As String

            ' Each list-based DAL call below receives this one-item list, so every such query
            ' returns rows for this document only.
            Dim idList As List(Of Integer) = New List(Of Integer)
            ' One iDocExportDal built on the processor's connection string serves most of the
            ' sub-queries below, including the image lookup.
            Dim dal As New iDocExportDal(_connectionString)
            book = document.Book
            page = document.Page
            idList.Add(args.DocumentId)
            If dataContext Is Nothing Then
                dataContext = New BrateNoDataContext
            End If
            'Create the initial document in memory to act as the access to the XML output.
            xDoc.InsertBefore(xDoc.CreateXmlDeclaration("1.0", "utf-8", "yes"), xDoc.DocumentElement)

            'Insert the initial Book element.  This will include the details down through the classes portion because collateral needs to be handled
            xMain = xDoc.CreateElement("Document")
            xDoc.AppendChild(xMain)
            ' Blank book or page values are replaced by numbered placeholders from the instance
            ' counters, which are incremented before use. Example: book blank, page "345" and
            ' _exportBook at 0 give book "No Book(1)" and document number "No Book(1)-345".
            If args.UseBookAndPageForDocumentNumber Then
                If String.IsNullOrWhiteSpace(book) Then
                    _exportBook += 1
                    book = String.Format("No Book({0})", _exportBook.ToString())
                End If
                If String.IsNullOrWhiteSpace(page) Then
                    _exportPage += 1
                    page = String.Format("No Book({0})", _exportPage.ToString())
                End If
                document.DocumentNumber = String.Format("{0}-{1}", book, page)
                ' Restores the stored values so the placeholders change only DocumentNumber, which
                ' later names the XML file and any renamed images; the folder choice below still
                ' sees the original, possibly blank, book.
                book = document.Book
                page = document.Page
            End If
            ' Every value in this block passes through CleanInvalidXmlChars, and nullable values
            ' are written as an empty string when they have no value.
            xMain.SetAttribute("Number", XmlHelpers.CleanInvalidXmlChars(document.DocumentNumber))
            xMain.SetAttribute("RecordDateTime", If(document.RecordDateTime.HasValue, XmlHelpers.CleanInvalidXmlChars(document.RecordDateTime.Value.ToString()), String.Empty))
            xMain.SetAttribute("Type", XmlHelpers.CleanInvalidXmlChars(document.Instrument))
            xMain.SetAttribute("Pages", If(document.Pages.HasValue, XmlHelpers.CleanInvalidXmlChars(document.Pages.Value.ToString()), String.Empty))
            xMain.SetAttribute("Department", XmlHelpers.CleanInvalidXmlChars(document.DepartmentName))
            xMain.SetAttribute("ReleasedBy", XmlHelpers.CleanInvalidXmlChars(document.ReleasedBy))
            ' Extended fields add the book, return address, date and amount attributes here and,
            ' further down, the assessor, collateral, custom field, class and fee elements.
            If args.ShouldIncludeExtendedFields Then
                xMain.SetAttribute("BookType", XmlHelpers.CleanInvalidXmlChars(document.BookType))

                xMain.SetAttribute("Book", XmlHelpers.CleanInvalidXmlChars(document.Book))

                xMain.SetAttribute("Page", XmlHelpers.CleanInvalidXmlChars(document.Page))

                xMain.SetAttribute("VolCert", XmlHelpers.CleanInvalidXmlChars(document.VolCert))

                xMain.SetAttribute("DocumentDate", If(document.DocumentDate.HasValue, XmlHelpers.CleanInvalidXmlChars(document.DocumentDate.Value.ToString()), String.Empty))

                xMain.SetAttribute("ReturnTo", XmlHelpers.CleanInvalidXmlChars(document.ReturnTo))

                xMain.SetAttribute("ReturnAddress1", XmlHelpers.CleanInvalidXmlChars(document.ReturnAddress1))

                xMain.SetAttribute("ReturnAddress2", XmlHelpers.CleanInvalidXmlChars(document.ReturnAddress2))

                xMain.SetAttribute("ReturnCity", XmlHelpers.CleanInvalidXmlChars(document.ReturnCity))

                xMain.SetAttribute("ReturnState", XmlHelpers.CleanInvalidXmlChars(document.ReturnState))

                xMain.SetAttribute("ReturnZip", XmlHelpers.CleanInvalidXmlChars(document.ReturnZip))

                xMain.SetAttribute("ReturnDate", If(document.DateReturned.HasValue, XmlHelpers.CleanInvalidXmlChars(document.DateReturned.Value.ToString()), String.Empty))

                xMain.SetAttribute("ValidatedDate", If(document.ValidatedDate.HasValue, XmlHelpers.CleanInvalidXmlChars(document.ValidatedDate.Value.ToString()), String.Empty))

                xMain.SetAttribute("Notes", XmlHelpers.CleanInvalidXmlChars(document.Notes))

                xMain.SetAttribute("InternalNotes", XmlHelpers.CleanInvalidXmlChars(document.InternalNotes))

                ' The "#.##" pattern drops trailing zeros and the leading zero, so 1234.50 becomes
                ' "1234.5", 0.5 becomes ".5" and 0 becomes an empty string.
                xMain.SetAttribute("Consideration", If(document.Consideration.HasValue, XmlHelpers.CleanInvalidXmlChars(document.Consideration.Value.ToString("#.##")), String.Empty))

                xMain.SetAttribute("Description", XmlHelpers.CleanInvalidXmlChars(document.UCCDescription))

                xMain.SetAttribute("FileNumber", XmlHelpers.CleanInvalidXmlChars(document.FileNumber))

                xMain.SetAttribute("Restricted", XmlHelpers.CleanInvalidXmlChars(document.Restricted.ToString()))

                xMain.SetAttribute("MortgageAmount", If(document.MortgageAmount.HasValue, XmlHelpers.CleanInvalidXmlChars(document.MortgageAmount.Value.ToString("#.##")), String.Empty))

                xMain.SetAttribute("ExpirationDate", If(document.ExpirationDate.HasValue, XmlHelpers.CleanInvalidXmlChars(document.ExpirationDate.Value.ToString()), String.Empty))

            End If
            ' Chooses the relative folder. Under the book structure it is the stored book, or "\No
            ' Book" when that is blank. Otherwise it is department, year, month and day, and a
            ' missing RecordDateTime makes IsDate false, which leaves only the department name.
            If (args.UsesBookFileStructure) Then
                If Not String.IsNullOrWhiteSpace(book) Then
                    PgStr = book
                Else
                    PgStr = "\No Book"
                End If
            Else
                If IsDate(document.RecordDateTime) Then
                    ' The month comes from Format with "MMM", so it follows the current culture,
                    ' and the day is left-padded, so day 7 becomes "07"; the parts are joined with
                    ' spaced backslashes exactly as written.
                    PgStr = String.Format("{0} \ {1} \ {2} \  {3}", document.DepartmentName, document.RecordDateTime.Value.Year, Format(document.RecordDateTime.Value, "MMM"), document.RecordDateTime.Value.Day.ToString().PadLeft(2, "0"c))
                Else
                    PgStr = document.DepartmentName
                End If
            End If
            ' The relative folder is placed under ExportPath, with an extra Export folder when
            ' ShouldAppendExport is set. Because of the override on the next line, this combined
            ' value is kept only when ExportPath is blank.
            PgStr = args.ExportPath & If(args.ShouldAppendExport, "\Export\", "\") & PgStr
            ' A given export path is the folder itself: the recycle callers create one for each
            ' document and keep the path of the XML written into it.
            If String.IsNullOrWhiteSpace(args.ExportPath) = False Then PgStr = args.ExportPath
            ' CreateDirectory also builds any missing parent folders, so the image copies and the
            ' final save find the folder in place.
            If (Not Directory.Exists(PgStr)) Then
                Directory.CreateDirectory(PgStr)
            End If
            'Insert the extended document item elements.
            If args.ShouldIncludeParties Then
                ' Each party becomes one Party child of the root, in the order the DAL returns
                ' them; an empty list adds nothing.
                document.Parties = dal.GetPartiesForDocuments(idList, dataContext)
                For Each p As DocumentParty In document.Parties
                    xItem = xDoc.CreateElement("Party")
                    xItem.SetAttribute("Name", XmlHelpers.CleanInvalidXmlChars(p.Name))
                    xItem.SetAttribute("Address1", XmlHelpers.CleanInvalidXmlChars(p.Address1))
                    xItem.SetAttribute("Address2", XmlHelpers.CleanInvalidXmlChars(p.Address2))
                    xItem.SetAttribute("City", XmlHelpers.CleanInvalidXmlChars(p.City))
                    xItem.SetAttribute("State", XmlHelpers.CleanInvalidXmlChars(p.State))
                    xItem.SetAttribute("Zip", XmlHelpers.CleanInvalidXmlChars(p.Zip))
                    xItem.SetAttribute("Type", XmlHelpers.CleanInvalidXmlChars(p.Type))
                    xItem.SetAttribute("Sort", XmlHelpers.CleanInvalidXmlChars(p.Sort))
                    xMain.AppendChild(xItem)
                Next
            End If
            If args.ShouldIncludeLegals Then

                ' Legal descriptions come after the parties, with one Legal element for each row
                ' returned for this document.
                document.Legals = dal.GetLegalsForDocuments(idList, dataContext)
                For Each l As DocumentLegal In document.Legals
                    xItem = xDoc.CreateElement("Legal")
                    xItem.SetAttribute("City", XmlHelpers.CleanInvalidXmlChars(l.City))
                    xItem.SetAttribute("Subdivision", XmlHelpers.CleanInvalidXmlChars(l.Subdivision))
                    xItem.SetAttribute("Lot", XmlHelpers.CleanInvalidXmlChars(l.Lot))
                    xItem.SetAttribute("Block", XmlHelpers.CleanInvalidXmlChars(l.Block))
                    xItem.SetAttribute("Township", XmlHelpers.CleanInvalidXmlChars(l.Township))
                    xItem.SetAttribute("Range", XmlHelpers.CleanInvalidXmlChars(l.Range))
                    xItem.SetAttribute("Section", XmlHelpers.CleanInvalidXmlChars(l.Section))
                    xItem.SetAttribute("Description", XmlHelpers.CleanInvalidXmlChars(l.Description))
                    xItem.SetAttribute("Notes", XmlHelpers.CleanInvalidXmlChars(l.Notes))
                    xItem.SetAttribute("Custom1", XmlHelpers.CleanInvalidXmlChars(l.Custom1))
                    xItem.SetAttribute("Custom2", XmlHelpers.CleanInvalidXmlChars(l.Custom2))
                    xItem.SetAttribute("Custom3", XmlHelpers.CleanInvalidXmlChars(l.Custom3))
                    xItem.SetAttribute("AbstractNumber", XmlHelpers.CleanInvalidXmlChars(l.AbstractNumber))
                    xItem.SetAttribute("SurveyName", XmlHelpers.CleanInvalidXmlChars(l.SurveyName))
                    xItem.SetAttribute("LegalMatrix", XmlHelpers.CleanInvalidXmlChars(l.LegalMatrix))
                    xItem.SetAttribute("Page", XmlHelpers.CleanInvalidXmlChars(l.Page))
                    xMain.AppendChild(xItem)
                Next
            End If
            If args.ShouldIncludeRelating Then
                ' Related documents are read through their own DAL, built on the same connection
                ' string and sharing the same context, and each becomes one RelatedDocument
                ' element.
                Dim relatedDocumentDal As New RelatedDocumentDal(_connectionString)
                document.RelatedToDocuments = relatedDocumentDal.GetRelatedToDocumentsByDocumentId(idList, dataContext)
                For Each i In document.RelatedToDocuments
                    xItem = xDoc.CreateElement("RelatedDocument")
                    xItem.SetAttribute("Number", i.DocumentNumber)
                    xItem.SetAttribute("Book", i.Book)
                    xItem.SetAttribute("Page", i.Page)
                    xItem.SetAttribute("VolCert", i.VolCert)
                    xItem.SetAttribute("FullRelease", i.IsFullRelease.ToString())
                    xItem.SetAttribute("PartialRelease", i.IsPartialRelease.ToString())
                    xMain.AppendChild(xItem)
                Next
            End If
            ' Children are appended in a fixed order: Party, Legal, RelatedDocument, then
            ' Assessor, Collateral, CustomFields, Class and Fees, with Image elements last.
            If args.ShouldIncludeExtendedFields Then
                document.Assessors = dal.GetAssessorNumbersForDocuments(idList, dataContext)
                For Each i In document.Assessors
                    xItem = xDoc.CreateElement("Assessor")
                    xItem.SetAttribute("Number", XmlHelpers.CleanInvalidXmlChars(i.AssessorNumber1))
                    xItem.SetAttribute("Sort", XmlHelpers.CleanInvalidXmlChars(i.Sort))
                    xMain.AppendChild(xItem)
                Next

                document.Collaterals = dal.GetCollateralInformationForDocuments(idList, dataContext)
                For Each c In document.Collaterals
                    xItem = xDoc.CreateElement("Collateral")
                    xItem.SetAttribute("Year", XmlHelpers.CleanInvalidXmlChars(c.Year))
                    xItem.SetAttribute("Make", XmlHelpers.CleanInvalidXmlChars(c.Make))
                    xItem.SetAttribute("VIN", XmlHelpers.CleanInvalidXmlChars(c.VIN))
                    xItem.SetAttribute("Notes", XmlHelpers.CleanInvalidXmlChars(c.Notes))
                    xMain.AppendChild(xItem)
                Next

                ' Custom fields are fetched by the single id rather than the list and come back as
                ' one object rather than a collection.
                document.CustomFields = dal.GetCustomFieldsForDocument(args.DocumentId, dataContext)

                If Not document.CustomFields Is Nothing Then
                    ' CustomFields is written only when a group or tab name exists. A result with
                    ' both names blank is dropped even if it has fields, and a missing Fields list
                    ' gives an empty CustomFields element.
                    If Not String.IsNullOrWhiteSpace(document.CustomFields.GroupName) OrElse
                       Not String.IsNullOrWhiteSpace(document.CustomFields.TabName) Then

                        xExtItem = xDoc.CreateElement("CustomFields")
                        xExtItem.SetAttribute("GroupName", XmlHelpers.CleanInvalidXmlChars(document.CustomFields.GroupName))
                        xExtItem.SetAttribute("TabName", XmlHelpers.CleanInvalidXmlChars(document.CustomFields.TabName))

                        If Not document.CustomFields.Fields Is Nothing Then
                            For Each f In document.CustomFields.Fields
                                xItem = xDoc.CreateElement("Field")
                                xItem.SetAttribute("Name", f.Name)
                                xItem.SetAttribute("Type", f.Type)
                                xItem.SetAttribute("Max", f.Max)
                                xItem.SetAttribute("List", f.List)
                                xItem.SetAttribute("Sort", f.Sort)
                                xItem.SetAttribute("Value", f.FieldValue)
                                xExtItem.AppendChild(xItem)
                            Next
                        End If


                        xMain.AppendChild(xExtItem)
                    End If
                End If
                document.Classes = dal.GetClassesForDocuments(idList, dataContext)
                For Each cl In document.Classes
                    xItem = xDoc.CreateElement("Class")
                    xItem.SetAttribute("Name", XmlHelpers.CleanInvalidXmlChars(cl.ClassName))
                    xMain.AppendChild(xItem)
                Next

                document.Fees = dal.GetFeesForDocuments(idList, dataContext)
                For Each ff In document.Fees
                    xItem = xDoc.CreateElement("Fees")
                    ' Totals that are not numeric are written as an empty string. Numeric ones are
                    ' converted to Decimal and formatted like the amounts above, so 25.00 becomes
                    ' "25".
                    xItem.SetAttribute("Total", If(IsNumeric(ff.Total), CDec(ff.Total).ToString("#.##"), String.Empty))

                    xMain.AppendChild(xItem)
                Next
            End If

            'Insert the image elements for export
            Dim fileName As String
            Dim modifiedTime As Date?
            ' Declared outside the loop; it is recomputed for each image only when book-and-page
            ' naming is on, and otherwise stays empty and unused.
            Dim newFileId As String = String.Empty
            Dim documentImage As POCO.DocumentImage
            Dim newModifiedTime As Boolean
            'Get only the documents that have matching settings for export
            document.Images = dal.GetDocumentImagesForExport(args.DocumentId, dataContext)

            For Each documentImage In document.Images

                fileName = documentImage.FileName
                ' Both values are reset for each image, so an earlier image's date cannot carry
                ' over into this one.
                newModifiedTime = False
                modifiedTime = Nothing
                If documentImage.LastModifiedDate.HasValue Then
                    modifiedTime = documentImage.LastModifiedDate.Value
                End If

                ' An image counts as new when no cutoff is given, when it has no last-modified
                ' date, or when that date is on or after the cutoff. Only new images are copied,
                ' but older ones can still be listed.
                If Not args.ExportImagesModifiedAfter.HasValue OrElse (Not modifiedTime.HasValue OrElse modifiedTime.Value >= args.ExportImagesModifiedAfter.Value) Then
                    newModifiedTime = True
                End If
                If args.UseBookAndPageForDocumentNumber Then
                    ' The new name keeps everything from the last hyphen of the stored file name
                    ' onward (or the whole name when it has no hyphen) and prefixes the document
                    ' number, so "ABC-0003.tif" under number "12-345" becomes "12-345-0003.tif".
                    newFileId = fileName.Substring(Math.Max(fileName.LastIndexOf("-", StringComparison.OrdinalIgnoreCase), 0))
                    newFileId = String.Format("{0}{1}", document.DocumentNumber, newFileId)
                End If
                ' Leading slashes are trimmed from ImagePath because Path.Combine discards every
                ' earlier segment when a later one is rooted, which would drop ResourcePath and
                ' Images from the source path.
                Dim copy = Path.Combine(args.ResourcePath, "Images", documentImage.ImagePath.TrimStart("\"c).TrimStart("/"c), documentImage.FileName)
                ' An image is handled only when image export is on, the image is public or private
                ' images are allowed, and its source file exists; otherwise it is neither copied
                ' nor listed.
                If args.ShouldExportImages AndAlso (args.ShouldExportPrivateImages Or (Not documentImage.IsPrivate)) AndAlso File.Exists(copy) Then
                    ' With HandleExporterImageCopy off, nothing is copied and fileName keeps the
                    ' stored name, so the Image element names the original file even when
                    ' book-and-page renaming is on.
                    If args.HandleExporterImageCopy Then
                        If newModifiedTime Then
                            If args.UseBookAndPageForDocumentNumber Then
                                fileName = newFileId
                            End If
                            ' The True argument lets File.Copy overwrite an existing target, so
                            ' running the export again replaces earlier copies.
                            File.Copy(copy, PgStr + "\" + fileName, True)
                        End If
                        If File.Exists(copy) Then
                            If newModifiedTime Then
                                If args.UseBookAndPageForDocumentNumber Then
                                    fileName = newFileId
                                End If
                                File.Copy(copy, PgStr + "\" + fileName, True)
                            End If
                        End If
                    End If
                    ' The Image element records the page number and the name the copy received.
                    ' That name is the renamed one only when the copy branch ran for a new image.
                    xItem = xDoc.CreateElement("Image")
                    xItem.SetAttribute("Filename", fileName)
                    xItem.SetAttribute("Page", documentImage.PageNumber.ToString)
                    xMain.AppendChild(xItem)
                End If
            Next
            ' The XML is named after DocumentNumber, including any book-and-page number built
            ' above. Its path is stored in the results before any save, so it is set even when the
            ' user declines to overwrite.
            fileLocation = Path.Combine(PgStr, String.Format("{0}.xml", document.DocumentNumber))
            results.WrittenXMLFileFullPath = fileLocation
            ' An existing file triggers a blocking Yes/No prompt, with No as the default, only
            ' when ShouldOverwriteDirectory is set; answering No leaves the file unchanged and
            ' WasSuccessful unset. When the flag is off, XmlDocument.Save replaces any existing
            ' file without asking.
            If args.ShouldOverwriteDirectory AndAlso File.Exists(fileLocation) Then

                Dim message As DialogResult = MessageBox.Show("The file " + fileLocation + ".xml already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                If message = DialogResult.Yes Then
                    xDoc.Save(fileLocation)
                    results.WasSuccessful = True
                End If
            Else
                xDoc.Save(fileLocation)
                results.WasSuccessful = True
            End If
        End If
        ' When the document lookup returned Nothing, this returns the results object as it was
        ' constructed, with no path recorded and nothing written.
        Return results
    End Function

#End Region

End Class
