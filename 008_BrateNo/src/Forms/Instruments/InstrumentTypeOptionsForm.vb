' Creates or edits one instrument type record, along with its department, fee structure, group and
' report format settings, in a modal Windows Forms dialog. The caller sets InstrumentTypeId before
' the form loads. Load first fills every lookup list and the department grid, then either reads
' the stored record into the controls (an ID above 0) or applies the default tab options for a new
' type, then applies license and state rules and fetches report format choices from
' InstrumentService. OK commits the grid edit and runs _IsFormValid; if that passes or its
' warnings are accepted, _SaveInstrument writes Instruments, rewrites the DeptInstruments and
' InstrumentGroupInstruments links, stores report formats, refreshes open document and receipt
' windows and publishes InstrumentOptionsSaved. The fields _departmentData, _feesData,
' _labelsCollection, _isNew and _originalInstrumentName carry state from loading through
' validation to saving.
Imports System.Data.OleDb
Imports BrateNo.Services
Imports BrateNo.Common.OptionsForms.InitializationInfo
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events

Namespace BrateNo.Forms.Instruments
''' <summary>
''' Handlers are wired with Handles, so they are already active during Load: setting a check box
''' there, as _LoadInstrumentType does, also runs that box's CheckedChanged handler.
''' </summary>
Public Class InstrumentTypeOptionsForm

#Region "Member Variables"

    ''' <summary>
    ''' Set by the caller before the form is shown: a value above 0 loads that record for editing,
    ''' and any other value starts a new type. After a new type is inserted, _SaveInstrument
    ''' replaces it with the ID read back by name, so the link rows, report settings and published
    ''' event all use the real ID.
    ''' </summary>
    Public InstrumentTypeId As Integer
    ''' <summary>
    ''' Set True only when Load takes the new-type branch, and set False by _LoadInstrumentType once
    ''' the record is read. It chooses INSERT or UPDATE in _SaveInstrument and gates the rename
    ''' notice in _IsFormValid.
    ''' </summary>
    Private _isNew As Boolean
    ''' <summary>
    ''' The name as stored when the record was loaded, or Nothing for a new type, which VB string
    ''' comparison treats as an empty string. Validation compares the typed name with it to skip the
    ''' duplicate-name check for an unchanged name, and saving compares it to decide whether to log
    ''' a rename on each document.
    ''' </summary>
    Private _originalInstrumentName As String
    ''' <summary>
    ''' Label display names paired with their file paths, filled by _LoadDocLabels. Saving uses it
    ''' to turn a chosen name into the stored file name, and loading uses it to turn a stored file
    ''' name back into a name.
    ''' </summary>
    Private _labelsCollection As Collection
    ''' <summary>
    ''' Active fee structures, used as the list source of the grid's fee column and of every
    ''' FeeStructureCell, which looks names up in it by FeeStructureID.
    ''' </summary>
    Private ReadOnly _feesData As New DataTable
    ''' <summary>
    ''' Holds one row per department and is bound to gridDepts; its Selected and FeeStructureID
    ''' columns are what validation checks and what become DeptInstruments rows on save.
    ''' </summary>
    Private ReadOnly _departmentData As New DataTable

#End Region

    ''' <summary>
    ''' Vertical positions applied by _PositionBusinessRegistrationPanel: 135 when the CPL panel is
    ''' hidden, 194 when both panels show.
    ''' </summary>
    Private Const BUSINESS_REGISTRATION_FORM_PANEL_XCOORDINATE = 135
    Private Const BUSINESS_REGISTRATION_FORM_PANELS_YCOORDINATE_NOCPL = 6
    Private Const BUSINESS_REGISTRATION_FORM_PANELS_YCOORDINATE_WITH = 194


