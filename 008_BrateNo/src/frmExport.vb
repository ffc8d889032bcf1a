' Backs the export dialog. On load it reads the user's rights and licensing to decide which export
' options can be used, registers the option controls with css, gives dtExport its columns and
' rewrites captions with the book and page labels. The browse button fills txtPath from a folder
' picker. GetDocsSince queries the documents database for IDs of documents changed, or logged as
' events, between a given time and now, and returns them as strings. The load handler needs Docs,
' css and dtExport to already refer to objects when the form loads.
Namespace BrateNo
Partial Public Class frmExport
    Inherits BratenoFormTemplate
    ''' <summary>
    ''' Documents given to the form. When it holds none, the grid-contents option is disabled at
    ''' load.
    ''' </summary>
    Friend Docs As Collection
    Private css As ControlStateSerialization
    Private LastExport As String
    Private dtExport As DataTable
    ''' <summary>
    ''' Set once at load from the security service. It decides whether the private-images option can
    ''' be used.
    ''' </summary>
    Private _authorizedToViewPrivateImages As Boolean

    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents fbBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkExportRestricted As System.Windows.Forms.CheckBox
    Friend WithEvents chkBurnRedact As System.Windows.Forms.CheckBox
    Friend WithEvents chkZip As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiPageTIFFs As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportXML As System.Windows.Forms.CheckBox
    Friend WithEvents radSinceLastExport As System.Windows.Forms.RadioButton
    Friend WithEvents radGridContents As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeExtended As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeRelating As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeLegals As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeParties As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportImages As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportNonValidated As System.Windows.Forms.CheckBox
    Friend WithEvents radBookFileStructure As System.Windows.Forms.RadioButton
    Friend WithEvents radFlattenFileStructure As System.Windows.Forms.RadioButton
    Friend WithEvents radStandardFileStructure As System.Windows.Forms.RadioButton
    Friend WithEvents chkExportPrivateImages As System.Windows.Forms.CheckBox
    Friend WithEvents radExternalExport As System.Windows.Forms.RadioButton
    Friend WithEvents radFileSystemExport As System.Windows.Forms.RadioButton
    Friend WithEvents cboFormat As System.Windows.Forms.ComboBox
    Friend WithEvents radOther As System.Windows.Forms.RadioButton
    Friend WithEvents radXML As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeRelatedImages As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseBookPage As System.Windows.Forms.CheckBox
    Friend WithEvents SavePDFCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PreserveFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UsePassiveFtpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonLoadOtherWorkstationProfile As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnClassFilter As System.Windows.Forms.Button
    Friend WithEvents btnDeptFilter As System.Windows.Forms.Button
    Friend WithEvents chkFlattenImageStructure As System.Windows.Forms.CheckBox
    Friend WithEvents txtFtp As System.Windows.Forms.TextBox

    Private Sub frmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ss As Services.SecurityService = New Services.SecurityService(SqlConnectionString)
        ' This right is checked against the database through SqlConnectionString, unlike the
        ' HasRights checks below, which read the in-memory user.
        _authorizedToViewPrivateImages = ss.IsUserAuthorized(CurrentUser.UserName, "img_view_private")

        ' The export choices are registered with css one by one. The labels, panels, txtFtp,
        ' chkFlattenImageStructure and the passive FTP box are not registered.
        css.AddControl(radGridContents)
        css.AddControl(radSinceLastExport)
        css.AddControl(chkExportRestricted)
        css.AddControl(chkExportNonValidated)
        css.AddControl(txtPath)
        css.AddControl(chkZip)
        css.AddControl(PreserveFilesCheckBox)
        css.AddControl(radBookFileStructure)
        css.AddControl(radFlattenFileStructure)
        css.AddControl(radStandardFileStructure)
        css.AddControl(chkExportImages)
        css.AddControl(chkBurnRedact)
        css.AddControl(chkMultiPageTIFFs)
        css.AddControl(SavePDFCheckBox)
        css.AddControl(chkExportPrivateImages)
        css.AddControl(chkIncludeRelatedImages)
        css.AddControl(chkExportXML)
        css.AddControl(chkIncludeParties)
        css.AddControl(chkIncludeLegals)
        css.AddControl(chkIncludeRelating)
        css.AddControl(chkIncludeExtended)
        css.AddControl(chkUseBookPage)
        css.AddControl(radExternalExport)
        css.AddControl(radFileSystemExport)
        css.AddControl(radXML)
        css.AddControl(radOther)
        css.AddControl(cboFormat)

        chkExportPrivateImages.Enabled = _authorizedToViewPrivateImages

        ' Checked only when the stored option equals "yes". Any other value leaves the box
        ' unchecked.
        UsePassiveFtpCheckBox.Checked = AppOptions.GetOption("use_passive_ftp") = "yes"

        'only export restricted docs if user is authorized to view restricted
        chkExportRestricted.Enabled = CurrentUser.HasRights("view_res")


        'only show preserving option to those who have rights
        'checks rights on the existing User object and doesn't touch the DB
        PreserveFilesCheckBox.Tag = CurrentUser.HasRights("allow_preserve_export") 'lets store if the chkbox will be enabled
        ' The Tag keeps the Boolean right so it can be read back with CBool. Without the right the
        ' box is also unchecked, so a state set earlier cannot stay on while disabled.
        If Not CBool(PreserveFilesCheckBox.Tag) Then
            PreserveFilesCheckBox.Enabled = False
            PreserveFilesCheckBox.Checked = False
        End If

        ' Licensing gates all XML-related options. When unlicensed, every dependent control is
        ' disabled and XML export is forced off.
        chkExportXML.Enabled = IsLicensedFor("XX")
        If Not chkExportXML.Enabled Then
            radXML.Enabled = False
            radOther.Enabled = False
            chkIncludeParties.Enabled = False
            chkIncludeLegals.Enabled = False
            chkIncludeRelating.Enabled = False
            chkIncludeExtended.Enabled = False
            cboFormat.Enabled = False
            chkExportXML.Checked = False
        End If

        ' This must run after the licensing block. When unlicensed, Checked was just forced False,
        ' so these lines keep the XML controls disabled. When licensed, the XML radio and its four
        ' include boxes follow whether XML export is checked.
        radXML.Enabled = chkExportXML.Checked
        chkIncludeExtended.Enabled = radXML.Enabled
        chkIncludeLegals.Enabled = radXML.Enabled
        chkIncludeParties.Enabled = radXML.Enabled
        chkIncludeRelating.Enabled = radXML.Enabled

        ' The same rule applies to the other-format choice. The format list is usable only while
        ' radOther is enabled.
        radOther.Enabled = chkExportXML.Checked
        cboFormat.Enabled = radOther.Enabled

        ' With no documents passed in there is no grid to export, so that choice is blocked.
        If Docs.Count = 0 Then radGridContents.Enabled = False
        LoadProfiles()
        LoadExportFormats()
        ' Six columns are added without a type, so each defaults to holding String values.
        dtExport.Columns.Add("Docs")
        dtExport.Columns.Add("Pages")
        dtExport.Columns.Add("Images")
        dtExport.Columns.Add("XMLDataFiles")
        dtExport.Columns.Add("TIFFiles")
        dtExport.Columns.Add("ExportTime")

        'set captions to use current book/page labels
        chkUseBookPage.Text = "Use " & BookLabel & "-" & PageLabel & " file naming convention"
        ' If BookLabel is "Volume", this reads "Volume structure (files in subfolders by Volume)".
        radBookFileStructure.Text = BookLabel & " structure (files in subfolders by " & BookLabel & ")"
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With fbBrowse
            .Description = "Browse for export folder"
            ' Only OK replaces the path. Cancelling keeps whatever txtPath already held.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then txtPath.Text = .SelectedPath
        End With
    End Sub

    ''' <summary>
    ''' The parameter shadows the LastExport field. The result holds DocIDs as strings, in DocID
    ''' order, and is empty when nothing matched.
    ''' </summary>
    Public Function GetDocsSince(ByVal LastExport As Date) As Collection
        Dim cn As New OleDb.OleDbConnection, cmd As New OleDb.OleDbCommand(), DR As OleDb.OleDbDataReader
        Dim ColDocs As New Collection
        ' Both bounds are sent as typed date parameters, so no text format is involved.
        Dim strLastExportDate As Date = LastExport
        ' Now is read once, so both halves of the query share the same upper bound.
        Dim strNow As Date = Now
        Try
        cn.ConnectionString = DBConStr : cn.Open()
        cmd.Connection = cn
        ' BETWEEN includes both ends. UNION merges document edits with event-log rows whose
        ' ItemType is 2 and drops duplicate IDs. For example, a document edited at 10:00 and
        ' logged at 11:00, in a 09:00 to 17:00 window, appears once.
        Dim strSQL As String = "SELECT DocID FROM Documents WHERE LastModDateTime BETWEEN ? AND ? " & _
"UNION SELECT ItemID AS DocID FROM EventLog WHERE EventDateTime BETWEEN ? AND ? " & _
"AND ItemType = 2 ORDER BY DocID"
        cmd.CommandText = strSQL
        ' OleDb binds "?" placeholders by position, so the four parameters must stay in this
        ' order: start, end, start, end.
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = strLastExportDate
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = strNow
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = strLastExportDate
        cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = strNow
        DR = cmd.ExecuteReader
        While DR.Read
            ' Concatenating with "" turns the value into a String. A null DocID becomes an empty
            ' string.
            ColDocs.Add(DR.Item("DocID") & "")
        End While
        Finally
            ' DR is still Nothing if the connection or query failed, so it is closed only when
            ' set. Any exception still propagates after this cleanup.
            If DR IsNot Nothing Then DR.Close()
            cmd.Dispose() : cn.Close() : cn.Dispose()
        End Try
        Return ColDocs
    End Function

End Class
End Namespace
