Imports DevExpress.XtraEditors
Imports BrateNo
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Checksums
Imports System.Linq
Imports System.IO
Imports Microsoft.VisualBasic
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging
Imports PureComponents.EntrySet
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker.Forms
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.Codec.Pdf
Imports System.Xml.Serialization
Imports DevExpress.XtraPrinting
Imports BrateNo.DBInterface
Imports BrateNoExternalFactory
Imports BrateNo.Common.Core.Factories

Namespace BrateNo
Partial Public Class frmExport
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Returns the form to its idle state after an export attempt. The busy indicators are hidden,
    ''' the cursor is reset and every group and button is unlocked, except the restricted-documents
    ''' option, which follows the current user's rights.
    ''' </summary>
    Private Sub EnableControls()
        picMain.Visible = False
        pbMain.Visible = False
        Me.Cursor = Cursors.Default
        cboProfiles.Enabled = True
        btnSaveProfile.Enabled = True
        gbDocs.Enabled = True
        gbFilter.Enabled = True
        gbDestination.Enabled = True
        gbOptions.Enabled = True
        gbOutput.Enabled = True
        btnExport.Enabled = True
        btnCancel.Enabled = True
        ' The restricted option can only be ticked by users for whom HasRights("view_res") is
        ' true; for others it stays disabled after every run.
        chkExportRestricted.Enabled = CurrentUser.HasRights("view_res")
    End Sub

    ''' <summary>
    ''' Returns the export path.
    ''' </summary>
    ''' <param name="appendExportFolder">If true, "\Export" will be appended to the path.</param>
    ''' <returns>The expected export path.</returns>
    Private Function GetExportPath(appendExportFolder As Boolean) As String
        ' For an external export, txtPath holds the FTP address (ZipExport passes it as
        ' credentials.Address), so the files are staged under the system temp folder instead.
        If radExternalExport.Checked Then
            Return Path.GetTempPath() + If(appendExportFolder, "\Export", "")
        ElseIf radFileSystemExport.Checked Then
            ' For example, with txtPath "D:\Out", True gives "D:\Out\Export" and False gives
            ' "D:\Out".
            If appendExportFolder Then
                Return (txtPath.Text + "\Export")
            Else
                Return txtPath.Text
            End If
        End If
        ' Reached when neither destination option is checked. Callers pass the result to
        ' Directory.Exists, which returns False for Nothing, so no folder check or wipe happens.
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the export summary from dtExport and the criteria, path and details fields, then
    ''' shows it in a preview window and closes this form.
    ''' </summary>
    Public Sub ShowReport()
        Dim newReport As New rptExport, newForm As New frmPreview
        newReport.DataSource = dtExport
        newReport.CriteriaString = _criteria
        newReport.ExportPath = _export
        newReport.details = _exportDetails
        newReport.GroupNewModified = radSinceLastExport.Checked
        If SavePDFCheckBox.Checked = True Then
            newReport.fileType = "PDF"
        End If
        ' The report must be run before its Document is handed to the viewer; DoEvents lets
        ' pending window messages be processed in between.
        newReport.Run()
        Application.DoEvents()
        newForm.arView.Document = newReport.Document
        newForm.Text = "Export Summary Report"

        ' The preview is parented to this form's owner, not to this form, so it stays open after
        ' Me.Close below.
        newForm.MdiParent = Me.Owner
        newForm.Show()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes one source image to Destination, either as a plain file copy or re-encoded as a Group
    ''' 4 TIFF. It returns False only when something in the Try throws; a missing Source returns
    ''' True without writing or counting anything.
    ''' </summary>
    Public Function ExportSinglePage(Source As String, Destination As String) As Boolean
        Dim e As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Group4FaxEncoding)
        Dim bR As Boolean = True

        If System.IO.File.Exists(Source) = True Then
            Try
                ' A new destination is counted here, before the write. An existing destination is
                ' counted only if the user confirms the overwrite in the re-encode branch.
                If System.IO.File.Exists(Destination) = False Then
                    iImageCount += 1
                    iPageCount += 1
                    iTifFileCount += 1
                End If
                ' A straight copy is used only when neither burning nor multi-page output is
                ' requested. File.Copy without an overwrite flag throws when Destination exists,
                ' and the Catch then turns that into False.
                If chkBurnRedact.Checked = False And chkMultiPageTIFFs.Checked = False Then
                    ' If no changes have been made to the images, and they are not being combined,
                    ' then simply copy the original file to the new location.
                    File.Copy(Source, Destination)
                Else
                    av.Open(Source, 0, True)

                    ' If changes have been made, then the image needs to be re-created.
                    If chkBurnRedact.Checked = True Then av.Burn()

                    ' Declining the overwrite leaves the existing file and the counters untouched,
                    ' and the function still returns True.
                    If System.IO.File.Exists(Destination) = True Then
                        Dim dgdialog As DialogResult = MessageBox.Show("The file " & Destination & " already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        If dgdialog = DialogResult.Yes Then
                            iImageCount += 1
                            iPageCount += 1
                            iTifFileCount += 1
                            av.Save(Destination, e, 0)
                        End If
                    Else
                        av.Save(Destination, e, 0)
                    End If
                End If
            Catch ex As Exception
                bR = False
            End Try
        End If

        Return bR
    End Function

    ''' <summary>
    ''' Combines every existing file listed in Docs into one multi-page TIFF, or into a PDF when
    ''' SavePDFCheckBox is ticked. Missing files are skipped silently, and if none exist nothing is
    ''' written but True is still returned.
    ''' </summary>
    Public Function ExportMultipage(Docs As Collection, Destination As String) As Boolean
        Dim bR As Boolean = True

        ' The limit is checked on the number of listed paths, before any existence check. For
        ' example, 500 listed paths are refused even if only 10 of them exist, and the result is
        ' False with a warning shown.
        If Docs.Count < 500 Then
            ' This is to stay below the 1000 limit by 500 (hopefully plenty of room)
            ' We need a better way to measure this, blockers may use this method but not get
            ' the message to display about too many files.
            Dim ColImages As New Collection
            For Each Doc As String In Docs
                If System.IO.File.Exists(Doc) = True Then
                    av.Open(Doc, 0, True)

                    ' Burn errors are swallowed, so a page that cannot be burned is still added,
                    ' unburned.
                    If chkBurnRedact.Checked = True Then
                        Try
                            av.Burn()
                        Catch ex As Exception

                        End Try
                    End If
                    ' A clone is stored for each document so that ColImages holds an independent
                    ' image per page across loop passes.
                    ColImages.Add(av.Image.Clone)
                    Application.DoEvents()
                End If
            Next

            ' TIFF branch: one output file is counted, and the page and image counters each grow
            ' by the number of images loaded.
            If SavePDFCheckBox.Checked = False Then
                If ColImages.Count > 0 Then
                    Dim e As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Group4FaxEncoding)
                    av.Images.Clear()
                    For Each img As Atalasoft.Imaging.AtalaImage In ColImages
                        av.Images.Add(img)
                    Next
                    ' The overwrite prompt defaults to No. Declining writes nothing and adds
                    ' nothing to the counters, but the result stays True.
                    If System.IO.File.Exists(Destination) = True Then
                        Dim dgdialog As DialogResult = MessageBox.Show("The file " & Destination & " already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        If dgdialog = DialogResult.Yes Then
                            av.Save(Destination, e)
                            iTifFileCount += 1
                            ' For example, three existing documents give iTifFileCount +1,
                            ' iPageCount +3 and iImageCount +3.
                            iPageCount += av.Images.Count
                            iImageCount += av.Images.Count
                        End If
                    Else
                        iTifFileCount += 1
                        iPageCount += av.Images.Count
                        iImageCount += av.Images.Count
                        av.Save(Destination, e)
                    End If
                End If
            Else
                ' PDF branch: av.Images is still filled because its Count feeds the page counters,
                ' while the file itself is written from pdfcol, each page using CCITT fax
                ' compression.
                If ColImages.Count > 0 Then
                    av.Images.Clear()
                    For Each img As Atalasoft.Imaging.AtalaImage In ColImages
                        av.Images.Add(img)
                    Next
                    Dim pdfe As New Atalasoft.Imaging.Codec.Pdf.PdfEncoder
                    Dim pdfcol As New PdfImageCollection
                    For Each img As Atalasoft.Imaging.AtalaImage In ColImages
                        pdfcol.Add(New PdfImage(img, PdfCompressionType.CcittFax))
                    Next
                    ' The destination's extension is replaced with .pdf. For example,
                    ' "D:\Out\Export\123.tif" gives dir "D:\Out\Export\" and fn "123.pdf"; the
                    ' folder is created first because the file is opened through a FileStream.
                    Dim fn As String = Path.GetFileNameWithoutExtension(Destination) + ".pdf"
                    Dim dir As String = Path.GetDirectoryName(Destination) + "\"
                    If Not Directory.Exists(dir) Then
                        Directory.CreateDirectory(dir)
                    End If
                    If File.Exists(dir + fn) Then

                        Dim dgdialog As DialogResult = MessageBox.Show("The file " & dir & fn & " already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        If dgdialog = DialogResult.Yes Then
                            ' FileMode.Create truncates the existing file, so the confirmed
                            ' overwrite replaces it completely.
                            Dim st As New FileStream(dir + fn, FileMode.Create, FileAccess.Write)
                            iTifFileCount += 1
                            iPageCount += av.Images.Count
                            iImageCount += av.Images.Count
                            pdfe.Save(st, pdfcol, Nothing)
                            st.Close()
                            st.Dispose()
                        End If
                    Else
                        iTifFileCount += 1
                        iPageCount += av.Images.Count
                        iImageCount += av.Images.Count
                        Dim st As New FileStream(dir + fn, FileMode.Create, FileAccess.Write)
                        pdfe.Save(st, pdfcol, Nothing)
                        st.Close()
                        st.Dispose()
                    End If

                End If
            End If
        Else
            ' The warning names the document by Destination's file name without its extension.
            Dim sFile As String = Path.GetFileNameWithoutExtension(Destination)
            Dim sMess As String = String.Format("Document {0} is too large to be processed as a multi-page tiff or pdf.", sFile)
            MessageBox.Show(Me, sMess, "Export Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bR = False
        End If

        Return bR
    End Function

    ''' <summary>
    ''' Zips the Export subfolder of zipPath and then either sends the zip over FTP (external) or
    ''' moves it into the export folder (file system). It returns "" when the zip is sent or saved,
    ''' and also when neither destination is checked. It returns a message when the FTP send fails
    ''' or an overwrite is declined. zipPath is ByRef: on a file-system save it is set to the folder
    ''' holding the zip.
    ''' </summary>
    Public Function ZipExport(ByRef zipPath As String) As String
        Dim newzip As New FastZip()
        Dim Success As Boolean = False
        Dim exportPath = Me.GetExportPath(appendExportFolder:=True)
        ' The name is stamped to the second with a 12-hour clock and no AM/PM marker; for example,
        ' 15:05:09 and 03:05:09 both give "030509".
        Dim zipFile As String = "BrateNo Export " & Format(Now, "MM-dd-yyyy hhmmss") & ".zip"
        Dim tempFileLocation As String = Path.GetTempPath()

        If radExternalExport.Checked Then
            ' For an external export the zip is built in a memory stream and never written to
            ' disk; 5024 is only the initial capacity.
            Using memoryWriteStream As New MemoryStream(5024)
                newzip.CreateEmptyDirectories = True
                newzip.CreateZip(memoryWriteStream, [zipPath] & "\Export", True, String.Empty, String.Empty)
                If Not Directory.Exists(exportPath) Then
                    Directory.CreateDirectory(exportPath)
                End If

                Dim connectionString = My.Settings.PrimaryConnectionString

                Dim credentials As New FTPCredential()
                credentials.Username = txtUsername.Text
                credentials.Password = txtPassword.Text
                credentials.Address = txtPath.Text


                Dim exporter As AExternalFactory = New ZipExportFTPFactory(connectionString, credentials)
                ' The FTP mode follows UsePassiveFtpCheckBox, the same setting btnExport_Click
                ' stores as "use_passive_ftp". On failure the method returns before the cleanup
                ' below, so the staged files under zipPath remain.
                Dim exportResult = exporter.Send(memoryWriteStream, Common.Enums.ExternalFactoryConversionType.Zip, If(UsePassiveFtpCheckBox.Checked, FTPClientProxy.FTPMode.Passive, FTPClientProxy.FTPMode.Active))
                Success = exportResult.Successful
                If (Not Success) Then
                    Return exportResult.Message
                End If

                ' After a successful send, the whole zipPath folder is deleted recursively.
                If Directory.Exists([zipPath]) Then
                    Directory.Delete([zipPath], True)
                End If
            End Using
        ElseIf radFileSystemExport.Checked Then
            newzip.CreateEmptyDirectories = True
            ' The zip is written to the temp folder first and moved into exportPath below. Staged
            ' subfolders are then removed unless the preserve option is both ticked and visible;
            ' only subdirectories are walked, so loose files directly under zipPath are kept.
            newzip.CreateZip(tempFileLocation + "\" + zipFile, [zipPath] & "\Export", True, "")
            If Not (PreserveFilesCheckBox.Checked And PreserveFilesCheckBox.Visible) Then
                If Directory.Exists([zipPath]) Then
                    Dim rootDir As New System.IO.DirectoryInfo([zipPath])
                    For Each dir As System.IO.DirectoryInfo In rootDir.GetDirectories()
                        dir.Delete(True)
                    Next
                End If
            End If
            ' Because of the second-level timestamp, a name clash can only come from a zip
            ' produced with the same stamp. Declining deletes the temp zip and reports that
            ' nothing was saved.
            If File.Exists(exportPath + "\" + zipFile) Then
                Dim dgdialog As DialogResult = MessageBox.Show("The file " & exportPath & "\" & zipFile & " already exists.  Would you like to overwrite it?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If dgdialog = DialogResult.Yes Then
                    If Not Directory.Exists(exportPath) Then
                        Directory.CreateDirectory(exportPath)
                    End If
                    File.Move(tempFileLocation + "\" + zipFile, exportPath + "\" + zipFile)
                    Success = True
                    ' Hands the final folder back to the caller through the ByRef argument.
                    [zipPath] = exportPath
                Else
                    File.Delete(tempFileLocation + "\" + zipFile)
                    Return "The export file was not saved."
                End If
            Else
                If Not Directory.Exists(exportPath) Then
                    Directory.CreateDirectory(exportPath)
                End If
                File.Move(tempFileLocation + "\" + zipFile, exportPath + "\" + zipFile)
                Success = True
                [zipPath] = exportPath
            End If
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Narrows the given DocIDs to those that pass the export filters, in one query joined through
    ''' each document's primary instrument. Restricted instruments are dropped unless
    ''' chkExportRestricted is ticked, and unvalidated documents unless chkExportNonValidated is
    ''' ticked. Departments in DeptFilterList are excluded, and when ClassFilterList is set only
    ''' documents in one of those classes are kept.
    ''' </summary>
    Public Function RemoveFilteredDocs(colDocs As Collection) As Collection
        Dim cnData As New OleDb.OleDbConnection
        Dim cmdData As New OleDb.OleDbCommand
        ' For example, colDocs {"12","15"} becomes "12,15" and is placed in the IN (...) clause
        ' below.
        Dim docs As String = GetDocList(colDocs)
        Dim colUpdatedDocs As New Collection

        cnData.ConnectionString = DBConStr
        cnData.Open()
        cmdData.Connection = cnData

        ' The DocClasses join is added only together with the ClassID condition at the end. A
        ' document in several listed classes would then match several times, which DISTINCT
        ' collapses to one row.
        Dim SQL As String = "SELECT DISTINCT Documents.DocID FROM Documents " & _
            "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND " & _
            "DocInstruments.IsPrimary = <TRUE /> " & _
            "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
            IIf(ClassFilterList <> "", "LEFT JOIN DocClasses ON Documents.DocID = DocClasses.DocID ", "") & _
            "WHERE Documents.DocID IN (" & docs & ") " & _
            IIf(chkExportRestricted.Checked, "", "AND Instruments.Restricted = <FALSE /> ") & _
            IIf(chkExportNonValidated.Checked, "", "AND Documents.ValidatedDate IS NOT NULL ") & _
            IIf(DeptFilterList <> "", "AND Documents.DepartmentID NOT IN (" & _
            DeptFilterList & ") ", "") & _
            IIf(ClassFilterList <> "", "AND DocClasses.ClassID IN (" & ClassFilterList & ") ", "")

        cmdData.Connection = cnData
        cmdData.CommandText = SQLCompat(SQL)
        Dim rsData As OleDb.OleDbDataReader = cmdData.ExecuteReader

        Do While rsData.Read
            ' Appending "" turns each DocID into a string (DBNull becomes ""), and items are added
            ' without keys.
            colUpdatedDocs.Add(rsData.Item("DocID") & "", , , )
        Loop

        rsData.Close()

        cmdData.Dispose()
        cnData.Close()
        cnData.Dispose()

        Return colUpdatedDocs

    End Function

    ''' <summary>
    ''' Joins the items with commas and no spaces. For example, {"4","9","11"} gives "4,9,11" and an
    ''' empty collection gives "". Every item must be a String, because of the typed loop variable.
    ''' </summary>
    Public Function GetDocList(Col As Collection) As String
        Dim itm As String
        Dim str As String = ""
        For Each itm In Col
            If str = "" Then
                str = itm
            Else
                str &= "," & itm
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' The button caption selects the action: when it equals _exportFolder the form is validated
    ''' and ReDoExport runs, and when it reads "Report" the summary is shown. Any other caption does
    ''' nothing.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        If btnExport.Text = _exportFolder Then
            ' A data export needs either XML or Other chosen, and Other also needs a format picked
            ' in cboFormat.
            If chkExportXML.Checked = True And radXML.Checked = False And radOther.Checked = False Then
                MessageBox.Show("Please select a data export option", "Select Option", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf chkExportXML.Checked = True And radOther.Checked = True And cboFormat.Text = "" Then
                MessageBox.Show("Please choose an export format from the list", "Document Export", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cboFormat.Focus()
                Exit Sub
            End If

            If Not IsFormValid() Then
                Exit Sub
            End If

            ' The passive-FTP choice is saved as an application option before ReDoExport runs.
            AppOptions.SetOption("use_passive_ftp", If(UsePassiveFtpCheckBox.Checked, "yes", "no"), Nothing, Nothing)

            ReDoExport()
        ElseIf btnExport.Text = "Report" Then
            ShowReport()
        End If
    End Sub

    ''' <summary>
    ''' Checks if the export form is valid for exporting.
    ''' </summary>
    ''' <returns>True if the form is valid and ready to export</returns>
    Public Function IsFormValid() As Boolean
        ' Collects every problem into one warning list and shows it once; answering OK there
        ' overrides all the warnings. For a file-system export, a non-empty existing Export folder
        ' is then wiped after a Yes confirmation, unless the preserve option is both ticked and
        ' visible.
        Dim Valid As Boolean = True
        Dim frmWarn As New frmWarnList()
        Dim Response As DialogResult

        Dim exportPath = GetExportPath(True)

        ' Neither export scope is available, so there is nothing to export.
        If Not radGridContents.Enabled And Not radSinceLastExport.Enabled Then
            frmWarn.AddWarning("Nothing to export.  Select another profile or use document search.", True, -1)
            Valid = False
        End If

        ' txtPath is required for both destinations, because for an external export it is the FTP
        ' address.
        If txtPath.Text = "" Then
            frmWarn.AddWarning("Export path is required.  Please choose a folder to export to.", True, -1)
            Valid = False
        End If

        If radExternalExport.Checked Then
            If String.IsNullOrEmpty(txtUsername.Text) Then
                frmWarn.AddWarning("No Username. A Username is required for an external export.", True, -1)
                Valid = False
            End If


            If String.IsNullOrEmpty(txtPassword.Text) Then
                frmWarn.AddWarning("No Password. A Password is required for an external export.", True, -1)
                Valid = False
            End If
        End If

        If Valid = False Then
            If frmWarn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Valid = True
            End If
        End If

        If Valid Then
            ' An external export never wipes the folder, since its staging path lies under the
            ' temp folder.
            Dim exportAsZipFolder = Directory.Exists(exportPath) AndAlso Not radExternalExport.Checked
            ' For example, an existing folder with 0 files and 0 subfolders gives a total of 0, so
            ' no prompt appears and the form stays valid.
            If exportAsZipFolder AndAlso Directory.GetDirectories(exportPath).Length + Directory.GetFiles(exportPath).Length > 0 AndAlso
             Not (PreserveFilesCheckBox.Checked And PreserveFilesCheckBox.Visible) Then
                Response = MessageBox.Show("All existing files in the export folder will be deleted.  Would you like to continue?", "Export folder contains files", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                Select Case Response
                    Case DialogResult.Yes
                        Try
                            ' Only an IOException is caught and reported as a file in use; other
                            ' exceptions from the delete reach the caller.
                            DeleteDirectory(exportPath)
                        Catch ex As IOException
                            Valid = False
                            MessageBox.Show("The file is currently open. Please close the file and try again.", "File Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    Case DialogResult.No
                        Valid = False
                End Select
            End If
        End If

        Return Valid
    End Function

    ''' <summary>
    ''' Deletes a folder tree depth-first. File attributes are reset to Normal so read-only files
    ''' can be deleted, subfolders are emptied recursively, and then the folder itself is removed. A
    ''' failure on that final Directory.Delete is ignored, but a failed file delete propagates.
    ''' </summary>
    Private Sub DeleteDirectory(targetDirectory As String)
        Dim files As String() = Directory.GetFiles(targetDirectory)
        Dim dirs As String() = Directory.GetDirectories(targetDirectory)

        For Each filePath As String In files
            File.SetAttributes(filePath, FileAttributes.Normal)
            File.Delete(filePath)
        Next

        For Each dir As String In dirs
            DeleteDirectory(dir)
        Next

        Try
            Directory.Delete(targetDirectory)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the profile row that matches both the name and sWorkstation; if no row matches,
    ''' nothing is changed. OLE DB binds ? markers by position, so the AddWithValue calls must stay
    ''' in the same order as the markers, and their names are ignored.
    ''' </summary>
    Public Sub SaveProfile(ProfileName As String)
        Dim cnBrateNo As New OleDb.OleDbConnection
        Dim cmdBrateNo As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim sName As String = ProfileName
        Dim ControlState As String = css.GetState
        Dim DeptFilter As String = DeptFilterList
        Dim ClassFilter As String = ClassFilterList

        cnBrateNo.ConnectionString = DBConStr
        cnBrateNo.Open()
        cmdBrateNo.Connection = cnBrateNo

        sSQL = "UPDATE ExportProfiles SET LastExport = ?, " & _
            "ControlState = ?, " & _
            "ClassFilterList = ?, " & _
            "DeptFilterList = ? ," & _
            "Username = ? ," & _
            "Password = ? " & _
            "WHERE [Name] = ? AND Workstation = ?"

        cmdBrateNo.CommandText = sSQL
        ' The last-export time is stored as a date only when LastExport parses as one; otherwise
        ' the column is set to NULL.
        cmdBrateNo.Parameters.AddWithValue("@LastExport", If(IsDate(LastExport), CObj(Date.Parse(LastExport)), DBNull.Value))
        ' If(x, "") replaces Nothing with an empty string, so no parameter is ever passed as
        ' Nothing.
        cmdBrateNo.Parameters.AddWithValue("@ControlState", If(ControlState, ""))
        cmdBrateNo.Parameters.AddWithValue("@ClassFilterList", If(ClassFilter, ""))
        cmdBrateNo.Parameters.AddWithValue("@DeptFilterList", If(DeptFilter, ""))
        cmdBrateNo.Parameters.AddWithValue("@Username", If(txtUsername.Text, ""))
        cmdBrateNo.Parameters.AddWithValue("@Password", If(txtPassword.Text, ""))
        cmdBrateNo.Parameters.AddWithValue("@Name", If(sName, ""))
        cmdBrateNo.Parameters.AddWithValue("@Workstation", If(sWorkstation, ""))
        cmdBrateNo.ExecuteNonQuery()

        cmdBrateNo.Dispose()
        cnBrateNo.Close()
        cnBrateNo.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the form, then applies the profile saved for the name in cboProfiles and this
    ''' workstation. If no row is found, the locals stay Nothing; VB treats Nothing as equal to "",
    ''' so both filters are cleared and LastExport becomes "".
    ''' </summary>
    Public Sub LoadProfile()
        Dim cnBrateNo As New OleDb.OleDbConnection
        Dim cmdBrateNo As New OleDb.OleDbCommand
        Dim rsBrateNo As OleDb.OleDbDataReader
        Dim sClassList As String
        Dim sDeptList As String
        Dim sControlState As String
        Dim sSQL As String
        Dim LastExportDate As String
        Dim sName As String
        Dim Username As String = String.Empty
        Dim Password As String = String.Empty

        ' Defaults are applied first so that settings a profile does not carry do not keep values
        ' from the previously loaded profile.
        Call setToDefaults()

        sName = cboProfiles.Text

        cnBrateNo.ConnectionString = DBConStr
        cnBrateNo.Open()
        cmdBrateNo.Connection = cnBrateNo

        sSQL = "SELECT * FROM ExportProfiles WHERE [Name] = ? AND Workstation = ?"
        cmdBrateNo.CommandText = sSQL
        cmdBrateNo.Parameters.AddWithValue("@Name", If(sName, ""))
        cmdBrateNo.Parameters.AddWithValue("@Workstation", If(sWorkstation, ""))
        rsBrateNo = cmdBrateNo.ExecuteReader

        If rsBrateNo.Read() Then
            ' Appending "" turns DBNull columns into empty strings.
            LastExportDate = rsBrateNo.Item("LastExport") & ""
            sDeptList = rsBrateNo.Item("DeptFilterList") & ""
            sClassList = rsBrateNo.Item("ClassFilterList") & ""
            sControlState = rsBrateNo.Item("ControlState") & ""
            Username = rsBrateNo.Item("Username") & ""
            Password = rsBrateNo.Item("Password") & ""
        End If

        If IsDate(LastExportDate) Then
            LastExport = LastExportDate
            ' The "since last export" option is enabled only when a valid date was stored;
            ' otherwise it is left as setToDefaults set it.
            radSinceLastExport.Enabled = True
        Else
            LastExport = ""
        End If

        DeptFilterList = sDeptList
        If DeptFilterList <> "" Then
            Call LoadDeptList()
        Else
            txtDeptFilter.Text = ""
        End If

        ClassFilterList = sClassList
        If ClassFilterList <> "" Then
            Call LoadClassList()
        Else
            txtClassFilter.Text = ""
        End If

        If sControlState <> "" Then
            ' Restores the state string that SaveProfile stored from css.GetState; an empty string
            ' leaves the defaults in place.
            css.SetState(sControlState)
        End If

        ' Makes sure one destination is checked, defaulting to the file system, so GetExportPath
        ' has a path to return.
        If Not (radExternalExport.Checked OrElse radFileSystemExport.Checked) Then
            radFileSystemExport.Checked = True
        End If
        txtUsername.Text = Username
        txtPassword.Text = Password

        ' When the data-export option is disabled, its sub-options are cleared so a saved profile
        ' cannot leave them ticked.
        If chkExportXML.Enabled = False Then
            chkExportXML.Checked = False
            chkIncludeParties.Checked = False
            chkIncludeLegals.Checked = False
            chkIncludeRelating.Checked = False
            chkIncludeExtended.Checked = False
        End If

        ' The reader and connection stay open until all the controls have been updated, then they
        ' are closed and disposed.
        rsBrateNo.Close()
        cmdBrateNo.Dispose()
        cnBrateNo.Close()
        cnBrateNo.Dispose()
    End Sub

End Class
End Namespace
