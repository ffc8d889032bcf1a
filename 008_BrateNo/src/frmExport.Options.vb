' Manages the export options on the export form: it shows the chosen department and class filters
' by name, keeps dependent controls enabled or disabled as their parent options change, and saves,
' deletes or copies export profiles for each workstation. Filter lists are comma-separated ID
' strings that AddIdListParameters turns into positional OleDb parameters for an IN clause.
' Profile dialogs are shown modally with a handler attached first. When that handler runs, it
' reloads the profile combo, selects the affected profile and then detaches itself. Paired
' checkbox handlers keep PDF output and multi-page TIFF output from both being checked.
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO.Lookups
Imports AlbeTec.POCO.Xml
Imports BrateNo.Forms.ImportExportEmail
Imports BrateNo.Common.Arguments
Imports BrateNoControlLibrary

Namespace BrateNo
Partial Public Class frmExport
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Workstation value that AddProfileIfNeeded uses both to look up and to insert a profile row;
    ''' Nothing is written as an empty string.
    ''' </summary>
    Private sWorkstation As String
    ''' <summary>
    ''' Handed to SetCaps by both the Enter and Leave handlers of the password box, so both calls
    ''' work on the same field.
    ''' </summary>
    Private _originalCapsOn As Boolean?
    ''' <summary>
    ''' Kept in a field so the ExportProfileCopied handler can detach itself and close the dialog
    ''' that raised it.
    ''' </summary>
    Private _selectExistingProfilesForm As SelectExistingExportProfileForm
    ''' <summary>
    ''' Kept in a field so the UserClosedForm handler can detach itself and close the dialog once
    ''' the user confirms.
    ''' </summary>
    Private _saveExistingProfileAsForm As SaveExportProfileAsForm

    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblFtp As System.Windows.Forms.Label
    Friend WithEvents ButtonDeleteProfile As System.Windows.Forms.Button