#Region "Form Event Handlers"

    Private Sub frmInstTypeDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Set section title labels
        Dim ASSESSOR_LABEL As String = AppOptions.GetOption("assessor_tab_label")
        ' When the option is empty the check box keeps its designer text; otherwise the option's
        ' value is placed in the text, so a value of Parcel gives Show Parcel Tab.
        If Not ASSESSOR_LABEL = "" Then
            chkShowAssessor.Text = "Show " & ASSESSOR_LABEL & " Tab"
        End If

        ' Both format panels start hidden and become visible only when _LoadInstrumentType or the
        ' user ticks the matching tab box.
        PanelBusinessRegistrationForms.Visible = False
        PanelCPLRenewal.Visible = False

        ' These fill the data sources, lists and label collection that _LoadInstrumentType later
        ' selects into and ticks, so they must run before it. _LoadDepartmentsForGrid also adds
        ' the grid table's columns, so it can run only once per form.
        _LoadDepartmentsForGrid()
        _LoadFeeStructuresForGrid()
        _LoadDepartments()
        _LoadInstrumentGroups()
        _LoadBookTypes()
        _LoadDocLabels()
        _LoadSchemas()
        _LoadExtended()


        ' The custom cell replaces the column's template before the data source is set, so every
        ' fee cell formats and parses through FeeStructureCell. DisplayMember and ValueMember name
        ' the _feesData columns it shows and stores, and DataPropertyName ties the column to
        ' FeeStructureID in _departmentData.
        comboFees.CellTemplate = New FeeStructureCell
        comboFees.DataSource = _feesData
        comboFees.DisplayMember = "Name"
        comboFees.ValueMember = "FeeStructureID"
        comboFees.DataPropertyName = "FeeStructureID"


        ' Bound only after _LoadDepartmentsForGrid has added its columns, so grid columns with
        ' matching DataPropertyName values pick them up.
        gridDepts.DataSource = _departmentData


        'Set all controls based on load scenario (new vs editing)

        If InstrumentTypeId > 0 Then
            ' _LoadInstrumentType sets the tab check boxes, whose handlers already move the panel;
            ' this call positions it once more from the final states.
            _LoadInstrumentType()

            _PositionBusinessRegistrationPanel()

        Else
            'New document type
            _isNew = True
            ' A new type starts active. Each default tab is ticked only when its option is exactly
            ' yes, so a missing or different value leaves it unticked.
            chkActive.Checked = True

            chkShowMain.Checked = (AppOptions.GetOption("default_main_tab") = "yes")
            chkShowFees.Checked = (AppOptions.GetOption("default_fees_tab") = "yes")
            chkShowRelating.Checked = (AppOptions.GetOption("default_relating_tab") = "yes")
            chkShowLegals.Checked = (AppOptions.GetOption("default_legals_tab") = "yes")
            chkShowExtended.Checked = (AppOptions.GetOption("default_ext_tab") = "yes")
            chkShowAssessor.Checked = (AppOptions.GetOption("default_assessor_tab") = "yes")
            chkShowCollateral.Checked = (AppOptions.GetOption("default_collateral_tab") = "yes")
        End If

        'Disable fields if not licensed for them
        If Not IsLicensedFor("XF") Then
            ' The box is unchecked as well as disabled, so an unlicensed type is saved with
            ' ShowExtendedTab false whatever the stored record or the default said.
            chkShowExtended.Enabled = False
            chkShowExtended.Checked = False
        End If

        If Not IsLicensedFor("XF") Then cboExtended.Enabled = False
        If Not IsLicensedFor("WF") Then cboWorkflow.Enabled = False

        ' Mirrors chkErecord_CheckedChanged for the value set during load, because that handler
        ' runs only when the state actually changes.
        cboERecWorkflow.Enabled = chkErecord.Checked

        'Mortgage and PT55 reporting are state-specific options
        If AppOptions.GetOption("office_state") <> "KS" Then chkMortgageReg.Enabled = False
        If AppOptions.GetOption("office_state") <> "SD" Then chkPT55.Enabled = False

        ' Sets Enabled on most controls from chkIsDocType and replaces the states set above for
        ' every control it covers. That is why the doc-label and workflow rules are applied again
        ' after this call.
        _SetControlStatus()

        'Control Doc Label combos
        cboDocLabels.Enabled = chkUseInstrLabels.Checked
        cboSecondaryDocLabel.Enabled = chkUseInstrLabels.Checked

        'WF access customized interface
        If Not IsLicensedFor("WF") Then cboWorkflow.Enabled = False

        'Use book label
        BookTypeLabel.Text = BookLabel & " Type:"

        'Only show tabs on doc form for licensed modules
        If Not IsLicensedFor("BD") Then
            ' Hidden rather than disabled, so these tabs cannot be shown or changed without the
            ' license; the loaded check states are still written back on save.
            CheckboxShowBirthTab.Visible = False
            CheckBoxShowDeathTab.Visible = False
        End If

        If Not IsLicensedFor("CP") Then
            CheckboxShowCPLTab.Visible = False
        End If

        If Not IsLicensedFor("BR") Then
            CheckboxShowBusinessRegistration.Visible = False
        End If

        ' For a new type InstrumentTypeId is 0 here. The service returns the three lists of report
        ' formats and the Selected values assigned to the combos below.
        Dim service As New InstrumentService(SqlConnectionString)

        Dim initInfo As InstrumentOptionsInitializationInfo = service.GetInstrumentOptionsInitializationInfo(InstrumentTypeId, CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)

        ' A single placeholder item with value 0 is placed at index 0 of all three lists;
        ' _IsFormValid treats SelectedIndex 0 on these combos as no format chosen.
        Dim option0 As New BrateNo.Common.POCO.Lookups.StandardComboBoxItem()
        option0.DisplayText = "Select format..."
        option0.Value = 0
        initInfo.CPLRenewalFormatOptions.Insert(0, option0)
        initInfo.BusinessRegistrationRenewalFormatOptions.Insert(0, option0)
        initInfo.BusinessRegistrationFormFormatOptions.Insert(0, option0)

        ComboBoxCPLRenewalFormat.DataSource = initInfo.CPLRenewalFormatOptions
        ComboBoxCPLRenewalFormat.DisplayMember = "DisplayText"
        ComboBoxCPLRenewalFormat.ValueMember = "Value"
        ComboBoxBusinessRegistrationRenewalFormat.DataSource = initInfo.BusinessRegistrationRenewalFormatOptions
        ComboBoxBusinessRegistrationRenewalFormat.DisplayMember = "DisplayText"
        ComboBoxBusinessRegistrationRenewalFormat.ValueMember = "Value"
        ComboBoxBusinessRegistrationFormFormat.DataSource = initInfo.BusinessRegistrationFormFormatOptions
        ComboBoxBusinessRegistrationFormFormat.DisplayMember = "DisplayText"
        ComboBoxBusinessRegistrationFormFormat.ValueMember = "Value"

        ComboBoxCPLRenewalFormat.SelectedValue = initInfo.SelectedCPLRenewalFormat
        ComboBoxBusinessRegistrationRenewalFormat.SelectedValue = initInfo.SelectedBusinessRegistrationRenewalFormat
        ComboBoxBusinessRegistrationFormFormat.SelectedValue = initInfo.SelectedBusinessRegistrationFormFormat


    End Sub

    ''' <summary>
    ''' The dialog closes with OK only after validation passes or its warning list is accepted;
    ''' otherwise it stays open with the user's entries intact.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' The department ticked or the fee structure picked last is still being edited in the grid.
        gridDepts.EndEdit()
        If _IsFormValid() Then
            _SaveInstrument()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Nothing has been written by this form before OK, so closing here leaves the database as it
    ''' was.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

#End Region

#Region "Depts/Groups Tab"


    ''' <summary>
    ''' Ticks every department by writing Selected in the bound table rather than in the grid, so
    ''' the grid redraws from the data and the save loop sees the change directly. deptRow is an
    ''' untyped Object, so indexing it by column name is late-bound.
    ''' </summary>
    Private Sub linkCheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkCheckAll.LinkClicked

        Dim deptRow

        For Each deptRow In _departmentData.Rows
            deptRow("Selected") = True
        Next

    End Sub

    ''' <summary>
    ''' Clears Selected on every row; the fee structure IDs stay in the rows but are ignored on save
    ''' once the department is unticked.
    ''' </summary>
    Private Sub linkUncheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkUncheckAll.LinkClicked

        Dim deptRow

        For Each deptRow In _departmentData.Rows
            deptRow("Selected") = False
        Next

    End Sub

    ''' <summary>
    ''' Turning this box on or off re-applies the enable rules to the whole options tab.
    ''' </summary>
    Private Sub chkIsDocType_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsDocType.CheckedChanged
        _SetControlStatus()

    End Sub

    ''' <summary>
    ''' Ticks every instrument group; _SaveInstrument writes one InstrumentGroupInstruments row for
    ''' each checked item.
    ''' </summary>
    Private Sub linkCheckAllInst_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkCheckAllInst.LinkClicked

        Dim lvi As ListViewItem

        For Each lvi In lvwInstrumentGroups.Items
            lvi.Checked = True
        Next

    End Sub

    Private Sub linkUncheckAllInst_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkUncheckAllInst.LinkClicked

        Dim lvi As ListViewItem

        For Each lvi In lvwInstrumentGroups.Items
            lvi.Checked = False
        Next

    End Sub

#End Region

