' Turns a list of document results into veteran discharge export rows on a background worker,
' shows them in a grid, and writes the visible grid columns to a dated CSV in a folder the user
' picks. The constructor starts the worker, whose DoWork fills DADSExportItems and reads the
' stored name source; RunWorkerCompleted, which runs only after DoWork finishes, selects the
' matching radio button, binds the grid and then clears IsLoading. While IsLoading is True the
' radio handlers do nothing, so the initial selection neither rewrites the stored option nor
' rebinds twice. After loading, each radio change saves the choice and reformats the grid to show
' either the grantee or the grantor name columns.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports BrateNo.Classes.Core
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.ImportExportEmail
Public Class DADSExportForm

#Region " Fields "

    ''' <summary>
    ''' Runs the row building off the UI thread; its two handlers are attached in the constructor
    ''' before it is started.
    ''' </summary>
    Private ReadOnly _dataFormatWorker As New System.ComponentModel.BackgroundWorker

#End Region

#Region " Constructors "

    ''' <summary>
    ''' exportItems must not be Nothing, since its Count is read here; the list itself is handed to
    ''' the worker as its argument.
    ''' </summary>
    Public Sub New(ByVal exportItems As List(Of DocumentResult))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler _dataFormatWorker.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf _handle_DataFormatWorker_DoWork)
        AddHandler _dataFormatWorker.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf _handle_DataFormatWorker_RunWorkerCompleted)

        ' format tblDADSExportItems to what we need
        Me.IsLoading = True
        ' The loading image appears only for more than 100 items, so 100 items leave it hidden and
        ' 101 show it.
        Me.PictureBoxLoading.Visible = exportItems.Count > 100
        Me._dataFormatWorker.RunWorkerAsync(exportItems)
    End Sub

#End Region
#Region " Properties "
    ''' <summary>
    ''' Filled only by the worker and appended to, never cleared; the grid binds to this same list
    ''' instance on every rebind.
    ''' </summary>
    Private Property DADSExportItems As New List(Of DADSExportItem)
    ''' <summary>
    ''' Blocks the radio button handlers until the first bind has finished.
    ''' </summary>
    Private Property IsLoading As Boolean
    ''' <summary>
    ''' Set by the worker from the stored option, defaulting to Grantee when the option is blank.
    ''' </summary>
    Private Property VetNameSource As DADSExportVetNameSources