#Region "Methods"

    ''' <summary>
    ''' Shows the names of the departments in DeptFilterList, sorted by name and joined with ", ".
    ''' For example, the IDs "3, 7" become "IN (?, ?)" with two parameters. If the list is empty,
    ''' the clause is "IN (NULL)", no rows come back and the box is left blank.
    ''' </summary>
    Public Sub LoadDeptList()
        Dim sList As String
        Dim oConn As New OleDb.OleDbConnection
        Dim oCmd As New OleDb.OleDbCommand
        Dim oRst As OleDb.OleDbDataReader

        oConn.ConnectionString = DBConStr
        oConn.Open()
        oCmd.Connection = oConn

        oCmd.CommandText = "SELECT DeptName FROM Departments WHERE DeptID IN (" & AddIdListParameters(oCmd, DeptFilterList) & ") ORDER BY DeptName"
        oRst = oCmd.ExecuteReader
        Do While oRst.Read
            ' sList starts as Nothing, and VB treats Nothing as equal to "", so the first name
            ' gets no leading separator.
            If sList <> "" Then sList = sList & ", "
            ' Appending "" turns a DBNull name into an empty string instead of raising an error.
            sList = sList & (oRst("DeptName") & "")
        Loop
        oRst.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        Me.txtDeptFilter.Text = sList

    End Sub

    ''' <summary>
    ''' Same pattern as LoadDeptList, but it reads ClassFilterList and fills txtClassFilter with
    ''' class names.
    ''' </summary>
    Public Sub LoadClassList()

        Dim sList As String
        Dim oConn As New OleDb.OleDbConnection
        Dim oCmd As New OleDb.OleDbCommand
        Dim oRst As OleDb.OleDbDataReader

        oConn.ConnectionString = DBConStr
        oConn.Open()
        oCmd.Connection = oConn

        oCmd.CommandText = "SELECT ClassName FROM Classes WHERE ClassID IN (" & AddIdListParameters(oCmd, ClassFilterList) & ") ORDER BY ClassName"
        oRst = oCmd.ExecuteReader
        Do While oRst.Read
            If sList <> "" Then sList = sList & ", "
            sList = sList & (oRst("ClassName") & "")
        Loop
        oRst.Close()
        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()

        txtClassFilter.Text = sList
    End Sub

    ''' <summary>
    ''' Adds one Long parameter per ID and returns the matching placeholders. For example, "12, ,5"
    ''' yields the parameters 12 and 5 and returns "?, ?". OleDb binds by position, so parameters
    ''' and placeholders are added in the same order. A non-numeric entry throws FormatException
    ''' before any query runs.
    ''' </summary>
    Private Shared Function AddIdListParameters(ByVal cmd As OleDb.OleDbCommand, ByVal idList As String) As String
        Dim placeholders As New List(Of String)
        For Each part As String In (idList & "").Split(","c)
            Dim trimmed As String = part.Trim()
            If trimmed = "" Then Continue For
            Dim id As Long
            If Not Long.TryParse(trimmed, id) Then
                Throw New FormatException("Invalid ID in filter list.")
            End If
            cmd.Parameters.AddWithValue("?", id)
            placeholders.Add("?")
        Next
        ' An empty or Nothing list gives "NULL", so the SQL becomes "IN (NULL)". That stays valid
        ' and matches no rows, where "IN ()" would be a syntax error.
        If placeholders.Count = 0 Then Return "NULL"
        Return String.Join(", ", placeholders)
    End Function

    ''' <summary>
    ''' Builds one combo item per ExportFormats value, storing the integer as Value and the enum
    ''' description as the displayed text.
    ''' </summary>
    Public Sub LoadExportFormats()
        Dim comboItems = New List(Of StandardComboBoxItem)
        For Each format As ExportFormats In [Enum].GetValues(GetType(ExportFormats))
            comboItems.Add(New StandardComboBoxItem(CInt(format), EnumHelpers.GetEnumDescription(format)))
        Next
        cboFormat.DataSource = comboItems
        cboFormat.DisplayMember = "DisplayText"
        cboFormat.ValueMember = "Value"
    End Sub


    ''' <summary>
    ''' Index 0 turns off the delete button. LoadProfile then fills the controls from the newly
    ''' selected profile.
    ''' </summary>
    Private Sub cboProfiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProfiles.SelectedIndexChanged
        ' Cannot delete the first profile.
        ButtonDeleteProfile.Enabled = Not (cboProfiles.SelectedIndex = 0)

        LoadProfile()
    End Sub

    ''' <summary>
    ''' Each image sub-option follows chkExportImages. Private images also need
    ''' _authorizedToViewPrivateImages, so an unauthorised user never gets that box enabled.
    ''' </summary>
    Private Sub chkExportImages_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExportImages.CheckedChanged
        chkBurnRedact.Enabled = chkExportImages.Checked
        chkMultiPageTIFFs.Enabled = chkExportImages.Checked
        SavePDFCheckBox.Enabled = chkExportImages.Checked
        chkIncludeRelatedImages.Enabled = chkExportImages.Checked
        chkExportPrivateImages.Enabled = chkExportImages.Checked AndAlso _authorizedToViewPrivateImages
    End Sub

    ''' <summary>
    ''' The include boxes follow radXML rather than chkExportXML, and cboFormat follows radOther.
    ''' When XML export is off, both are then forced off and cleared.
    ''' </summary>
    Private Sub chkExportXML_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExportXML.CheckedChanged
        chkIncludeParties.Enabled = radXML.Checked
        chkIncludeLegals.Enabled = radXML.Checked
        chkIncludeRelating.Enabled = radXML.Checked
        chkIncludeExtended.Enabled = radXML.Checked

        radXML.Enabled = chkExportXML.Checked
        radOther.Enabled = chkExportXML.Checked

        cboFormat.Enabled = radOther.Checked

        ' Unchecking clears the include choices and the format text. Checking XML export again
        ' does not bring them back.
        If chkExportXML.Checked = False Then
            chkIncludeRelating.Enabled = False
            chkIncludeRelating.Checked = False
            chkIncludeParties.Enabled = False
            chkIncludeParties.Checked = False
            chkIncludeLegals.Enabled = False
            chkIncludeLegals.Checked = False
            chkIncludeExtended.Enabled = False
            chkIncludeExtended.Checked = False
            cboFormat.Enabled = False
            cboFormat.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The current profile name is offered as the default. The handler is attached before
    ''' ShowDialog so it is in place when the dialog raises UserClosedForm.
    ''' </summary>
    Private Sub btnSaveProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveProfile.Click
        Dim exportProfileName = cboProfiles.Text
        _saveExistingProfileAsForm = New SaveExportProfileAsForm(exportProfileName)
        AddHandler _saveExistingProfileAsForm.UserClosedForm, AddressOf _saveExistingProfileAsForm_UserClosedForm
        _saveExistingProfileAsForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' On OK with a non-blank name, it makes sure a row exists, saves the controls into it, reloads
    ''' the list and reselects the item whose DisplayText matches the name exactly.
    ''' </summary>
    Private Sub _saveExistingProfileAsForm_UserClosedForm(args As SaveExportProfileAsEventArgs)
        If args.Result = DialogResult.OK Then
            If Not String.IsNullOrWhiteSpace(args.ProfileName) Then
                AddProfileIfNeeded(args.ProfileName)
                SaveProfile(args.ProfileName)

                LoadProfiles()

                Dim exportProfileList = CType(cboProfiles.DataSource, List(Of StandardComboBoxItem))
                Dim exportProfileItem = exportProfileList.SingleOrDefault(Function(item) item.DisplayText.Equals(args.ProfileName))
                If exportProfileItem IsNot Nothing Then
                    cboProfiles.SelectedItem = exportProfileItem
                End If
            End If

            ' The handler is detached and the dialog closed only on OK.
            RemoveHandler _saveExistingProfileAsForm.UserClosedForm, AddressOf _saveExistingProfileAsForm_UserClosedForm
            _saveExistingProfileAsForm.Close()
            _saveExistingProfileAsForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inserts a profile row only when none exists for this name and workstation. The same name on
    ''' another workstation gets its own row.
    ''' </summary>
    Public Sub AddProfileIfNeeded(ProfileName As String)
        Dim oConn As New OleDb.OleDbConnection
        Dim oCmd As New OleDb.OleDbCommand
        Dim sSQL As String

        oConn.ConnectionString = DBConStr
        oConn.Open()
        oCmd.Connection = oConn

        sSQL = "IF NOT EXISTS (SELECT ProfileID FROM ExportProfiles WHERE [Name] = ? AND Workstation = ?) " & _
        "INSERT INTO ExportProfiles ([Name], [Workstation]) VALUES (?, ?)"
        oCmd.CommandText = sSQL
        ' OleDb ignores these parameter names and binds by position. The order therefore has to be
        ' name and workstation for the EXISTS check, then name and workstation again for the
        ' INSERT.
        oCmd.Parameters.AddWithValue("@Name", If(ProfileName, String.Empty))
        oCmd.Parameters.AddWithValue("@Workstation", If(sWorkstation, String.Empty))
        oCmd.Parameters.AddWithValue("@NewName", If(ProfileName, String.Empty))
        oCmd.Parameters.AddWithValue("@NewWorkstation", If(sWorkstation, String.Empty))
        oCmd.ExecuteNonQuery()

        oCmd.Dispose()
        oConn.Close()
        oConn.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the current list into the filter dialog and takes the edited list back only on OK. If
    ''' the returned list is empty, LoadDeptList is not called and txtDeptFilter keeps its previous
    ''' text.
    ''' </summary>
    Private Sub btnDeptFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeptFilter.Click
        Dim oDeptFilter As New frmExportDeptFilter

        oDeptFilter.FilterList = DeptFilterList
        oDeptFilter.LoadFilterSet()

        If oDeptFilter.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            DeptFilterList = oDeptFilter.FilterList
            If DeptFilterList & "" <> "" Then LoadDeptList()
        End If
    End Sub

    ''' <summary>
    ''' Works like the department filter. When the returned class list is empty, txtClassFilter
    ''' keeps its previous text.
    ''' </summary>
    Private Sub btnClassFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClassFilter.Click

        Dim ClassFilter As New frmExportClassFilter
        ClassFilter.ClassFilterList = ClassFilterList
        ClassFilter.LoadFilterSet()

        If ClassFilter.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ClassFilterList = ClassFilter.ClassFilterList
            If ClassFilterList & "" <> "" Then LoadClassList()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub radExport_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radFileSystemExport.CheckedChanged, radExternalExport.CheckedChanged

        Dim oRad As RadioButton = CType(sender, RadioButton)

        If oRad.Name = radFileSystemExport.Name AndAlso radFileSystemExport.Checked Then
            txtUsername.Enabled = False
            txtPassword.Enabled = False
            chkZip.Enabled = True
            lblFtp.Visible = False
            txtPath.Width = 294
            txtPath.Left = 14

            'copy over the state that the preserve files checkbox was in 
            PreserveFilesCheckBox.Enabled = True And CBool(Me.PreserveFilesCheckBox.Tag)
            PreserveFilesCheckBox.Checked = PreserveFilesCheckBox.Enabled

            Me.UsePassiveFtpCheckBox.Visible = False
        ElseIf oRad.Name = radExternalExport.Name AndAlso radExternalExport.Checked Then
            txtUsername.Enabled = True
            txtPassword.Enabled = True
            chkZip.Checked = True
            chkZip.Enabled = False
            lblFtp.Visible = True
            lblFtp.Text = "ftp://"
            txtPath.Width = 267
            txtPath.Left = 41

            Me.PreserveFilesCheckBox.Enabled = False
            Me.PreserveFilesCheckBox.Checked = False

            Me.UsePassiveFtpCheckBox.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Setting these values fires the matching CheckedChanged handlers, so dependent controls are
    ''' enabled or disabled as if the user had clicked. The defaults are file-system export, images
    ''' exported with redaction burned in, and the standard file structure.
    ''' </summary>
    Private Sub setToDefaults()

        chkExportRestricted.Checked = False
        chkExportNonValidated.Checked = False
        txtDeptFilter.Text = String.Empty
        txtClassFilter.Text = String.Empty

        radFileSystemExport.Checked = True
        radExternalExport.Checked = False
        txtUsername.Text = String.Empty
        txtPassword.Text = String.Empty
        txtPath.Text = String.Empty
        chkZip.Checked = False

        chkExportImages.Checked = True
        chkBurnRedact.Checked = True

        chkMultiPageTIFFs.Checked = False
        chkExportPrivateImages.Checked = False
        chkExportXML.Checked = False
        chkIncludeParties.Checked = False
        chkIncludeRelating.Checked = False
        chkIncludeExtended.Checked = False

        radStandardFileStructure.Checked = True
        radFlattenFileStructure.Checked = False
        radBookFileStructure.Checked = False

    End Sub

    ''' <summary>
    ''' Turns the include options on only while the XML format is chosen.
    ''' </summary>
    Private Sub radXML_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radXML.CheckedChanged
        chkIncludeExtended.Enabled = radXML.Checked
        chkIncludeLegals.Enabled = radXML.Checked
        chkIncludeParties.Enabled = radXML.Checked
        chkIncludeRelating.Enabled = radXML.Checked
    End Sub

    ''' <summary>
    ''' Choosing another format forces file-system export and disables the external destination.
    ''' Choosing XML again enables it.
    ''' </summary>
    Private Sub radOther_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radOther.CheckedChanged
        cboFormat.Enabled = radOther.Checked
        If radOther.Checked Then
            radFileSystemExport.Checked = True
            radExternalExport.Enabled = False
        Else
            radExternalExport.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Hides the progress picture and bar, resets the bar to zero, restores the default cursor, and
    ''' re-enables the profile, group box and button controls.
    ''' </summary>
    Public Sub ResetFormState()
        picMain.Visible = False
        pbMain.Value = 0
        pbMain.Visible = False
        Cursor = Cursors.Default
        cboProfiles.Enabled = True
        btnSaveProfile.Enabled = True
        gbDocs.Enabled = True
        gbFilter.Enabled = True
        gbDestination.Enabled = True
        gbOptions.Enabled = True
        btnExport.Enabled = True
        btnCancel.Enabled = True
    End Sub