#Region "Options Tab"

    ''' <summary>
    ''' Keeps both label combos usable only while labels are turned on; HasLabelsDefined is saved
    ''' from the same box.
    ''' </summary>
    Private Sub chkUseInstrLabels_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseInstrLabels.CheckedChanged
        cboDocLabels.Enabled = chkUseInstrLabels.Checked
        cboSecondaryDocLabel.Enabled = chkUseInstrLabels.Checked
    End Sub

    ''' <summary>
    ''' An inactive type cannot be e-recorded. Unchecking Active clears eRecord, which in turn runs
    ''' chkErecord_CheckedChanged to disable the schema combo and reset it to the blank entry.
    ''' </summary>
    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        If Not chkActive.Checked Then
            chkErecord.Checked = False
            chkErecord.Enabled = False
        Else
            chkErecord.Enabled = True
        End If
    End Sub

    Private Sub chkErecord_CheckedChanged(sender As Object, e As EventArgs) Handles chkErecord.CheckedChanged
        If chkErecord.Checked Then
            cboERecWorkflow.Enabled = True
        Else
            cboERecWorkflow.Enabled = False
            ' Index 0 is the blank schema row with ID 0, which _LoadSchemas adds and which sorts
            ' first by name, so an unchecked eRecord is saved with eRecordingSchemaID 0.
            cboERecWorkflow.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "Grid Event Handlers"
    Private Sub gridDepts_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridDepts.CellContentClick

    End Sub

    Private Sub gridDepts_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridDepts.CellValueChanged

    End Sub

    Private Sub lvwDepts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwDepts.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Once a handler is attached, DataGridView no longer shows its default error dialog; with an
    ''' empty body and ThrowException left false, no exception is raised for a value the bound row
    ''' rejects.
    ''' </summary>
    Private Sub gridDepts_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gridDepts.DataError

    End Sub

    ''' <summary>
    ''' The fee structure cell as the framework's combo cell binds it, which Mono's does not: it
    ''' shows the name of its FeeStructureID (none for 0), starts its list there, and takes the
    ''' FeeStructureID of the one picked (Mono's shows the number, starts at the first and hands on
    ''' the name, which the row refuses).
    ''' </summary>
    Private Class FeeStructureCell
        Inherits DataGridViewComboBoxCell

        ''' <summary>
        ''' Example: a value of 7 builds the filter FeeStructureID = 7 against the column's
        ''' _feesData and returns that row's Name. DBNull or Nothing becomes an empty string through
        ''' the concatenation, which Val turns into 0, and if no fee structure has ID 0,
        ''' FirstOrDefault yields Nothing, leaving the cell empty.
        ''' </summary>
        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
            Return CType(DataSource, DataTable).Select("FeeStructureID = " & Val(value & "")).Select(Function(fee) fee("Name")).FirstOrDefault()
        End Function

        ''' <summary>
        ''' After the base sets up the combo from the cell, its text is set to the formatted name,
        ''' so the drop-down opens on the current fee structure rather than the first one.
        ''' </summary>
        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            DataGridView.EditingControl.Text = CStr(initialFormattedValue)
        End Sub

        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As System.ComponentModel.TypeConverter, valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            ' Reads the choice straight from the editing combo, whose SelectedValue is the picked
            ' FeeStructureID. When nothing is selected, the If operator falls back to the cell's
            ' current Value, so an untouched edit keeps the old ID.
            Return If(CType(DataGridView.EditingControl, ComboBox).SelectedValue, Value)
        End Function
    End Class

#End Region

#Region "Tab Selection Event Handlers"
    ''' <summary>
    ''' Shows the CPL format panel together with its tab box and re-places the business registration
    ''' panel, whose position depends on whether the CPL panel is showing.
    ''' </summary>
    Private Sub ShowCplTabCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxShowCPLTab.CheckedChanged
        PanelCPLRenewal.Visible = CheckboxShowCPLTab.Checked
        _PositionBusinessRegistrationPanel()
    End Sub

    ''' <summary>
    ''' Shows the business registration format panel together with its tab box, then places it
    ''' relative to the CPL panel.
    ''' </summary>
    Private Sub ShowBusinessRegistrationCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxShowBusinessRegistration.CheckedChanged
        PanelBusinessRegistrationForms.Visible = CheckboxShowBusinessRegistration.Checked
        _PositionBusinessRegistrationPanel()
    End Sub
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Builds _departmentData with each department exactly once, whether or not it is linked. The
    ''' LEFT JOIN keeps unlinked departments with a NULL FeeStructureID, and only rows joined to
    ''' this InstrumentTypeId carry a value.
    ''' </summary>
    Private Sub _LoadDepartmentsForGrid()
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim row As DataRow

        Dim selectStatement As String

        selectStatement = "SELECT DeptName, Departments.DeptID, FeeStructureID FROM Departments " &
                          "LEFT JOIN DeptInstruments ON Departments.DeptID = DeptInstruments.DeptID AND " &
                          "DeptInstruments.InstrumentID = " & InstrumentTypeId &
                          " ORDER BY DeptName"

        ' Runs on SharedConnection, which this method neither opens nor closes; only the reader
        ' and command are released at the end.
        cmd.Connection = SharedConnection
        cmd.CommandText = selectStatement
        rs = cmd.ExecuteReader()

        ' These column names must match the grid columns' DataPropertyName values: Selected,
        ' DeptName and FeeStructureID. Selected is a Boolean, which the check box column draws as
        ' ticked (Mono's draws no other value ticked), and FeeStructureID an Integer, so the fee
        ' combo column can match it against FeeStructureID in _feesData. The other columns hold
        ' strings, and later tests such as Val(...) depend on late-bound conversion.
        _departmentData.Columns.Add("Selected", GetType(Boolean))
        ' DeptID and DeptName get the default String type, and the save loop passes DeptID through
        ' Val before writing it.
        _departmentData.Columns.Add("DeptID")
        _departmentData.Columns.Add("DeptName")
        _departmentData.Columns.Add("FeeStructureID", GetType(Integer))

        Do While rs.Read

            row = _departmentData.NewRow
            row("Selected") = False
            row("DeptID") = rs("DeptID")
            row("DeptName") = rs("DeptName")
            ' An unlinked department reads DBNull here; concatenating an empty string and applying
            ' Val gives 0, so the Integer column always holds a number and the fee combo shows no
            ' name.
            row("FeeStructureID") = Val(rs("FeeStructureID") & "")

            ' Selected is decided from the raw reader value, not the converted one. A link row
            ' whose stored FeeStructureID is NULL reads the same as no link, so that department
            ' loads unticked.
            If Not IsDBNull(rs("FeeStructureID")) Then
                row("Selected") = True
            End If

            _departmentData.Rows.Add(row)
        Loop

        rs.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Fills lvwDepts with one item per department, with the name as text and the DeptID in Tag for
    ''' _LoadInstrumentDepts to match; CStr raises an error if a DeptName is NULL.
    ''' </summary>
    Private Sub _LoadDepartments()

        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim selectStatement As String
        Dim lvi As ListViewItem

        selectStatement = "SELECT * FROM Departments ORDER BY DeptName"
        cmd.Connection = SharedConnection
        cmd.CommandText = selectStatement
        rs = cmd.ExecuteReader

        Do While rs.Read
            lvi = New ListViewItem
            lvi.Text = CStr(rs("DeptName"))
            lvi.Tag = rs("DeptID")
            lvwDepts.Items.Add(lvi)
        Loop

        rs.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Fills lvwInstrumentGroups with each group's Name and puts its ID in Tag; that Tag is what
    ''' _LoadGroupedInstruments matches and what _SaveInstrument writes.
    ''' </summary>
    Private Sub _LoadInstrumentGroups()
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim selectStatement As String
        Dim lvi As ListViewItem

        selectStatement = "SELECT * FROM InstrumentGroups ORDER BY Name"
        cmd.Connection = SharedConnection
        cmd.CommandText = selectStatement
        rs = cmd.ExecuteReader

        Do While rs.Read
            lvi = New ListViewItem
            lvi.Text = CStr(rs("Name"))
            lvi.Tag = rs("ID")
            lvwInstrumentGroups.Items.Add(lvi)
        Loop

        rs.Close()
        cmd.Dispose()

    End Sub

    'Loads all active fee structures for the department grid's fee column.
    Private Sub _LoadFeeStructuresForGrid()

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim sql As String

        Dim da As New OleDbDataAdapter

        ' Opens a connection of its own from DBConStr and closes it at the end, unlike the loaders
        ' that run on SharedConnection.
        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        ' The FALSE marker is written into the text and the statement goes through SQLCompat
        ' before it runs, as every marked statement in this form does.
        sql = "SELECT * FROM FeeStructures WHERE Active <> <FALSE />"
        cmd.CommandText = SQLCompat(sql)

        da.SelectCommand = cmd
        da.Fill(_feesData)

        ' A DataTable used as a data source is bound through its DefaultView, so sorting the view
        ' orders the fee drop-down by name while the table's rows keep their query order.
        _feesData.DefaultView.Sort = "Name"

        da.Dispose()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Sub

    ''' <summary>
    ''' Binds cboBookTypes to all book types plus a blank row with ID 0. Because the view is sorted
    ''' by TypeName, the blank row comes first at index 0, which _IsFormValid treats as no book type
    ''' and _SaveInstrument writes as 0.
    ''' </summary>
    Private Sub _LoadBookTypes()

        Dim cmd As New OleDbCommand
        Dim rs As DataRow
        Dim cn As New OleDbConnection
        Dim sql As String

        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT BookTypeID, TypeName FROM BookTypes ORDER BY TypeName"
        cmd.CommandText = sql

        da.SelectCommand = cmd
        da.Fill(dt)

        rs = dt.NewRow
        rs("BookTypeID") = 0
        rs("TypeName") = ""
        dt.Rows.Add(rs)

        dt.DefaultView.Sort = "TypeName"

        da.Dispose()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        cboBookTypes.DataSource = dt
        cboBookTypes.DisplayMember = "TypeName"
        cboBookTypes.ValueMember = "BookTypeID"

    End Sub

    ''' <summary>
    ''' Both label combos get the same list: index 0 is an empty entry, index 1 is the no-label
    ''' entry, and then one entry follows per label name in the order GetLabelList returns them.
    ''' BeginUpdate and EndUpdate stop the combos repainting for each item.
    ''' </summary>
    Private Sub _LoadDocLabels()

        cboDocLabels.BeginUpdate()
        cboDocLabels.Items.Clear()

        cboSecondaryDocLabel.BeginUpdate()
        cboSecondaryDocLabel.Items.Clear()

        cboDocLabels.Items.Add("")
        cboDocLabels.Items.Add("<no label>")

        cboSecondaryDocLabel.Items.Add("")
        cboSecondaryDocLabel.Items.Add("<no label>")

        Dim namePair As NameValuePair

        ' The collection is kept because saving and loading both map between these names and the
        ' labels' file names.
        _labelsCollection = GetLabelList()

        For Each namePair In _labelsCollection

            cboDocLabels.Items.Add(namePair.Name)
            cboSecondaryDocLabel.Items.Add(namePair.Name)

        Next

        cboDocLabels.EndUpdate()

        cboSecondaryDocLabel.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills two schema combos from queries that differ only in the WorkflowTasks Type: Type 1 for
    ''' cboWorkflow and Type 2 for cboERecWorkflow. DISTINCT keeps one row per schema when several
    ''' of its tasks match.
    ''' </summary>
    Private Sub _LoadSchemas()

        Dim cmd As New OleDbCommand
        Dim rs As DataRow
        Dim cn As New OleDbConnection
        Dim sql As String

        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT DISTINCT WorkflowSchemas.SchemaID, SchemaName " &
              "FROM WorkflowSchemas INNER JOIN WorkflowSchemaTasks ON WorkflowSchemas.SchemaID = WorkflowSchemaTasks.SchemaID " &
              "WHERE WorkflowSchemaTasks.TaskID IN(SELECT TaskID FROM WorkflowTasks WHERE Type = 1) ORDER BY SchemaName"
        cmd.CommandText = sql

        da.SelectCommand = cmd
        da.Fill(dt)

        ' Each table gets a blank row with SchemaID 0, which the name sort places at index 0.
        ' Validation reads index 0 or below as no schema, and saving writes 0 through Val.
        rs = dt.NewRow
        rs("SchemaID") = 0
        rs("SchemaName") = ""
        dt.Rows.Add(rs)

        dt.DefaultView.Sort = "SchemaName"

        sql = "SELECT DISTINCT WorkflowSchemas.SchemaID, SchemaName " &
              "FROM WorkflowSchemas INNER JOIN WorkflowSchemaTasks ON WorkflowSchemas.SchemaID = WorkflowSchemaTasks.SchemaID " &
              "WHERE WorkflowSchemaTasks.TaskID IN(SELECT TaskID FROM WorkflowTasks WHERE Type = 2) ORDER BY SchemaName"
        cmd.CommandText = sql

        ' The same command and adapter are reused for the second query; only CommandText changes
        ' before dt2 is filled.
        da.SelectCommand = cmd
        da.Fill(dt2)

        rs = dt2.NewRow
        rs("SchemaID") = 0
        rs("SchemaName") = ""
        dt2.Rows.Add(rs)

        dt2.DefaultView.Sort = "SchemaName"

        da.Dispose()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        cboWorkflow.DataSource = dt
        cboWorkflow.DisplayMember = "SchemaName"
        cboWorkflow.ValueMember = "SchemaID"

        cboERecWorkflow.DataSource = dt2
        cboERecWorkflow.DisplayMember = "SchemaName"
        cboERecWorkflow.ValueMember = "SchemaID"

    End Sub

    ''' <summary>
    ''' Follows the same pattern as _LoadBookTypes for custom field groups: a blank FieldGroupID 0
    ''' row sorted to index 0 stands for no extended field set.
    ''' </summary>
    Private Sub _LoadExtended()

        Dim cmd As New OleDbCommand
        Dim rs As DataRow
        Dim cn As New OleDbConnection
        Dim sql As String

        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT FieldGroupID, GroupName FROM CustomFieldGroups ORDER BY GroupName"
        cmd.CommandText = sql

        da.SelectCommand = cmd
        da.Fill(dt)

        rs = dt.NewRow
        rs("FieldGroupID") = 0
        rs("GroupName") = ""
        dt.Rows.Add(rs)

        dt.DefaultView.Sort = "GroupName"

        da.Dispose()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        cboExtended.DataSource = dt
        cboExtended.DisplayMember = "GroupName"
        cboExtended.ValueMember = "FieldGroupID"

    End Sub

    ''' <summary>
    ''' Ticks the lvwDepts item for each department linked to this instrument in DeptInstruments.
    ''' Tag and the DeptID value are compared late-bound as Objects, and the inner loop stops at the
    ''' first match.
    ''' </summary>
    Private Sub _LoadInstrumentDepts()

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim rs As OleDbDataReader
        Dim sql As String
        Dim lvi As ListViewItem

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT * FROM DeptInstruments WHERE InstrumentID = " & InstrumentTypeId
        cmd.CommandText = sql

        rs = cmd.ExecuteReader

        Do While rs.Read

            For Each lvi In lvwDepts.Items
                If lvi.Tag = rs("DeptID") Then
                    lvi.Checked = True
                    Exit For
                End If
            Next
        Loop

        rs.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Sub

    ''' <summary>
    ''' Ticks each instrument group this instrument belongs to by matching the group ID from
    ''' InstrumentGroupInstruments against the item Tag set by _LoadInstrumentGroups, which
    ''' therefore has to run first.
    ''' </summary>
    Private Sub _LoadGroupedInstruments()

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim rs As OleDbDataReader
        Dim sql As String
        Dim lvi As ListViewItem

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT InstrumentGroups.ID AS InstGroupID FROM InstrumentGroups INNER JOIN InstrumentGroupInstruments ON " &
              "InstrumentGroups.ID = InstrumentGroupInstruments.InstrumentGroupID WHERE " &
              "InstrumentGroupInstruments.InstrumentID = " & InstrumentTypeId
        cmd.CommandText = sql

        rs = cmd.ExecuteReader

        Do While rs.Read

            For Each lvi In lvwInstrumentGroups.Items
                If lvi.Tag = rs("InstGroupID") Then
                    lvi.Checked = True
                    Exit For
                End If
            Next
        Loop

        rs.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Sub

    ''' <summary>
    ''' Places the business registration panel at X 6: with CPL off and business registration on it
    ''' goes to Y 135, and with both on it goes to Y 194. When business registration is off, the
    ''' location is left unchanged, since the panel is hidden.
    ''' </summary>
    Private Sub _PositionBusinessRegistrationPanel()
        If CheckboxShowCPLTab.Checked = False And CheckboxShowBusinessRegistration.Checked = True Then
            PanelBusinessRegistrationForms.Location = New Point(6, BUSINESS_REGISTRATION_FORM_PANEL_XCOORDINATE)
        ElseIf CheckboxShowCPLTab.Checked = True And CheckboxShowBusinessRegistration.Checked = True Then
            PanelBusinessRegistrationForms.Location = New Point(6, BUSINESS_REGISTRATION_FORM_PANELS_YCOORDINATE_WITH)
        End If
    End Sub