#End Region
#Region " Handles "

    ''' <summary>
    ''' Exports whatever the grid currently shows, so the selected party's name parts and any user
    ''' edits go into the file.
    ''' </summary>
    Private Sub ButtonExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExport.Click

        Dim OFD As New FolderBrowserDialog
        OFD.Description = "Select the folder to export to"

        If OFD.ShowDialog(Me) = DialogResult.OK Then
            ' The name carries the current date as two-digit month, day and four-digit year, so a
            ' second export on the same day hits the existing-file prompt.
            Dim filename = String.Format("DADS Export {0}.csv", (Now.ToString("MM-dd-yyyy")))
            Dim saveOkay As Boolean = True
            'We have to hide these columns before exporting or 6 more unnecessary columns will be exported to the CSV
            GridViewExport.Columns("GrantorFullName").Visible = False
            GridViewExport.Columns("GranteeFullName").Visible = False

            Dim savePath = System.IO.Path.Combine(OFD.SelectedPath, filename)
            ' Cancelling the prompt, or a locked file that cannot be deleted, clears saveOkay and
            ' skips the export but still restores the columns below.
            If System.IO.File.Exists(savePath) Then
                Dim overwriteResult = MessageBox.Show(Me, String.Format("The file {0} already exists and will be overwritten if you choose to continue.", savePath), "File Exists", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If overwriteResult = Windows.Forms.DialogResult.OK Then
                    Try
                        System.IO.File.Delete(savePath)
                        ' Waits half a second after the delete before the export writes the same
                        ' path.
                        System.Threading.Thread.Sleep(500)
                    Catch ex As IO.IOException
                        MessageBox.Show(Me, String.Format("Unable to create .csv file: {0} - File is open. Please close the file and try again.", savePath), "File Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        saveOkay = False
                    End Try
                Else
                    saveOkay = False
                End If
            End If

            If saveOkay Then
                ' Because the full-name columns were hidden just above, only the split name fields
                ' of the selected party reach the CSV.
                Me.GridViewExport.ExportToCsv(savePath)

                MessageBox.Show(Me, String.Format("{0} created in {1}", filename, OFD.SelectedPath), "DADS CSV Created", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            'Toggle hidden columns back on
            If Me.RadioButtonGrantee.Checked = True Then
                GridViewExport.Columns("GranteeFullName").Visible = True
            Else
                GridViewExport.Columns("GrantorFullName").Visible = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' DateRecorded holds text in M/d/yyyy form, so plain text sorting would put month 10 before
    ''' month 2 because "1" sorts before "2"; parsing restores date order.
    ''' </summary>
    Private Sub GridViewExport_CustomColumnSort(ByVal sender As Object, ByVal e As CustomColumnSortEventArgs) Handles GridViewExport.CustomColumnSort
        If e.Column.FieldName.Equals("DateRecorded") Then

            ' Parsing uses the current culture and throws if a value is not a date; other columns
            ' leave Handled False and keep the default sort.
            Dim value1 = DateTime.Parse(CStr(e.Value1))
            Dim value2 = DateTime.Parse(CStr(e.Value2))

            e.Handled = True
            e.Result = value1.CompareTo(value2)

        End If
    End Sub

    Private Sub GridViewExport_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewExport.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    ''' <summary>
    ''' Switching fires both radio handlers, one for the button turning off; the Checked test lets
    ''' only the newly selected one save and rebind.
    ''' </summary>
    Private Sub RadioButtonGrantee_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonGrantee.CheckedChanged
        If Me.IsLoading = False AndAlso Me.RadioButtonGrantee.Checked Then
            _handleNameSourceChanged()
        End If
    End Sub

    Private Sub RadioButtonGrantor_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonGrantor.CheckedChanged
        If Me.IsLoading = False AndAlso Me.RadioButtonGrantor.Checked Then
            _handleNameSourceChanged()
        End If
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' An error raised in DoWork, such as a non-numeric stored name source, lands here, and the
    ''' export button stays disabled for the rest of the form's life.
    ''' </summary>
    Private Sub _handle_DataFormatWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            Me.PictureBoxLoading.Visible = False
            Me.ButtonExport.Enabled = False
            MessageBox.Show(Me, String.Format("Unable to load the export records: {0}", e.Error.Message), "DADS Export", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' grid gets data on load
        If VetNameSource = DADSExportVetNameSources.Grantee Then
            RadioButtonGrantee.Checked = True
        Else
            RadioButtonGrantor.Checked = True
        End If
        Me.PictureBoxLoading.Visible = False
        _BindAndFormatGrid()
        LabelRecordCount.Text = String.Format("Total Records: {0}", DADSExportItems.Count)
        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' An argument that is not a list of DocumentResult adds no rows, and the form then shows zero
    ''' records.
    ''' </summary>
    Private Sub _handle_DataFormatWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim documentResults = TryCast(e.Argument, List(Of DocumentResult))
        If documentResults IsNot Nothing Then
            Dim utilService As New BrateNo.Services.UtilitiesService(modMain.SqlConnectionString)
            Dim docService As New BrateNo.Services.DocumentService(modMain.SqlConnectionString)
            Dim countyName = utilService.GetOption(New OptionCriteria("county_name"))
            Dim configVetNameSource = utilService.GetOption(New OptionCriteria("dads_export_vet_name_source"))
            If String.IsNullOrWhiteSpace(configVetNameSource) Then
                Me.VetNameSource = DADSExportVetNameSources.Grantee
            Else
                ' The option is stored as the enum's integer text, as written by
                ' _handleNameSourceChanged; CInt throws on any other text.
                Me.VetNameSource = CType(CInt(configVetNameSource), DADSExportVetNameSources)
            End If
            ' Rows are ordered by recorded date, then document number, before being added, which
            ' fixes the grid's initial order.
            For Each result In documentResults.OrderBy(Function(item) item.Recorded).ThenBy(Function(item) item.DocNumber).ToList()
                Dim tblDADSExportItem As New DADSExportItem
                tblDADSExportItem.CountyMilitaryDischargeID = result.DocNumber
                tblDADSExportItem.DateRecorded = result.Recorded.ToString("M/d/yyyy")
                'Grantee variables
                tblDADSExportItem.GranteeFirstName = utilService.GetFirstNameFromFullNameString(result.Grantee, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GranteeLastName = utilService.GetLastNameFromFullNameString(result.Grantee, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GranteeMiddleName = utilService.GetMiddleNameFromFullNameString(result.Grantee, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GranteeSuffix = utilService.GetSuffixFromFullNameString(result.Grantee, NameFormats.LastFirstMiddleSuffix)
                'Grantor variables
                tblDADSExportItem.GrantorFirstName = utilService.GetFirstNameFromFullNameString(result.Grantor, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GrantorLastName = utilService.GetLastNameFromFullNameString(result.Grantor, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GrantorMiddleName = utilService.GetMiddleNameFromFullNameString(result.Grantor, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.GrantorSuffix = utilService.GetSuffixFromFullNameString(result.Grantor, NameFormats.LastFirstMiddleSuffix)
                tblDADSExportItem.CountyName = countyName
                ' The veteran birth date field is filled from the document's UCC description.
                tblDADSExportItem.VetBirthDate = docService.GetUCCDescription(result.DocID)
                tblDADSExportItem.Comments = docService.GetDocumentNotes(result.DocID)
                ' Full names feed the full-name columns that are shown on screen but hidden while
                ' exporting.
                tblDADSExportItem.GrantorFullName = result.Grantor
                tblDADSExportItem.GranteeFullName = result.Grantee
                Me.DADSExportItems.Add(tblDADSExportItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the same list and resets column visibility, order, captions and edit rights for the
    ''' selected party; called on first load and after each source change.
    ''' </summary>
    Private Sub _BindAndFormatGrid()
        GridControlExport.DataSource = DADSExportItems

        ''Need to set these as hidden, rather than not-setting the .Visible
        ''correctly, as .Visible -->True does not allow drag-n-drop into
        ''field headers
        GridViewExport.Columns("DateRecorded").SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        ' Caps the notes column so BestFitColumns below cannot widen it past 125 pixels.
        GridViewExport.Columns("Comments").MaxWidth = 125
        If Me.RadioButtonGrantee.Checked Then
            GridViewExport.Columns("GranteeFullName").Visible = True
            GridViewExport.Columns("GranteeFirstName").Visible = True
            GridViewExport.Columns("GranteeMiddleName").Visible = True
            GridViewExport.Columns("GranteeLastName").Visible = True
            GridViewExport.Columns("GranteeSuffix").Visible = True
            ' Indices 2 to 5 put the name parts right after the first two columns; the full-name
            ' column's position is left as the grid places it.
            GridViewExport.Columns("GranteeFirstName").VisibleIndex = 2
            GridViewExport.Columns("GranteeMiddleName").VisibleIndex = 3
            GridViewExport.Columns("GranteeLastName").VisibleIndex = 4
            GridViewExport.Columns("GranteeSuffix").VisibleIndex = 5
            GridViewExport.Columns("GrantorFullName").Visible = False
            GridViewExport.Columns("GrantorFirstName").Visible = False
            GridViewExport.Columns("GrantorMiddleName").Visible = False
            GridViewExport.Columns("GrantorLastName").Visible = False
            GridViewExport.Columns("GrantorSuffix").Visible = False
        Else
            GridViewExport.Columns("GrantorFullName").Visible = True
            GridViewExport.Columns("GrantorFirstName").Visible = True
            GridViewExport.Columns("GrantorMiddleName").Visible = True
            GridViewExport.Columns("GrantorLastName").Visible = True
            GridViewExport.Columns("GrantorSuffix").Visible = True
            GridViewExport.Columns("GrantorFirstName").VisibleIndex = 2
            GridViewExport.Columns("GrantorMiddleName").VisibleIndex = 3
            GridViewExport.Columns("GrantorLastName").VisibleIndex = 4
            GridViewExport.Columns("GrantorSuffix").VisibleIndex = 5
            GridViewExport.Columns("GranteeFullName").Visible = False
            GridViewExport.Columns("GranteeFirstName").Visible = False
            GridViewExport.Columns("GranteeMiddleName").Visible = False
            GridViewExport.Columns("GranteeLastName").Visible = False
            GridViewExport.Columns("GranteeSuffix").Visible = False
        End If
        ' arbitrarily readonly first and second column
        GridViewExport.Columns(0).OptionsColumn.AllowEdit = False
        GridViewExport.Columns(1).OptionsColumn.AllowEdit = False

        ' Full names are shown only for reference and cannot be edited, so edits to names happen
        ' in the exported split fields.
        GridViewExport.Columns("GranteeFullName").OptionsColumn.AllowEdit = False
        GridViewExport.Columns("GrantorFullName").OptionsColumn.AllowEdit = False

        ' Both parties get the same captions because only one set is visible at a time, so the CSV
        ' headers read the same whichever source is chosen.
        GridViewExport.Columns("GranteeFirstName").Caption = "Vet First Name"
        GridViewExport.Columns("GranteeMiddleName").Caption = "Vet Middle Name"
        GridViewExport.Columns("GranteeLastName").Caption = "Vet Last Name"
        GridViewExport.Columns("GranteeSuffix").Caption = "Vet Suffix"

        GridViewExport.Columns("GrantorFirstName").Caption = "Vet First Name"
        GridViewExport.Columns("GrantorMiddleName").Caption = "Vet Middle Name"
        GridViewExport.Columns("GrantorLastName").Caption = "Vet Last Name"
        GridViewExport.Columns("GrantorSuffix").Caption = "Vet Suffix"

        ' Runs last so widths fit the columns and captions just made visible.
        GridViewExport.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Saves the choice as the enum's integer text so the next opening of the form starts with the
    ''' same party, then reformats the grid.
    ''' </summary>
    Private Sub _handleNameSourceChanged()
        Dim utilService As New BrateNo.Services.UtilitiesService(modMain.SqlConnectionString)
        If Me.RadioButtonGrantee.Checked Then
            utilService.SetOption(New OptionCriteria("dads_export_vet_name_source") With {.OptionValue = CStr(DADSExportVetNameSources.Grantee)})
        Else

            utilService.SetOption(New OptionCriteria("dads_export_vet_name_source") With {.OptionValue = CStr(DADSExportVetNameSources.Grantor)})
        End If
        _BindAndFormatGrid()
    End Sub

    ''' <summary>
    ''' Keeps the loading image centred in the client area and the record count label 38 pixels
    ''' above the bottom edge.
    ''' </summary>
    Private Sub DADSExportForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        PictureBoxLoading.Left = CInt((Me.ClientSize.Width - PictureBoxLoading.Width) / 2)
        PictureBoxLoading.Top = CInt((Me.ClientSize.Height - PictureBoxLoading.Height) / 2)
        LabelRecordCount.Top = Me.ClientSize.Height - 38
    End Sub

#End Region

End Class
End Namespace