#End Region
#Region "Controls"
#End Region

    ''' <summary>
    ''' Setting the other box to False fires its handler, which does nothing when its box is
    ''' unchecked, so the pair cannot loop.
    ''' </summary>
    Private Sub SavePDFCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePDFCheckBox.CheckedChanged
        If SavePDFCheckBox.Checked = True Then
            chkMultiPageTIFFs.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the PDF handler: checking multi-page TIFFs unchecks PDF output.
    ''' </summary>
    Private Sub chkMultiPageTIFFs_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMultiPageTIFFs.CheckedChanged
        If chkMultiPageTIFFs.Checked = True Then
            SavePDFCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' SetCaps is called with True on entering the password box and with False on leaving it.
    ''' </summary>
    Private Sub txtPassword_Enter(sender As Object, e As EventArgs) Handles txtPassword.Enter
        SetCaps(True, _originalCapsOn)
    End Sub

    Private Sub txtPassword_Leave(sender As Object, e As EventArgs) Handles txtPassword.Leave
        SetCaps(False, _originalCapsOn)
    End Sub

    ''' <summary>
    ''' Deletes the profile by the Value of the selected item, using SqlConnectionString rather than
    ''' DBConStr, then reloads the profile list.
    ''' </summary>
    Private Sub ButtonDeleteProfile_Click(sender As Object, e As EventArgs) Handles ButtonDeleteProfile.Click
        Dim answer = MessageBox.Show("Would you like to delete the current profile?", "Delete Profile",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If answer = DialogResult.Yes Then
            Dim utilitiesService As New Services.UtilitiesService(SqlConnectionString)
            utilitiesService.DeleteExportProfile(CInt(CType(cboProfiles.SelectedItem, StandardComboBoxItem).Value))
            LoadProfiles()
        End If
    End Sub

    ''' <summary>
    ''' The dialog is shown with no owner. Its ExportProfileCopied event reloads the profiles and
    ''' selects the copy.
    ''' </summary>
    Private Sub ButtonLoadOtherWorkstationProfile_Click(sender As Object, e As EventArgs) Handles ButtonLoadOtherWorkstationProfile.Click
        _selectExistingProfilesForm = New SelectExistingExportProfileForm()
        AddHandler _selectExistingProfilesForm.ExportProfileCopied, AddressOf _selectExistingProfilesForm_ExportProfileCopied
        _selectExistingProfilesForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Selects the copied profile by its ID, then detaches the handler and closes the dialog from
    ''' within its own event.
    ''' </summary>
    Private Sub _selectExistingProfilesForm_ExportProfileCopied(profileID As Integer)
        LoadProfiles()
        cboProfiles.SelectedValue = profileID

        RemoveHandler _selectExistingProfilesForm.ExportProfileCopied, AddressOf _selectExistingProfilesForm_ExportProfileCopied
        _selectExistingProfilesForm.Close()
    End Sub

End Class

End Namespace