#Region " Form Validation"

    ''' <summary>
    ''' Collects every problem into one frmWarnList and returns True only if there were none. When
    ''' there were problems, the list is shown, and an OK from it makes the result True, so the
    ''' caller then saves despite the warnings.
    ''' </summary>
    Private Function _IsFormValid() As Boolean

        Dim result As Boolean = True
        Dim warning As New frmWarnList
        Dim structureSelected As Boolean
        Dim deptRow

        ' These four checks form one If/ElseIf chain, so at most one of them adds a warning: the
        ' first that applies. Because And does not short-circuit, _NameTaken runs its lookup
        ' whenever a name is entered, even when the name is unchanged.
        If txtInstName.Text.Trim = "" Then
            warning.AddWarning("Please enter an Instrument name.", True, -1)
            result = False

        ElseIf _NameTaken(txtInstName.Text) And Not txtInstName.Text = _originalInstrumentName Then
            warning.AddWarning("Instrument name is already in use.", True, -1)
            result = False
        ElseIf _CodeTaken(txtInstCode.Text) Then
            warning.AddWarning("Instrument code is already in use.", True, -1)
            result = False
        ElseIf Not _isNew And Not txtInstName.Text = _originalInstrumentName Then
            warning.AddWarning("All documents assigned to this type will inherit this new name.", False, -1)
            result = False
        End If

        structureSelected = False

        ' At least one ticked department must have a fee structure above 0. Example: department A
        ' ticked with fee 0 and department B unticked with fee 5 give no match, so the warning is
        ' added; ticking B makes the check pass.
        For Each deptRow In _departmentData.Rows
            If Not IsDBNull(deptRow("FeeStructureID")) And
               Not IsDBNull(deptRow("Selected")) Then

                If deptRow("Selected") = True AndAlso deptRow("FeeStructureID") > 0 Then
                    structureSelected = True
                    Exit For
                End If
            End If
        Next

        If Not structureSelected Then
            warning.AddWarning("This instrument is not associated with any departments.", True, -1)
            result = False
        End If

        ' When fee structures are required, each ticked department without one is named in its own
        ' warning, so two ticked departments with fee 0 give two entries.
        If AppOptions.GetOption("req_fee_structure") = "yes" Then
            For Each deptRow In _departmentData.Rows
                If Not IsDBNull(deptRow("Selected")) Then
                    If Not IsDBNull(deptRow("FeeStructureID")) Then
                        If deptRow("FeeStructureID") <= 0 And deptRow("Selected") = True Then
                            warning.AddWarning(deptRow("DeptName") & " requires a fee structure.", True, -1)
                            result = False
                        End If
                    End If
                End If
            Next
        End If

        If AppOptions.GetOption("req_inst_code") = "yes" Then
            If txtInstCode.Text = "" Then
                warning.AddWarning("Please enter an instrument code.", True, -1)
                result = False
            End If
        End If

        ' Book type, extended field set and workflow schema are demanded only when chkIsDocType is
        ' unchecked, matching _SetControlStatus, which disables these combos when it is checked.
        ' SelectedIndex 0 is the blank row and -1 means nothing is selected, so both fail.
        If AppOptions.GetOption("req_book_type") = "yes" Then
            If Not chkIsDocType.Checked Then

                If cboBookTypes.SelectedIndex <= 0 Then
                    warning.AddWarning("Please select a book type.", True, -1)
                    result = False
                End If

            End If
        End If

        If AppOptions.GetOption("req_ext_field_set") = "yes" Then
            If Not chkIsDocType.Checked Then

                If cboExtended.SelectedIndex <= 0 Then
                    warning.AddWarning("Please select an extended field set.", True, -1)
                    result = False
                End If

            End If
        End If

        If AppOptions.GetOption("req_workflow_schema") = "yes" Then
            If Not chkIsDocType.Checked Then

                If cboWorkflow.SelectedIndex <= 0 Then
                    warning.AddWarning("Please select a workflow schema.", True, -1)
                    result = False
                End If

            End If
        End If

        ' An e-recorded type needs an actual eRecording schema, not the blank row at index 0.
        If chkErecord.Checked Then
            If cboERecWorkflow.SelectedIndex <= 0 Then
                warning.AddWarning("Please select an eRecording schema.", True, -1)
                result = False
            End If
        End If

        ' Index 0 on each of the three format combos is the Select format placeholder inserted
        ' during Load.
        If CheckboxShowCPLTab.Checked AndAlso ComboBoxCPLRenewalFormat.SelectedIndex = 0 Then
            warning.AddWarning("There is no CPL renewal format selected.", False, -1)
            result = False
        End If

        If CheckboxShowBusinessRegistration.Checked AndAlso ComboBoxBusinessRegistrationFormFormat.SelectedIndex = 0 Then
            warning.AddWarning("There is no Business Registration form format selected.", False, -1)
            result = False
        End If
        If CheckboxShowBusinessRegistration.Checked AndAlso ComboBoxBusinessRegistrationRenewalFormat.SelectedIndex = 0 Then
            warning.AddWarning("There is no Business Registration renewal format selected.", False, -1)
            result = False
        End If

        If Not result Then
            If warning.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then result = True
        End If

        Return result

    End Function

#End Region

#Region " Save information"

    Private Function _NameTaken(instName As String) As Boolean

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim sql As String
        Dim result As Boolean = False

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        sql = "SELECT InstrumentID FROM Instruments WHERE Name = ?"
        cmd.CommandText = sql
        cmd.Parameters.AddWithValue("@Name", instName)

        'in cases where there is no dataset, the query will produce zero rows. ExecuteScalar method
        'will return the first field of the first (non-existent) row, which is Nothing.
        If Val(cmd.ExecuteScalar() & "") > 0 Then
            result = True
        End If

        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Reports whether the code belongs to a different instrument. A blank code is never taken, and
    ''' a match on the instrument being edited is ignored: when editing ID 12, the code ABC found on
    ''' ID 12 passes, while the same code found on ID 5 fails. For a new type InstrumentTypeId is 0,
    ''' so any match fails, and only the first row returned is checked.
    ''' </summary>
    Private Function _CodeTaken(instCode As String) As Boolean

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim sql As String
        Dim result As Boolean = False

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        Dim foundID As Integer

        sql = "SELECT InstrumentID FROM Instruments WHERE [Code] = ?"
        cmd.CommandText = sql
        cmd.Parameters.AddWithValue("@Code", instCode)

        'in cases where there is no dataset, the query will produce zero rows. ExecuteScalar method
        'will return the first field of the first (non-existent) row, which is Nothing.
        foundID = Val(cmd.ExecuteScalar() & "")

        If foundID <> 0 And
                    foundID <> InstrumentTypeId And
                    instCode <> "" Then

            result = True

        End If

        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        Return result

    End Function

    ''' <summary>
    ''' Called only from btnOK_Click after _IsFormValid. Writes the Instruments row, then the
    ''' department and group link rows, then the report formats, then refreshes open windows and
    ''' publishes InstrumentOptionsSaved with the final ID.
    ''' </summary>
    Private Sub _SaveInstrument()

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Dim rs As OleDbDataReader
        Dim docLabelVal As String = cboDocLabels.Text
        Dim secondaryDocLabelVal As String = cboSecondaryDocLabel.Text
        Dim sql As String
        Dim deptRow
        Dim applicableForm As Form
        Dim thisform As frmDocument
        Dim reportService As InstrumentService
        Dim lvi As ListViewItem
        Dim namePair As NameValuePair

        ' The chosen label name is replaced by its file name from _labelsCollection and cut to 256
        ' characters. An empty or no-label choice is stored as that text, and a name not found in
        ' the collection is stored as typed.
        If docLabelVal = "" Or docLabelVal = "<no label>" Then
        Else
            For Each namePair In _labelsCollection
                If namePair.Name = docLabelVal Then
                    docLabelVal = LabelController.GetFileNameFromPath(namePair.Value, True)
                    Exit For
                End If
            Next


            If docLabelVal.Length > 256 Then docLabelVal = docLabelVal.Substring(0, 256)

        End If

        If secondaryDocLabelVal = "" Or secondaryDocLabelVal = "<no label>" Then
        Else

            For Each namePair In _labelsCollection
                If namePair.Name = secondaryDocLabelVal Then
                    secondaryDocLabelVal = LabelController.GetFileNameFromPath(namePair.Value, True)
                    Exit For
                End If
            Next

            If secondaryDocLabelVal.Length > 256 Then secondaryDocLabelVal = secondaryDocLabelVal.Substring(0, 256)

        End If

        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn

        If _isNew Then

            ' Typed text goes in through the ? markers, check boxes become TRUE or FALSE markers,
            ' and combo IDs are written as numbers, with Val giving 0 for the blank rows.
            ' IsDocumentType is stored inverted from chkIsDocType, and FeeStructureID on the
            ' instrument itself is always NULL because fee structures are kept per department in
            ' DeptInstruments.
            sql = "INSERT INTO Instruments ([Name], [Party1], [Party2], [Active], [eRecord], [CanRelease], [Restricted], " &
                      "[IsDocumentType], [FeeStructureID], [BookTypeID], [FieldGroupID], [WorkflowSchemaID], " &
                      "[ShowMainTab], [ShowFeeTab], [ShowRelatingTab], [ShowLegalsTab], [ShowExtendedTab], " &
                      "[ShowAssessorTab], [ShowCollateralTab], ShowBirthTab, ShowDeathTab, ShowCPLTab, ShowBusinessRegistrationTab, [Code], [DocLabel], [DocLabel2], [SalesReport], [MortgageRegistration], " &
                      "[PT55], [LienSearch], [HasLabelsDefined], [eRecordingSchemaID], [ExportToiDoc]) " &
                      "VALUES (" &
                      "?, " &
                      "?, " &
                      "?, " &
                      "" & IIf(chkActive.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkErecord.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkCanRelease.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkRestricted.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkIsDocType.Checked, "<FALSE />", "<TRUE />") & ", " &
                      "" & "NULL" & ", " &
                      "" & Val(cboBookTypes.SelectedValue) & ", " &
                      "" & Val(cboExtended.SelectedValue) & ", " &
                      "" & Val(cboWorkflow.SelectedValue) & ", " &
                      "" & IIf(chkShowMain.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowFees.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowRelating.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowLegals.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowExtended.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowAssessor.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkShowCollateral.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(CheckboxShowBirthTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(CheckBoxShowDeathTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(CheckboxShowCPLTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(CheckboxShowBusinessRegistration.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "?, " &
                      "?, " &
                      "?, " &
                      "" & IIf(chkSalesReport.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkMortgageReg.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkPT55.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkLien.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & IIf(chkUseInstrLabels.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "" & Val(cboERecWorkflow.SelectedValue) & ", " &
                      "" & IIf(chkExportToiDoc.Checked, "<TRUE />", "<FALSE />") & "" &
                      ")"

            cmd.CommandText = SQLCompat(sql)
            ' OleDb binds these by position, so they must be added in the order the six ? markers
            ' appear: Name, Party1, Party2, Code, DocLabel, DocLabel2.
            cmd.Parameters.AddWithValue("@Name", txtInstName.Text.Trim)
            cmd.Parameters.AddWithValue("@Party1", txtPartyName1.Text.Trim)
            cmd.Parameters.AddWithValue("@Party2", txtPartyName2.Text.Trim)
            cmd.Parameters.AddWithValue("@Code", txtInstCode.Text.Trim)
            cmd.Parameters.AddWithValue("@DocLabel", docLabelVal)
            cmd.Parameters.AddWithValue("@DocLabel2", secondaryDocLabelVal)
            Debug.WriteLine(SQLCompat(sql))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The new row's ID is read back by its trimmed name, which validation normally keeps
            ' unique. InstrumentTypeId then holds that ID for the link rows, the report settings
            ' and the published event.
            sql = "SELECT InstrumentID FROM Instruments WHERE [Name] = ?"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@Name", txtInstName.Text.Trim)
            InstrumentTypeId = Val(cmd.ExecuteScalar())
            cmd.Parameters.Clear()

        Else

            ' Uses the same columns and markers as the insert, with the row picked by the ID
            ' loaded into the form.
            sql = "UPDATE Instruments SET " &
                      "[Name] = ?, " &
                      "[Party1] = ?, " &
                      "[Party2] = ?, " &
                      "[Active] = " & IIf(chkActive.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[eRecord] = " & IIf(chkErecord.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[CanRelease] = " & IIf(chkCanRelease.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[Restricted] = " & IIf(chkRestricted.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[IsDocumentType] = " & IIf(chkIsDocType.Checked, "<FALSE />", "<TRUE />") & ", " &
                      "[FeeStructureID] = " & "NULL" & ", " &
                      "[BookTypeID] = " & Val(cboBookTypes.SelectedValue) & ", " &
                      "[FieldGroupID] = " & Val(cboExtended.SelectedValue) & " , " &
                      "[WorkflowSchemaID] = " & Val(cboWorkflow.SelectedValue) & ", " &
                      "[ShowMainTab] = " & IIf(chkShowMain.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowFeeTab] = " & IIf(chkShowFees.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowRelatingTab] = " & IIf(chkShowRelating.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowLegalsTab] = " & IIf(chkShowLegals.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowExtendedTab] = " & IIf(chkShowExtended.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowAssessorTab] = " & IIf(chkShowAssessor.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[ShowCollateralTab] = " & IIf(chkShowCollateral.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "ShowBirthTab = " & IIf(CheckboxShowBirthTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "ShowDeathTab = " & IIf(CheckBoxShowDeathTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "ShowCPLTab = " & IIf(CheckboxShowCPLTab.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "ShowBusinessRegistrationTab = " & IIf(CheckboxShowBusinessRegistration.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[Code] = ?, " &
                      "[DocLabel] = ?, " &
                      "[DocLabel2] = ?, " &
                      "[SalesReport] = " & IIf(chkSalesReport.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[MortgageRegistration] = " & IIf(chkMortgageReg.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[PT55] = " & IIf(chkPT55.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[LienSearch] = " & IIf(chkLien.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[HasLabelsDefined] = " & IIf(chkUseInstrLabels.Checked, "<TRUE />", "<FALSE />") & ", " &
                      "[eRecordingSchemaID] = " & Val(cboERecWorkflow.SelectedValue) & ", " &
                      "[ExportToiDoc] = " & IIf(chkExportToiDoc.Checked, "<TRUE />", "<FALSE />") & " " &
                      "WHERE InstrumentID = " & InstrumentTypeId

            cmd.CommandText = SQLCompat(sql)
            ' Added in the same positional order as the ? markers in the UPDATE: Name, Party1,
            ' Party2, Code, DocLabel, DocLabel2.
            cmd.Parameters.AddWithValue("@Name", txtInstName.Text)
            cmd.Parameters.AddWithValue("@Party1", txtPartyName1.Text)
            cmd.Parameters.AddWithValue("@Party2", txtPartyName2.Text)
            cmd.Parameters.AddWithValue("@Code", txtInstCode.Text.Trim)
            cmd.Parameters.AddWithValue("@DocLabel", docLabelVal)
            cmd.Parameters.AddWithValue("@DocLabel2", secondaryDocLabelVal)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            If Not _originalInstrumentName = txtInstName.Text Then
                'Primary instrument changed, log it for line items
                sql = "SELECT DocID FROM DocInstruments WHERE InstrumentID = " & InstrumentTypeId & " AND IsPrimary = <TRUE />"
                cmd.CommandText = SQLCompat(sql)
                ' Each document that has this type as its primary instrument gets one event naming
                ' the old and new names through SQLSafe. The reader shares cmd and cn with the
                ' statements below, so it is closed before cmd is given the DELETE.
                rs = cmd.ExecuteReader

                Do While rs.Read()
                    LogEvents.LogEvent("Instrument Change", "Primary instrument changed from " & SQLSafe(_originalInstrumentName, False) & " to " & SQLSafe(txtInstName.Text, False) & " via instrument type management.", EventItemTypes.Item, CInt(rs("DocID")))
                Loop
                rs.Close()

            End If
        End If

        'Add or update fees structure 
        sql = "DELETE FROM DeptInstruments WHERE InstrumentID = " & InstrumentTypeId
        ' Links are replaced rather than updated: every DeptInstruments row for this instrument is
        ' deleted, then one row is inserted per ticked department. Example: ticking departments 3
        ' and 8 with fees 2 and 0 leaves exactly two rows, (3, ID, 2) and (8, ID, 0).
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()

        For Each deptRow In _departmentData.Rows
            If Not IsDBNull(deptRow("Selected")) Then
                If deptRow("Selected") = True Then
                    sql = "INSERT INTO DeptInstruments ([DeptID], [InstrumentID], [FeeStructureID]) " &
                              "VALUES (" & Val(deptRow("DeptID") & "") & ", " &
                              InstrumentTypeId & ", " & deptRow("FeeStructureID") & ")"

                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next


        'Add or update group assignments 
        sql = "DELETE FROM InstrumentGroupInstruments WHERE InstrumentID = " & InstrumentTypeId
        ' Group membership is rewritten the same way, with one row per checked list item.
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()

        For Each lvi In lvwInstrumentGroups.CheckedItems

            sql = "INSERT INTO InstrumentGroupInstruments ([InstrumentGroupID], [InstrumentID]) VALUES (" &
                      Val(lvi.Tag) & ", " & InstrumentTypeId & ")"

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Next

        'Update instrument report settings
        reportService = New InstrumentService(SqlConnectionString)
        ' When a panel's box is not checked, Nothing is passed and CType turns it into a null Integer?
        ' rather than 0.
        reportService.UpdateInstrumentTypeReportDefinition(InstrumentTypeId, ReportTypes.CPLRenewal, CType(If(CheckboxShowCPLTab.Checked, ComboBoxCPLRenewalFormat.SelectedValue, Nothing), Integer?))
        ' With a panel's box ticked but its placeholder still selected, the value passed is 0,
        ' which is the placeholder's value.
        reportService.UpdateInstrumentTypeReportDefinition(InstrumentTypeId, ReportTypes.BusinessRegistration, CType(If(CheckboxShowBusinessRegistration.Checked, ComboBoxBusinessRegistrationFormFormat.SelectedValue, Nothing), Integer?))
        reportService.UpdateInstrumentTypeReportDefinition(InstrumentTypeId, ReportTypes.BusinessRegistrationRenewal, CType(If(CheckboxShowBusinessRegistration.Checked, ComboBoxBusinessRegistrationRenewalFormat.SelectedValue, Nothing), Integer?))

        'Update any open document forms so depts new doc type will be available via MDI open doc form
        For Each applicableForm In MainForm.MdiChildren
            ' Windows are matched by full type name, and each open document window reloads its
            ' instrument list so the new or renamed type appears there.
            If applicableForm.GetType.ToString = "BrateNo.frmDocument" Then
                thisform = applicableForm
                thisform.LoadInstrumentList()
            End If
        Next
        _RefreshReceipt()

        cmd.Dispose()
        cn.Close()
        cn.Dispose()

        ' Published last, after the connection is closed and InstrumentTypeId holds the saved ID,
        ' so subscribers receive the ID of the row just written.
        BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of InstrumentOptionsSaved)().Publish(InstrumentTypeId)

    End Sub

    ''' <summary>
    ''' Refreshes only the active MDI child, and only when that child is exactly a frmReceipt;
    ''' receipt windows in the background keep their old instrument list.
    ''' </summary>
    Private Sub _RefreshReceipt()
        If MainForm.ActiveMdiChild IsNot Nothing AndAlso MainForm.ActiveMdiChild.GetType Is GetType(BrateNo.frmReceipt) Then

            Dim receiptForm As BrateNo.frmReceipt = MainForm.ActiveMdiChild
            receiptForm.LoadInstruments()

        End If
    End Sub

    ''' <summary>
    ''' When chkIsDocType is checked, nearly every option is disabled. When it is unchecked, each
    ''' one is enabled except two that follow other boxes, as their own handlers do: eRecord follows
    ''' Active, and the eRecording schema follows eRecord.
    ''' </summary>
    Private Sub _SetControlStatus()

        If chkIsDocType.Checked Then

            txtPartyName1.Enabled = False
            txtPartyName2.Enabled = False
            cboDocLabels.Enabled = False
            cboSecondaryDocLabel.Enabled = False
            cboBookTypes.Enabled = False
            chkEnableAutoBook.Enabled = False
            cboExtended.Enabled = False
            cboWorkflow.Enabled = False
            chkCanRelease.Enabled = False
            chkRestricted.Enabled = False
            chkLien.Enabled = False
            chkActive.Enabled = False
            chkErecord.Enabled = False
            chkShowMain.Enabled = False
            chkShowFees.Enabled = False
            chkShowRelating.Enabled = False
            chkShowLegals.Enabled = False
            chkShowExtended.Enabled = False
            chkShowAssessor.Enabled = False
            chkShowCollateral.Enabled = False
            cboERecWorkflow.Enabled = False
            chkExportToiDoc.Enabled = False
            CheckboxShowBirthTab.Enabled = False
            CheckBoxShowDeathTab.Enabled = False
            CheckboxShowCPLTab.Enabled = False
            CheckboxShowBusinessRegistration.Enabled = False
            ComboBoxBusinessRegistrationFormFormat.Enabled = False
            ComboBoxBusinessRegistrationRenewalFormat.Enabled = False
            ComboBoxCPLRenewalFormat.Enabled = False

        Else

            txtPartyName1.Enabled = True
            txtPartyName2.Enabled = True
            cboDocLabels.Enabled = True
            cboSecondaryDocLabel.Enabled = True
            cboBookTypes.Enabled = True
            chkEnableAutoBook.Enabled = True
            cboExtended.Enabled = True
            cboWorkflow.Enabled = True
            chkCanRelease.Enabled = True
            chkRestricted.Enabled = True
            chkLien.Enabled = True
            chkActive.Enabled = True
            chkErecord.Enabled = chkActive.Checked
            chkShowMain.Enabled = True
            chkShowFees.Enabled = True
            chkShowRelating.Enabled = True
            chkShowLegals.Enabled = True
            chkShowExtended.Enabled = True
            chkShowAssessor.Enabled = True
            chkShowCollateral.Enabled = True
            cboERecWorkflow.Enabled = chkErecord.Checked
            chkExportToiDoc.Enabled = True
            CheckboxShowBirthTab.Enabled = True
            CheckBoxShowDeathTab.Enabled = True
            CheckboxShowCPLTab.Enabled = True
            CheckboxShowBusinessRegistration.Enabled = True
            ComboBoxBusinessRegistrationFormFormat.Enabled = True
            ComboBoxBusinessRegistrationRenewalFormat.Enabled = True
            ComboBoxCPLRenewalFormat.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Reads the single Instruments row for InstrumentTypeId from SharedConnection into the
    ''' controls. The link helpers open their own connections, so this reader can stay open while
    ''' they run. If no row is found, the controls stay blank and _isNew keeps its default False.
    ''' </summary>
    Private Sub _LoadInstrumentType()

        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim sql As String

        Dim labelItem As NameValuePair
        Dim temp As String
        Dim dbDocLabel As String
        Dim dbDocLabel2 As String

        sql = "SELECT * FROM Instruments WHERE InstrumentID = " & InstrumentTypeId

        cmd.Connection = SharedConnection
        cmd.CommandText = sql

        rs = cmd.ExecuteReader

        If rs.Read Then

            _originalInstrumentName = rs("Name") & ""
            txtInstName.Text = _originalInstrumentName
            txtPartyName1.Text = rs("Party1") & ""
            txtPartyName2.Text = rs("Party2") & ""
            txtInstCode.Text = rs("Code") & ""

            ' IsDocumentType is shown inverted: a true column leaves chkIsDocType unchecked and
            ' enables the group list, while a false one checks it and locks the group list and its
            ' links.
            If rs("IsDocumentType") = SQL_TRUE Then
                chkIsDocType.Checked = False
                lvwInstrumentGroups.Enabled = True
                linkCheckAllInst.Enabled = True
                linkUncheckAllInst.Enabled = True
            Else
                chkIsDocType.Checked = True
                lvwInstrumentGroups.Enabled = False
                linkCheckAllInst.Enabled = False
                linkUncheckAllInst.Enabled = False
            End If

            If rs("CanRelease") = SQL_TRUE Then
                chkCanRelease.Checked = True
            Else
                chkCanRelease.Checked = False
            End If

            If rs("Restricted") = SQL_TRUE Then
                chkRestricted.Checked = True
            Else
                chkRestricted.Checked = False
            End If

            If rs("LienSearch") = SQL_TRUE Then
                chkLien.Checked = True
            Else
                chkLien.Checked = False
            End If

            If rs("SalesReport") = SQL_TRUE Then
                chkSalesReport.Checked = True
            Else
                chkSalesReport.Checked = False
            End If

            ' Setting these boxes runs their CheckedChanged handlers, so loading Active also
            ' decides whether eRecord can be used.
            If rs("Active") = SQL_TRUE Then
                chkActive.Checked = True
            Else
                chkActive.Checked = False
            End If

            If rs("eRecord") = SQL_TRUE Then
                chkErecord.Checked = True
            Else
                chkErecord.Checked = False
            End If

            chkExportToiDoc.Checked = (rs("ExportToiDoc") = SQL_TRUE)

            If rs("MortgageRegistration") = SQL_TRUE Then
                chkMortgageReg.Checked = True
            Else
                chkMortgageReg.Checked = False
            End If

            If rs("PT55") = SQL_TRUE Then
                chkPT55.Checked = True
            Else
                chkPT55.Checked = False
            End If

            If rs("HasLabelsDefined") = SQL_TRUE Then
                chkUseInstrLabels.Checked = True
            Else
                chkUseInstrLabels.Checked = False
            End If

            chkShowMain.Checked = (rs("ShowMainTab") = SQL_TRUE)
            chkShowFees.Checked = (rs("ShowFeeTab") = SQL_TRUE)
            chkShowRelating.Checked = (rs("ShowRelatingTab") = SQL_TRUE)
            chkShowLegals.Checked = (rs("ShowLegalsTab") = SQL_TRUE)
            chkShowExtended.Checked = (rs("ShowExtendedTab") = SQL_TRUE)

            chkShowAssessor.Checked = (rs("ShowAssessorTab") = SQL_TRUE)

            chkShowCollateral.Checked = (rs("ShowCollateralTab") = SQL_TRUE)

            ' These four columns are read as Booleans, with NULL treated as unchecked; for
            ' example, a NULL ShowCplTab leaves the CPL box unchecked and its panel hidden.
            CheckboxShowBirthTab.Checked = If(Not IsDBNull(rs("ShowBirthTab")) AndAlso rs("ShowBirthTab"), True, False)
            CheckBoxShowDeathTab.Checked = If(Not IsDBNull(rs("ShowDeathTab")) AndAlso rs("ShowDeathTab"), True, False)
            CheckboxShowCPLTab.Checked = If(Not IsDBNull(rs("ShowCplTab")) AndAlso rs("ShowCplTab"), True, False)
            CheckboxShowBusinessRegistration.Checked = If(Not IsDBNull(rs("ShowBusinessRegistrationTab")) AndAlso rs("ShowBusinessRegistrationTab"), True, False)
            PanelCPLRenewal.Visible = CheckboxShowCPLTab.Checked
            PanelBusinessRegistrationForms.Visible = CheckboxShowBusinessRegistration.Checked

            ' Val maps a NULL book type to 0, the blank row.
            cboBookTypes.SelectedValue = Val(rs("BookTypeID") & "").ToString
            cboExtended.SelectedValue = rs("FieldGroupID")
            cboWorkflow.SelectedValue = rs("WorkflowSchemaID")
            cboERecWorkflow.SelectedValue = rs("eRecordingSchemaID")

            ' The stored label is a file name, matched against each label's file name and shown as
            ' that label's name. A stored value with no match, or one that is empty or the
            ' no-label entry, is shown as stored.
            temp = rs("DocLabel") & ""

            If temp <> "" And temp <> "<no label>" Then
                For Each labelItem In _labelsCollection
                    dbDocLabel = LabelController.GetFileNameFromPath(labelItem.Value, True)
                    If dbDocLabel = temp Then
                        temp = labelItem.Name
                        Exit For
                    End If
                Next
            End If

            cboDocLabels.Text = temp

            temp = rs("DocLabel2") & ""

            If temp <> "" And temp <> "<no label>" Then
                For Each labelItem In _labelsCollection
                    dbDocLabel2 = LabelController.GetFileNameFromPath(labelItem.Value, True)
                    If dbDocLabel2 = temp Then
                        temp = labelItem.Name
                        Exit For
                    End If
                Next
            End If

            cboSecondaryDocLabel.Text = temp


            ' These tick the department list and the groups from the link tables, so they need
            ' lvwDepts and lvwInstrumentGroups to have been filled in Load first.
            _LoadInstrumentDepts()
            _LoadGroupedInstruments()

            _isNew = False

        End If

        rs.Close()
        cmd.Dispose()

    End Sub

#End Region

#End Region

End Class
End Namespace
