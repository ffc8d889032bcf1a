Imports System.IO
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo
Partial Public Class frmExport

    ' The window's caption and the export button's text; once an export has run the button reads
    ' "Report" and shows its summary.
    Private Const _exportFolder As String = "Export"

    ' One line for each exported document, and for each related document whose images went with it.
    Private _exportDetails As New List(Of ExportDetails)
    ' What the run wrote, for the summary report: pages, images and image files.
    Private iImageCount As Integer
    Private iPageCount As Integer
    Private iTifFileCount As Integer
    ' Opens a page to burn its redactions in or to combine the pages into one file.
    Private av As New Atalasoft.Annotate.UI.AnnotateViewer

    Public Sub New()
        InitializeComponent()
        Docs = New Collection
        css = New ControlStateSerialization
        dtExport = New DataTable
        sWorkstation = GetMachineName()
    End Sub

    ''' <summary>
    ''' Fills the profile list with this workstation's export profiles; a workstation that has none
    ''' gets a "Default" one. Selecting the first profile loads it.
    ''' </summary>
    Public Sub LoadProfiles()
        Dim utilitiesService As New Services.UtilitiesService(SqlConnectionString)
        Dim criteria As New ExportProfileCriteria With {.WorkstationFilter = sWorkstation}
        Dim profiles As List(Of StandardComboBoxItem) = utilitiesService.GetExportProfileComboBoxItems(criteria)
        If profiles.Count = 0 Then
            AddProfileIfNeeded("Default")
            profiles = utilitiesService.GetExportProfileComboBoxItems(criteria)
        End If
        cboProfiles.DataSource = Nothing
        cboProfiles.DisplayMember = "DisplayText"
        cboProfiles.ValueMember = "Value"
        cboProfiles.DataSource = profiles
    End Sub

    ''' <summary>
    ''' Exports the chosen documents as the form is set: the data as XML or the chosen layout, the
    ''' page images (and those of related documents) copied, burnt or combined, the whole zipped
    ''' and sent when asked. Then the summary row, the profile's last export date and the Report
    ''' button.
    ''' </summary>
    Private Sub ReDoExport()
        Dim started As Date = Now
        Dim exportPath As String = GetExportPath(True)
        Dim destinationPath As String = GetExportPath(False)
        Dim docIds As Collection = GetDocIds()
        Dim imagesFolder As String = Path.Combine(AppOptions.GetOption("resource_path"), "Images")
        Dim bookCount, pageCount, nameBookCount, namePageCount As Integer
        Dim firstDate, lastDate As Date?

        DisableControls()
        CreateExportFolder(exportPath, destinationPath)
        Dim exporter = GetExporter(destinationPath)
        Dim dataPath As String = destinationPath & "\Export"
        iImageCount = 0 : iPageCount = 0 : iTifFileCount = 0
        _exportDetails.Clear()
        ExportDetails.LastExportDate = If(IsDate(LastExport), CDate(LastExport), CType(Nothing, Date?))
        pbMain.Value = 0
        pbMain.Maximum = Math.Max(docIds.Count, 1)

        Using exportConnection As New OleDb.OleDbConnection(DBConStr)
            exportConnection.Open()
            ExportDocumentCollection(exporter, exportConnection, destinationPath, dataPath, docIds)
            For Each docId As Integer In docIds
                ExportDocument(exporter, exportConnection, destinationPath, dataPath, docId)
                Dim detail As ExportDetails = _GetDetails(exportConnection, docId, firstDate, lastDate)
                If detail Is Nothing Then Continue For
                _exportDetails.Add(detail)
                If chkExportImages.Checked Then
                    _ExportImages(exportConnection, detail, imagesFolder, dataPath, bookCount, pageCount, nameBookCount, namePageCount)
                    If chkIncludeRelatedImages.Checked Then
                        For Each related In GetRelatedDetails(docId)
                            _exportDetails.Add(related)
                            _ExportImages(exportConnection, related, imagesFolder, dataPath, bookCount, pageCount, nameBookCount, namePageCount)
                        Next
                    End If
                End If
                pbMain.Value = Math.Min(pbMain.Value + 1, pbMain.Maximum)
                Application.DoEvents()
            Next
        End Using

        If chkZip.Checked Then
            Dim zipPath As String = destinationPath
            Dim message As String = ZipExport(zipPath)
            If message <> "" Then
                MessageBox.Show(message, "Document Export", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ResetFormState()
                Exit Sub
            End If
            If radFileSystemExport.Checked Then exportPath = zipPath
        End If

        Dim row As DataRow = dtExport.NewRow
        row("Docs") = docIds.Count
        row("Pages") = iPageCount
        row("Images") = iImageCount
        row("XMLDataFiles") = exporter.WrittenFiles
        row("TIFFiles") = iTifFileCount
        row("ExportTime") = Now.Subtract(started).ToString("hh\:mm\:ss")
        dtExport.Rows.Add(row)

        sStartDate = If(firstDate.HasValue, firstDate.Value.ToShortDateString, "")
        sEndDate = If(lastDate.HasValue, lastDate.Value.ToShortDateString, "")
        SetPaths(exportPath)

        LastExport = started.ToString
        SaveProfile(cboProfiles.Text)

        EnableControls()
        btnExport.Text = "Report"
    End Sub

    ''' <summary>
    ''' The document's line of the summary (number, book, volume, page, instrument, pages); its
    ''' record date widens the run's date range. Nothing when the document is not there.
    ''' </summary>
    Private Function _GetDetails(con As OleDb.OleDbConnection, docId As Integer, ByRef firstDate As Date?, ByRef lastDate As Date?) As ExportDetails
        Using cmd As New OleDb.OleDbCommand(SQLCompat("SELECT Documents.DocNumber, Documents.Pages, Documents.CreateDateTime, Documents.RecordDateTime, " &
                "DocInstruments.Book, DocInstruments.VolCert, DocInstruments.Page, Instruments.Name FROM Documents " &
                "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                "WHERE Documents.DocID = ?"), con)
            cmd.Parameters.AddWithValue("@DocID", docId)
            Using rdr As OleDb.OleDbDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then Return Nothing
                Dim detail As New ExportDetails With {
                    .DocumentId = docId,
                    .DocumentNumber = rdr("DocNumber") & "",
                    .Pages = Val(rdr("Pages") & ""),
                    .Book = rdr("Book") & "",
                    .Volume = rdr("VolCert") & "",
                    .Page = rdr("Page") & "",
                    .InstrumentType = rdr("Name") & ""}
                If IsDate(rdr("CreateDateTime") & "") Then detail.DateCreated = CDate(rdr("CreateDateTime"))
                If IsDate(rdr("RecordDateTime") & "") Then
                    Dim recorded As Date = CDate(rdr("RecordDateTime"))
                    If Not firstDate.HasValue OrElse recorded < firstDate Then firstDate = recorded
                    If Not lastDate.HasValue OrElse recorded > lastDate Then lastDate = recorded
                End If
                Return detail
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Copies the document's page images into the export in the chosen folder layout, one file a
    ''' page or, for multi-page TIFF and PDF, one file for the document. Private images go only
    ''' when that box is ticked.
    ''' </summary>
    Private Sub _ExportImages(con As OleDb.OleDbConnection, detail As ExportDetails, imagesFolder As String, dataPath As String,
                              ByRef bookCount As Integer, ByRef pageCount As Integer, ByRef nameBookCount As Integer, ByRef namePageCount As Integer)
        Dim pages As New Collection
        Dim newPath As String = ""
        Using cmd As New OleDb.OleDbCommand(SQLCompat("SELECT Images.RelativePath, Images.Filename, Images.PageNumber, ImageTypes.Private FROM Images " &
                "LEFT JOIN ImageTypes ON Images.ImageTypeID = ImageTypes.ImageTypeID WHERE Images.DocID = ? ORDER BY Images.PageNumber"), con)
            cmd.Parameters.AddWithValue("@DocID", detail.DocumentId)
            Using rdr As OleDb.OleDbDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    If (rdr("Private") & "") = "True" AndAlso Not chkExportPrivateImages.Checked Then Continue While
                    Dim relativePath As String = rdr("RelativePath") & ""
                    Dim newFilename As String = rdr("Filename") & ""
                    Dim source As String = imagesFolder & "\" & relativePath & "\" & newFilename
                    SetFileNames(Val(rdr("PageNumber") & ""), dataPath, relativePath, detail.Book, detail.Page, newPath, newFilename, bookCount, pageCount)
                    If Not Directory.Exists(newPath) Then Directory.CreateDirectory(newPath)
                    If chkMultiPageTIFFs.Checked Or SavePDFCheckBox.Checked Then
                        pages.Add(source)
                    ElseIf File.Exists(source) AndAlso ExportSinglePage(source, newPath & "\" & newFilename) Then
                        detail.ImagesExportedCount += 1
                    End If
                End While
            End Using
        End Using
        If pages.Count > 0 Then
            Dim before As Integer = iImageCount
            ExportMultipage(pages, newPath & "\" & GetImageName(detail.DocumentNumber, detail.Book, detail.Page, nameBookCount, namePageCount) & ".tif")
            detail.ImagesExportedCount += iImageCount - before
        End If
    End Sub

    Private Sub frmExport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        av.Dispose()
    End Sub

End Class
End Namespace
