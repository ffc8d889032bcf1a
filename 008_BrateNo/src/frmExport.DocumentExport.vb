' Exports the form's selected land-record documents. GetDocIds picks the document ids, either from
' the grid or from those recorded since the last export, and then applies the restriction,
' validation, department and class filters. GetExporter builds an Exporter from the form's
' checkboxes. ExportDocument writes one document as XML, and ExportDocumentCollection writes a
' whole batch in one of the text or CSV formats. Both report success by whether the exporter's
' WrittenFiles count changed during the call. An UnauthorizedAccessException shows its message,
' resets the form and is rethrown; any other exception only shows its message, and the export goes
' on.
Imports System.IO
Imports System.Text
Imports BrateNo.Export
Imports BrateNo.Common
Imports System.Data.OleDb
Imports BrateNo.Services

Namespace BrateNo
Partial Public Class frmExport
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' GetDocIds reads these filter lists, and an empty list counts as no filter.
    ''' </summary>
    Private DeptFilterList As String
    Private ClassFilterList As String
    ''' <summary>
    ''' SetPaths fills these two fields with readable summaries of the export's target and criteria.
    ''' </summary>
    Private _criteria As String
    Private _export As String
    ''' <summary>
    ''' SetPaths compares these as strings, so equal text produces a single-date summary rather than
    ''' a range.
    ''' </summary>
    Public sStartDate As String
    Public sEndDate As String

    Friend WithEvents txtDeptFilter As System.Windows.Forms.TextBox
    Friend WithEvents txtClassFilter As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Finds the ids the exporter did not return by set difference and lists their document
    ''' numbers. For example, with ids {1, 2, 3} and returned ids {1, 3}, only 2 is unmatched, so
    ''' the message uses the singular "document". Except also drops duplicate ids, so each id is
    ''' listed at most once.
    ''' </summary>
    Private Sub _ExportGrantorGranteeCSVFile(exporter As Exporter, documentIds As List(Of Integer))
        Dim unMatchedDocIds As List(Of Integer)
        Dim matchedDocIds As List(Of Integer)

        Dim allDocs As New List(Of Integer)
        ' The separate copy holds the ids as passed, for the difference taken after the export
        ' call.
        allDocs.AddRange(documentIds)
        matchedDocIds = exporter.ExportGrantorGranteeCSVFile(documentIds)
        unMatchedDocIds = allDocs.Except(matchedDocIds).ToList()

        If unMatchedDocIds.Any() Then
            Dim documentService As DocumentService = New DocumentService(SqlConnectionString)
            Dim msg As New StringBuilder()
            Dim s As String
            msg.AppendLine($"Unable to export the following {If(unMatchedDocIds.Count > 1, "documents", "document")} due to missing Grantor/Grantee information.")
            msg.AppendLine()

            For Each docId In unMatchedDocIds
                ' Each unmatched id costs one lookup through the service, so the message shows
                ' document numbers rather than internal ids.
                s = documentService.GetDocumentNumberForDocumentID(docId)
                msg.AppendLine(s)
            Next

            MessageBox.Show(msg.ToString(),
                    "Documents Not Exported",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' The target shows the given path for a file-system export and the path text box otherwise.
    ''' The criteria are a date clause followed by one "; "-separated clause for each option in use.
    ''' For example, equal start and end dates with restricted documents included and department
    ''' filter "A" produce "Record Date: X; Includes restricted documents.; Excludes departments:
    ''' A", where X is the date.
    ''' </summary>
    Private Sub SetPaths(exportPath As String)

        If radFileSystemExport.Checked = True Then
            _export = "Export to: " & exportPath
        Else
            _export = "Export to: " & txtPath.Text
        End If
        If sStartDate = sEndDate Then
            _criteria = "Record Date: " & sStartDate
        Else
            _criteria = "Record Date Range: " & sStartDate & " - " & sEndDate

        End If
        If chkExportRestricted.Checked = True Then
            _criteria = _criteria & "; " & "Includes restricted documents."
        End If
        If chkExportNonValidated.Checked = True Then
            _criteria = _criteria & "; " & "Includes documents that have not been validated."
        End If

        ' String.Concat turns a Nothing Text into an empty string, so the comparison never has to
        ' handle null.
        If String.Concat(txtDeptFilter.Text, "") <> "" Then
            _criteria = _criteria & "; " & "Excludes departments: " & txtDeptFilter.Text
        End If

        If String.Concat(txtClassFilter.Text, "") <> "" Then
            _criteria = _criteria & "; " & "Filter by Class: " & txtClassFilter.Text
        End If
    End Sub

    ''' <summary>
    ''' When zipping, destinationPath is replaced, through ByRef, by a fixed folder under the system
    ''' temp path. That folder is deleted recursively and then recreated empty. Without zipping, the
    ''' caller's destinationPath is kept and only created if it is missing.
    ''' </summary>
    Private Sub CreateExportFolder(exportPath As String, ByRef destinationPath As String)
        If chkZip.Checked = True Then
            destinationPath = System.IO.Path.GetTempPath & "BratenoExport"
            ''Delete all items in temp folder. Help to make sure there is no leftover items from previous unfinished export
            If Directory.Exists(destinationPath) Then
                Directory.Delete(destinationPath, True)
            End If
        End If

        If Not Directory.Exists(exportPath) Then
            Directory.CreateDirectory(exportPath)
        End If

        ' In the zip case this recreates the temp folder deleted above, so files start from an
        ' empty folder.
        If Not Directory.Exists(destinationPath) Then
            Directory.CreateDirectory(destinationPath)
        End If
    End Sub

    ''' <summary>
    ''' Grid mode takes the form's Docs collection. Since-last-export mode parses LastExport as a
    ''' DateTime, so text that cannot be parsed throws here.
    ''' </summary>
    Private Function GetDocIds() As Collection

        Dim DocsCollection As Collection
        If radGridContents.Checked Then
            DocsCollection = Docs
        ElseIf radSinceLastExport.Checked Then
            DocsCollection = GetDocsSince(DateTime.Parse(LastExport))
        End If
        'If Filters are present, we remove any filtered docs
        If chkExportRestricted.Checked And _
               chkExportNonValidated.Checked And _
               DeptFilterList = "" And _
               ClassFilterList = "" Then
            'We do nothing
            'Validated and restricted are included, no need to loop thru the documents.
        ElseIf DocsCollection.Count > 0 Then
            DocsCollection = RemoveFilteredDocs(DocsCollection)
        End If
        Return DocsCollection
    End Function

    ''' <summary>
    ''' With book/page naming, a missing book or page gets a numbered placeholder. The counters are
    ''' ByRef, so each missing value across successive calls gets its own number. For example, book
    ''' "" with a count of 0 and page "12" gives "No Book(1)-12", and the count becomes 1.
    ''' </summary>
    Private Function GetImageName(documentNumber As String, bookNumber As String, pageNumber As String, ByRef bookNumberCount As Integer, ByRef pageNumberCount As Integer) As String
        If chkUseBookPage.Checked Then
            If bookNumber = "" Then
                bookNumberCount += 1
                bookNumber = "No Book(" & bookNumberCount.ToString & ")"
            End If

            If pageNumber = "" Then
                pageNumberCount += 1
                pageNumber = "No Page(" & pageNumberCount.ToString & ")"
            End If

            Return bookNumber & "-" & pageNumber
        Else
            Return documentNumber
        End If
    End Function

    ''' <summary>
    ''' Data is always exported, and image copying is left to the caller (HandleImageCopy is False).
    ''' Existing directories are overwritten unless Preserve Files is checked. The exporter gets the
    ''' services' connection too: the text layouts read options through them.
    ''' </summary>
    Private Function GetExporter(destinationPath As String)
        Dim exporter As New Exporter(SqlConnectionString)
        ' The OleDb connection string is set separately from the SQL connection string passed to
        ' the constructor.
        exporter.ConnectionString = DBConStr
        exporter.ExportPath = destinationPath
        exporter.ShouldExportData = True
        exporter.ShouldExportImages = chkExportImages.Checked
        exporter.HandleImageCopy = False
        exporter.ShouldIncludeParties = chkIncludeParties.Checked
        exporter.ShouldIncludeLegals = chkIncludeLegals.Checked
        exporter.ShouldIncludeRelating = chkIncludeRelating.Checked
        exporter.ShouldIncludeExtendedFields = chkIncludeExtended.Checked
        exporter.DirectoryOverwrite = Not PreserveFilesCheckBox.Checked
        exporter.UseBookPageForDocNumber = chkUseBookPage.Checked
        Return exporter
    End Function

    ''' <summary>
    ''' Runs only when XML export and the Other format group are both checked. The value selected in
    ''' cboFormat picks one whole-batch export call.
    ''' </summary>
    Private Function ExportDocumentCollection(ByRef exporter As Exporter, ByRef exportConnection As System.Data.OleDb.OleDbConnection, destinationPath As String, exportpath As String, docIdCollection As Collection) As Boolean
        Dim NewFilesWritten As Integer = exporter.WrittenFiles
        ' Each item in the Collection is converted with CInt, so an item that is not numeric
        ' throws before anything is exported.
        Dim docIds As List(Of Integer) = docIdCollection.Cast(Of Object).Select(Function(c) CInt(c)).ToList()
        If chkExportXML.Checked Then
            If radOther.Checked Then
                ' ExtractSystems and TextFiles both call ExportText and differ only in the Boolean
                ' third argument.
                If cboFormat.SelectedValue = Common.Enums.ExportFormats.ExtractSystems Then
                    Try
                        exporter.ExportText(docIds, exportConnection, True)
                    Catch ex As Exception
                        ' An access error shows its message, resets the form and is rethrown.
                        ' Other exceptions end this format's export and show their message.
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                ElseIf cboFormat.SelectedValue = Common.Enums.ExportFormats.SVQTextFile Then
                    Try
                        exporter.ExportSVCFile(docIds, AppOptions.GetOption("county_number"), exportConnection)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                ElseIf cboFormat.SelectedValue = Common.Enums.ExportFormats.LoneTreeEnergy Then
                    Try
                        exporter.ExportSybeVioFile(docIds, exportConnection)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                ElseIf cboFormat.SelectedValue = Common.Enums.ExportFormats.TextFiles Then
                    Try
                        exporter.ExportText(docIds, exportConnection, False)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                ElseIf cboFormat.SelectedValue = Common.Enums.ExportFormats.GrantorGranteeCSV Then

                    Try

                        ' This branch rebuilds the ids with GetDocIds instead of using
                        ' docIdCollection, so the source and filters are read again from the
                        ' current form state.
                        Dim allDocIds As List(Of Integer) = GetDocIds().Cast(Of Object).Select(Function(c) CInt(c)).ToList()
                        _ExportGrantorGranteeCSVFile(exporter, allDocIds)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                End If
            End If
        End If
        ' True when the exporter's file count moved during this call. For example, 4 before and 6
        ' after gives True. A swallowed exception with no files written gives False.
        Return Not (NewFilesWritten = exporter.WrittenFiles)
    End Function

    ''' <summary>
    ''' Exports one document as XML. The flat layout passes exportpath as the target, while the
    ''' standard and book layouts pass an empty path and leave placement to the exporter.
    ''' </summary>
    Private Function ExportDocument(ByRef exporter As Exporter, ByRef exportConnection As OleDbConnection, destinationPath As String, exportpath As String, currentDocId As Integer) As Boolean
        Dim NewFilesWritten As Integer
        Dim copied As Boolean = False
        NewFilesWritten = exporter.WrittenFiles
        If chkExportXML.Checked Then
            If radXML.Checked Then
                If radFlattenFileStructure.Checked Then
                    Try
                        exporter.ExportDoc(currentDocId, exportConnection, exportpath, Nothing, True)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try

                ElseIf radStandardFileStructure.Checked Then
                    Try
                        exporter.ExportDoc(currentDocId, exportConnection, "", Nothing, True)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                ElseIf radBookFileStructure.Checked Then
                    ' The flag is set on the shared exporter before the export, and nothing here
                    ' clears it, so it still applies to later documents exported through the same
                    ' exporter.
                    exporter.UsesBookFileStructure = True
                    Try
                        exporter.ExportDoc(currentDocId, exportConnection, "", Nothing, True)
                    Catch ex As Exception
                        If TypeOf (ex) Is UnauthorizedAccessException Then
                            MessageBox.Show(ex.Message)
                            ResetFormState()
                            Throw ex
                        Else
                            MessageBox.Show(ex.Message)
                        End If
                    End Try
                End If
            End If
        End If
        ' As in the batch export, success means at least one new file was counted for this
        ' document.
        Return Not (NewFilesWritten = exporter.WrittenFiles)
    End Function
End Class
End Namespace
