' Edits one row of the Departments table and the set of instruments linked to it in
' DeptInstruments. For an existing department the caller runs LoadDept before the form loads;
' otherwise the Load handler treats it as new. OK runs ValidateForm and then SaveData, which
' writes the row, reads its DeptID back by name and hands off to SaveRelatedInstrumentTypes to
' sync the instrument links. lDeptID and bNew are shared by load, validation and save, and the
' CheckedChanged handlers keep the two auto-number options exclusive and the validated-date
' options consistent.
Imports System.Data.OleDb

Namespace BrateNo.Forms.OptionsHardwareSystemSetup
Public Class DepartmentOptionsForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' ID of the department being edited, 0 until LoadDept sets it. SaveData replaces it with the
    ''' ID read back by name, and it feeds the WHERE clauses and the DeptInstruments sync.
    ''' </summary>
    Private lDeptID As Long
    ''' <summary>
    ''' Selects INSERT or UPDATE in SaveData and which duplicate-name rule ValidateForm applies.
    ''' </summary>
    Private bNew As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDeptOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateEnabledState()

        ' lDeptID is above 0 only when LoadDept ran before the form was shown, and LoadDept has
        ' already filled the instrument list. Loading the list here as well would add every
        ' instrument twice, so it is loaded only for a new department.
        If lDeptID > 0 Then
            ' We have a department to load up
            bNew = False
        Else
            ' creating a new department
            bNew = True
            ' An empty picker is what SaveData stores as NULL.
            ValidatedDatePicker.Text = String.Empty
            LoadInstrumentTypes()
        End If

        txtDeptName.Select()

        'Set defaults based on validated date show options
        If chkShowValidatedDate.Checked = True Then
            chkShowValidatedToday.Enabled = True
            chkShowValidatedByDept.Enabled = True
            ValidatedDatePicker.Enabled = chkShowValidatedByDept.Checked
        Else
            chkShowValidatedToday.Enabled = False
            chkShowValidatedByDept.Enabled = False
            ValidatedDatePicker.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Format and next-number fields can be edited only while either auto-number option is on. OK
    ''' is enabled only when the name has a non-blank character. This runs on load, on name edits
    ''' and from both auto-number handlers.
    ''' </summary>
    Public Sub UpdateEnabledState()
        Dim bEnabled As Boolean

        bEnabled = (chkUseAutoDoc.Checked Or chkUseAutoDocDirectIndex.Checked)
        txtAutoDocFormat.Enabled = bEnabled
        txtNextAvail.Enabled = bEnabled

        ' A name of only spaces trims to "" and keeps OK disabled.
        bEnabled = (Not txtDeptName.Text.ToString.Trim = "")
        btnOK.Enabled = bEnabled
    End Sub

    Private Sub txtDeptName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeptName.TextChanged
        UpdateEnabledState()
    End Sub

   ''' <summary>
   ''' Fills the controls from one Departments row, then builds the instrument list and checks the
   ''' linked entries. If no row matches, only the picker is cleared, but lDeptID still keeps the
   ''' passed ID.
   ''' </summary>
   Public Sub LoadDept(ByVal DeptID As Long)
        'Load various data elements
        Dim cmd As New OleDbCommand
        Dim strSQL As String
        Dim rsTemp As OleDbDataReader

        lDeptID = DeptID
        strSQL = "SELECT * FROM Departments WHERE DeptID = " & lDeptID

        cmd.Connection = SharedConnection
        cmd.CommandText = strSQL
        rsTemp = cmd.ExecuteReader

        If rsTemp.Read Then
            'Check if department uses autonumbering
            chkUseAutoDoc.Checked = CBool(rsTemp.Item("UseAutoNumber"))
            chkUseAutoDocDirectIndex.Checked = CBool(rsTemp.Item("UseAutoNumberDirectIndex"))
            ' Appending "" turns a DBNull field into an empty string, so a null OfficeName shows
            ' as a blank box.
            txtDeptName.Text = rsTemp.Item("DeptName") & ""
            txtDeptCode.Text = rsTemp.Item("DeptCode") & ""
            txtAutoDocFormat.Text = rsTemp.Item("DocNumberFormat") & ""
            txtInputMask.Text = rsTemp.Item("DocNumberMask") & ""
            txtNextAvail.Text = rsTemp.Item("NextAvailNumber") & ""
            txtOfficeName.Text = rsTemp.Item("OfficeName") & ""
            ' These flags are compared as the text "True", so null or any other stored value reads
            ' as unchecked. The CBool fields above are converted directly, so they are expected to
            ' hold a value.
            chkExportToDALDADEX.Checked = ((rsTemp.Item("ExportToDALDADEX") & "") = "True")
            CheckBoxExportToiDoc.Checked = ((rsTemp.Item("ExportToiDoc") & "") = "True")

            ' The order matters because of the handlers: when both search options are true,
            ' checking ByDept after Today unchecks Today again.
            chkShowValidatedDate.Checked = ((rsTemp.Item("ShowValidatedDate") & "") = "True")
            chkShowValidatedToday.Checked = ((rsTemp.Item("ShowValidatedTodayOnSearch") & "") = "True")
            chkShowValidatedByDept.Checked = ((rsTemp.Item("ShowOtherValidatedDateOnSearch") & "") = "True")

            CheckBoxResetAutoNumberYearly.Checked = CBool(rsTemp.Item("ResetNextAvailableDocumentNumberYearly"))

            ' The date is assigned after the three checkboxes because their handlers clear the
            ' picker text. DateValue drops any time part, and ToShortDateString formats the date
            ' in the current culture.
            If Not rsTemp.Item("DateValidatedOnSearch") Is Convert.DBNull Then
                ValidatedDatePicker.Text = DateValue(rsTemp.Item("DateValidatedOnSearch")).ToShortDateString
            Else
                ValidatedDatePicker.Text = String.Empty
            End If


            bNew = False
        Else
            ValidatedDatePicker.Text = String.Empty
        End If

        ' The reader is closed before the next two methods open their own readers on the same
        ' SharedConnection.
        rsTemp.Close()
        cmd.Dispose()
        ' The list must exist before LoadRelatedInstrumentTypes runs, since that method only
        ' checks items already present.
        LoadInstrumentTypes()
        LoadRelatedInstrumentTypes()
        txtMaskPreview.Mask = txtInputMask.Text
    End Sub

    ''' <summary>
    ''' Appends every instrument in name order, with InstrumentID kept in Tag. The list is not
    ''' cleared first, so each call adds another full set.
    ''' </summary>
    Public Sub LoadInstrumentTypes()
        'Loads the Instrument Types listview box with instruments

        Dim cmd As New OleDbCommand
        Dim strSQL As String
        Dim rsTemp As OleDbDataReader
        Dim lvwItem As ListViewItem

        strSQL = "SELECT * FROM Instruments ORDER BY Name"
        cmd.Connection = SharedConnection
        cmd.CommandText = strSQL
        rsTemp = cmd.ExecuteReader

        While rsTemp.Read
            lvwItem = New ListViewItem
            lvwItem.Text = rsTemp.Item("Name")
            lvwItem.Tag = rsTemp.Item("InstrumentID")
            lvwInstTypes.Items.Add(lvwItem)
        End While

        rsTemp.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' For each instrument linked to lDeptID, checks the first list item whose Tag matches. A
    ''' linked ID with no list item is ignored, and unlinked items keep their current state.
    ''' </summary>
    Public Sub LoadRelatedInstrumentTypes()
        'Loads the department's InstrumentTypes
        Dim cmd As New OleDbCommand
        Dim strSQL As String
        Dim rsTemp As OleDbDataReader

        strSQL = "SELECT Instruments.InstrumentID " & _
            "FROM Instruments INNER JOIN DeptInstruments " & _
            "ON DeptInstruments.InstrumentID = Instruments.InstrumentID " & _
            "WHERE DeptInstruments.DeptID = " & lDeptID
        cmd.Connection = SharedConnection
        cmd.CommandText = strSQL
        rsTemp = cmd.ExecuteReader

        While rsTemp.Read
            For Each lvwItem As ListViewItem In lvwInstTypes.Items
                If lvwItem.Tag = rsTemp.Item("InstrumentID") Then
                    lvwItem.Checked = True
                    Exit For
                End If
            Next
        End While

        rsTemp.Close()
        cmd.Dispose()
    End Sub

    Public Function SaveData() As Boolean
        'Save the department
        Dim cmd As New OleDbCommand
        Dim strDeptName As String
        Dim strDeptID As String
        Dim strSQL As String
        Dim strValidateDateValue As String

        ' If empty, then store it as a null
        If String.IsNullOrEmpty(ValidatedDatePicker.Text) Then
            strValidateDateValue = "Null"
        Else
            strValidateDateValue = DateValue(ValidatedDatePicker.Text).ToShortDateString
        End If

        strDeptName = txtDeptName.Text

        strSQL = "SELECT DeptID FROM Departments WHERE DeptName = ?"
        cmd.Connection = SharedConnection
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@DeptName", strDeptName)
        strDeptID = cmd.ExecuteScalar & ""
        cmd.Parameters.Clear()

        ' Flags are inlined as SQL_TRUE/SQL_FALSE and Active is always set true. Val takes the
        ' numeric prefix of the next-number box, so "12a" gives 12 and "" gives 0.
        If bNew = True Then
            'Create the new department
            strSQL = "INSERT INTO Departments ([DeptName], [Active], [DocNumberFormat], [DocNumberMask], [UseAutoNumber], [UseAutoNumberDirectIndex], [NextAvailNumber], [ExportToDALDADEX], [ExportToiDoc], [OfficeName], [DeptCode], [ShowValidatedDate], [ShowValidatedTodayOnSearch], [ShowOtherValidatedDateOnSearch], [DateValidatedOnSearch], [ResetNextAvailableDocumentNumberYearly]) VALUES (" _
                & "?, " _
                & SQL_TRUE & ", " _
                & "?, " _
                & "?, " _
                & "" & IIf(chkUseAutoDoc.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & IIf(chkUseAutoDocDirectIndex.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & Val(txtNextAvail.Text) & ", " _
                & "" & IIf(chkExportToDALDADEX.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & IIf(CheckBoxExportToiDoc.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "?, " _
                & "?, " _
                & "" & IIf(chkShowValidatedDate.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & IIf(chkShowValidatedToday.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & IIf(chkShowValidatedByDept.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "" & IIf(IsDate(strValidateDateValue), "'" & strValidateDateValue & "'", "NULL") & ", " _
                & "" & If(CheckBoxResetAutoNumberYearly.Checked, SQL_TRUE, SQL_FALSE) & ")"
        Else
            ' Rewrites every column of the row lDeptID and marks the department active again.
            strSQL = "UPDATE Departments SET " _
                & "[DeptName] = ?, " _
                & "[Active] = '" & SQL_TRUE & "', " _
                & "[DocNumberFormat] = ?, " _
                & "[DocNumberMask] = ?, " _
                & "[UseAutoNumber] = " & IIf(chkUseAutoDoc.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[UseAutoNumberDirectIndex] = " & IIf(chkUseAutoDocDirectIndex.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[NextAvailNumber] = '" & Val(txtNextAvail.Text) & "', " _
                & "[ExportToDALDADEX] = " & IIf(chkExportToDALDADEX.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[ExportToiDoc] = " & IIf(CheckBoxExportToiDoc.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[OfficeName] = ?, " _
                & "[DeptCode] = ?, " _
                & "[ShowValidatedDate] = " & IIf(chkShowValidatedDate.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[ShowValidatedTodayOnSearch] = " & IIf(chkShowValidatedToday.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[ShowOtherValidatedDateOnSearch] = " & IIf(chkShowValidatedByDept.Checked, SQL_TRUE, SQL_FALSE) & ", " _
                & "[DateValidatedOnSearch] = " & IIf(IsDate(strValidateDateValue), "'" & strValidateDateValue & "'", "NULL") & ", " _
                & "[ResetNextAvailableDocumentNumberYearly] = " & If(CheckBoxResetAutoNumberYearly.Checked, SQL_TRUE, SQL_FALSE) & " " _
                & "WHERE DeptID = " & lDeptID
        End If

        cmd.CommandText = strSQL
        ' OleDb binds ? placeholders by position, not by name. Both statements list them as name,
        ' format, mask, office, code, and these five calls must stay in that order.
        cmd.Parameters.AddWithValue("@DeptName", strDeptName)
        cmd.Parameters.AddWithValue("@DocNumberFormat", txtAutoDocFormat.Text)
        cmd.Parameters.AddWithValue("@DocNumberMask", txtInputMask.Text)
        cmd.Parameters.AddWithValue("@OfficeName", txtOfficeName.Text)
        cmd.Parameters.AddWithValue("@DeptCode", txtDeptCode.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        ' The ID is read back by name so that after an INSERT lDeptID holds the new row's key,
        ' which SaveRelatedInstrumentTypes needs. This relies on ValidateForm having rejected
        ' duplicate names.
        strSQL = "SELECT DeptID FROM Departments WHERE DeptName = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@DeptName", strDeptName)
        lDeptID = cmd.ExecuteScalar.ToString

        cmd.Dispose()

        ' Runs only after lDeptID is final.
        SaveRelatedInstrumentTypes()

        ' When yearly reset is on, the current year is stored under the option key "current_year"
        ' through UtilitiesService, which uses SqlConnectionString rather than SharedConnection.
        If CheckBoxResetAutoNumberYearly.Checked Then
            ' Setting the current year
            Dim log = New Services.UtilitiesService(SqlConnectionString)
            log.SetOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "current_year", .OptionValue = Now.Year.ToString()})
        End If

        ' Returns True whenever it finishes; a database error surfaces as an exception, not as
        ' False.
        Return True
    End Function

    ''' <summary>
    ''' Makes DeptInstruments for lDeptID match the checked list items in one SubmitChanges. For
    ''' example, existing links {1,2} with items 2 and 3 checked inserts 3 and deletes 1.
    ''' </summary>
    Public Sub SaveRelatedInstrumentTypes()
        Dim db As New ServerDataDC
        Dim deptInsts = (From deptI In db.DeptInstruments Where deptI.DeptID = lDeptID).ToList

        'Add newly checked Instrument types
        Dim instList As New List(Of Integer)
        ' instList collects every checked ID so the delete pass below can tell which links to
        ' keep.
        For Each lvwItem As ListViewItem In lvwInstTypes.CheckedItems()
            instList.Add(CType(lvwItem.Tag, Integer))
            If Not deptInsts.Where(Function(x) x.InstrumentID = lvwItem.Tag).Any() Then
                Dim newDeptInst = New DeptInstrument With {.InstrumentID = lvwItem.Tag, .DeptID = lDeptID}
                db.DeptInstruments.InsertOnSubmit(newDeptInst)
            End If
        Next

        'Remove un-checked Instrument types
        For Each deptInst In deptInsts.Where(Function(x) Not instList.Contains(x.InstrumentID)).ToList()
            db.DeptInstruments.DeleteOnSubmit(deptInst)
        Next

        db.SubmitChanges()
    End Sub

    ''' <summary>
    ''' Only a form that passes validation is saved. The owner list is then reloaded, which requires
    ''' the form to be shown with an frmDepartments owner.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateForm() Then
            If SaveData() Then
                Dim frmDepts As frmDepartments = Me.Owner
                frmDepts.LoadDepts()
                Me.Close()
            Else
                ' Resets DialogResult so the dialog stays open.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If

    End Sub

    Private Sub linkCheckAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCheckAll.LinkClicked
        ' Check all boxes
        Dim lvwItem As ListViewItem

        For Each lvwItem In lvwInstTypes.Items
            lvwItem.Checked = True
        Next

    End Sub

    Private Sub linkUncheckAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkUncheckAll.LinkClicked
        ' Uncheck all boxes
        Dim lvwItem As ListViewItem

        For Each lvwItem In lvwInstTypes.Items
            lvwItem.Checked = False
        Next

    End Sub

    ''' <summary>
    ''' The preview box tracks the mask as it is typed, so the user sees its effect at once.
    ''' </summary>
    Private Sub txtInputMask_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInputMask.TextChanged
        txtMaskPreview.Mask = txtInputMask.Text
    End Sub

    ''' <summary>
    ''' Closes without writing anything.
    ''' </summary>
    Private Overloads Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub linkFormatHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkFormatHelp.LinkClicked
        MessageBox.Show("Document number format tags:" & _
                        Environment.NewLine & "" & _
                        Environment.NewLine & "[inc] - Incremental number" & _
                        Environment.NewLine & "[book] - Current Book Name assigned to the Instrument" & _
                        Environment.NewLine & "[page] - Next available page in the current book" & _
                        Environment.NewLine & "[year] - 4 digit year" & _
                        Environment.NewLine & "[year-short] - 2 digit year" & _
                        Environment.NewLine & "[doy] - Day of Year (1-365)" & _
                        Environment.NewLine & "[mil] - Military time (ex. 123055)" & _
                        Environment.NewLine & "" & _
                        Environment.NewLine & "To left-pad a tag with zeros, add :# to the tag (ex. [doy:3])" & _
                        Environment.NewLine & "" & _
                        Environment.NewLine & "Any character outside of a tag will be treated as a literal.", "Format Help", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub linkMaskHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMaskHelp.LinkClicked
        MessageBox.Show("Document number mask help:" & _
                        Environment.NewLine & "" & _
                        Environment.NewLine & "0 - Digit, required" & _
                        Environment.NewLine & "9 - Digit or space, optional" & _
                        Environment.NewLine & "L - Letter, required" & _
                        Environment.NewLine & "? - Letter, optional" & _
                        Environment.NewLine & "A - Alpha, required" & _
                        Environment.NewLine & "\ - Escape control character to a literal" & _
                        Environment.NewLine & "" & _
                        Environment.NewLine & "Most other characters are literals.", "Mask Help", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub chkUseAutoDoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseAutoDoc.CheckedChanged
        ' if this one is checked, the other auto-number option is disabled
        If chkUseAutoDoc.Checked Then
            chkUseAutoDocDirectIndex.Checked = False
            chkUseAutoDocDirectIndex.Enabled = False
        Else
            chkUseAutoDocDirectIndex.Enabled = True
        End If
        UpdateEnabledState()
    End Sub

    Private Sub chkUseAutoDocDirectIndex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseAutoDocDirectIndex.CheckedChanged
        ' if this one is checked, the other auto-number option is disabled
        If chkUseAutoDocDirectIndex.Checked Then
            chkUseAutoDoc.Checked = False
            chkUseAutoDoc.Enabled = False
        Else
            chkUseAutoDoc.Enabled = True
        End If
        UpdateEnabledState()
    End Sub


    ''' <summary>
    ''' Unchecking the parent option clears and disables both search options. Clearing ByDept also
    ''' runs its handler, which disables and empties the picker. Checking the parent only enables
    ''' the options and does not check them.
    ''' </summary>
    Private Sub chkShowValidatedDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowValidatedDate.CheckedChanged
        If chkShowValidatedDate.Checked Then
            chkShowValidatedToday.Enabled = True
            chkShowValidatedByDept.Enabled = True
        Else
            chkShowValidatedToday.Enabled = False
            chkShowValidatedToday.Checked = False
            chkShowValidatedByDept.Enabled = False
            chkShowValidatedByDept.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Collects every failed rule as a warning in one frmWarnList and shows it once, so the user
    ''' sees all problems together. Returns False if any rule failed.
    ''' </summary>
    Public Function ValidateForm() As Boolean
        Dim wlDocSearch As New frmWarnList
        Dim bValid As Boolean
        Dim sDeptName As String
        Dim sDeptID As String
        Dim strSQL As String
        Dim cmd As OleDbCommand
        Dim sAutoDocFormat As String
        Dim sAutoDocAvail As String

        bValid = True

        cmd = New OleDbCommand
        sDeptName = txtDeptName.Text

        strSQL = "SELECT DeptID FROM Departments WHERE DeptName = ?"
        cmd.Connection = SharedConnection
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@DeptName", sDeptName)
        ' No matching row gives Nothing, which & "" turns into "".
        sDeptID = cmd.ExecuteScalar & ""

        If Not (sDeptID = "") Then
            ' check for dup entries
            If bNew Then
                wlDocSearch.AddWarning("Department name already exists.  " & _
                                       "Please choose another name.", True, -1)
                bValid = False
            End If

            ' When editing, a name match is a duplicate only if it belongs to another row. Editing
            ' ID 5 and finding "5" passes, while finding "7" warns.
            If Not bNew And (Not sDeptID = lDeptID.ToString) Then
                wlDocSearch.AddWarning("Department name already exists.  " & _
                                       "Please choose another name.", True, -1)
                bValid = False
            End If
        End If

        If chkUseAutoDoc.Checked Or chkUseAutoDocDirectIndex.Checked Then
            sAutoDocFormat = Me.txtAutoDocFormat.Text + String.Empty
            sAutoDocAvail = Me.txtNextAvail.Text + String.Empty
            ' check for empty fields and minimal format
            If String.IsNullOrEmpty(sAutoDocFormat) Then
                wlDocSearch.AddWarning("You must enter a format for the Document Number.", True, -1)
                bValid = False
            ElseIf Not (sAutoDocFormat.Contains("[") And sAutoDocFormat.Contains("]") AndAlso sAutoDocFormat.IndexOf("[") < sAutoDocFormat.IndexOf("]")) Then
                wlDocSearch.AddWarning("Format must be enclosed in square brackets.", True, -1)
                bValid = False
            End If

            If String.IsNullOrEmpty(sAutoDocAvail) Then
                wlDocSearch.AddWarning("You must enter the next available incremental.", True, -1)
                bValid = False
            ElseIf Not IsNumeric(sAutoDocAvail) Then
                wlDocSearch.AddWarning("You must enter a numeric value for the next available incremental.", True, -1)
                bValid = False
            End If
        End If

        ' The by-department date is required only while that option is checked.
        If chkShowValidatedByDept.Checked Then
            If String.IsNullOrEmpty(ValidatedDatePicker.Text) Then
                wlDocSearch.AddWarning("You must enter a validation date for the search screen.", True, -1)
                bValid = False
            End If
        End If

        If Not bValid Then
            wlDocSearch.ShowDialog(Me)
        End If
        cmd.Dispose()
        wlDocSearch.Dispose()

        Return bValid
    End Function

    ''' <summary>
    ''' Today and ByDept exclude each other. Checking Today unchecks ByDept, and that handler
    ''' disables the picker; the picker is then cleared so no stale date is saved.
    ''' </summary>
    Private Sub chkShowValidatedToday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowValidatedToday.CheckedChanged
        If chkShowValidatedToday.Checked Then
            chkShowValidatedByDept.Checked = False
            ValidatedDatePicker.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the picker, so SaveData then writes NULL for the date.
    ''' </summary>
    Private Sub chkShowValidatedByDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowValidatedByDept.CheckedChanged
        If chkShowValidatedByDept.Checked Then
            chkShowValidatedToday.Checked = False
            ValidatedDatePicker.Enabled = True
        Else
            ValidatedDatePicker.Enabled = False
            ValidatedDatePicker.Text = String.Empty
        End If
    End Sub
End Class
End Namespace
