' Edits the birth and death options. For each of birth and death it binds a department list and an
' instrument list, restores the saved option values, and writes them back through AppOptions when
' Save is called. Departments must be read or assigned before LoadOptions, because loading reads
' the backing field directly. LoadOptions clears the loading flag first, so binding the
' departments and restoring their names fire the SelectedValueChanged handlers. Those handlers
' rebind the matching instrument list before the saved instrument is applied.
Imports System.ComponentModel
Imports Tyler.BirthAndDeath

Namespace BrateNo
Public Class BirthAndDeathOptionControl
    Private _departments As List(Of Department)
    ''' <summary>
    ''' Starts True so both department SelectedValueChanged handlers exit early until LoadOptions
    ''' clears it.
    ''' </summary>
    Private _loadingFields As Boolean = True

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Departments() As List(Of Department)
        Get
            ' Loads only once: active departments sorted by name, then a blank department with
            ' DeptID 0 at index 0 so that "no department" can be chosen and saved as 0.
            If _departments Is Nothing Then
                Using context As New ServerDataDC
                    _departments = context.Departments _
                            .Where(Function(d) If(d.Active, False)) _
                            .OrderBy(Function(d) d.DeptName).ToList()

                    Dim noneDepartment As New Department() With _
                           {.DeptID = 0, .DeptName = ""}
                    _departments.Insert(0, noneDepartment)

                End Using
            End If
            Return _departments
        End Get
        Set(ByVal value As List(Of Department))
            _departments = value
        End Set
    End Property

    Public Sub LoadOptions()
        ' Cleared before binding so the department events raised by LoadDepartments and
        ' LoadSavedValues reach the handlers and load instruments.
        _loadingFields = False
        LoadDepartments()
        LoadSavedValues()
        ' Restoring the next number text raises TextChanged, which ticks this box. Unticking it
        ' here means Save keeps the stored next number unless the user edits that field
        ' afterwards.
        BirthApplyNumberCheckBox.Checked = False
    End Sub

    Private Sub LoadBirthInstruments(departmentId As Integer)
        Dim priorSelection = BirthInstrumentComboBox.Text
        Using context As New ServerDataDC
            ' A department id of 0 (the blank entry) or -1 makes the filter false, leaving only
            ' the blank instrument. Otherwise the list holds the instruments joined to that
            ' department through DeptInstruments, sorted by name.
            Dim instruments = From i In context.Instruments
                              Join di In context.DeptInstruments
                              On i.InstrumentID Equals di.InstrumentID
                              Where If(departmentId = 0 OrElse departmentId = -1, False, di.DeptID = departmentId)
                              Order By i.Name
                              Select i
            Dim instrumentList = instruments.ToList()
            instrumentList.Insert(0, New Instrument() With {.InstrumentID = 0, .Name = ""})

            BirthInstrumentComboBox.DisplayMember = "Name"
            BirthInstrumentComboBox.ValueMember = "InstrumentID"
            BirthInstrumentComboBox.DataSource = instrumentList
            ' Puts the earlier text back after the data source is replaced, so a same-named
            ' instrument can stay shown.
            BirthInstrumentComboBox.Text = priorSelection
        End Using
    End Sub

    ''' <summary>
    ''' Same steps as LoadBirthInstruments, applied to the death instrument combo.
    ''' </summary>
    Private Sub LoadDeathInstruments(departmentId As Integer)
        Dim priorSelection = DeathInstrumentComboBox.Text
        Using context As New ServerDataDC
            Dim instruments = From i In context.Instruments
                              Join di In context.DeptInstruments
                              On i.InstrumentID Equals di.InstrumentID
                              Where If(departmentId = 0 OrElse departmentId = -1, False, di.DeptID = departmentId)
                              Order By i.Name
                              Select i
            Dim instrumentList = instruments.ToList()
            instrumentList.Insert(0, New Instrument() With {.InstrumentID = 0, .Name = ""})

            DeathInstrumentComboBox.DisplayMember = "Name"
            DeathInstrumentComboBox.ValueMember = "InstrumentID"
            DeathInstrumentComboBox.DataSource = instrumentList
            DeathInstrumentComboBox.Text = priorSelection
        End Using
    End Sub

    Private Sub LoadSavedValues()
        Dim value = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.BirthDepartment)
        If Not String.IsNullOrEmpty(value) Then
            ' Val turns the stored text into a number, so "7" matches DeptID 7. Setting Text to
            ' that name selects the department, which raises SelectedValueChanged and loads its
            ' instruments. With no match the text becomes "".
            Dim query = _departments.Where(Function(i) (i.DeptID = Val(value)))
            BirthDepartmentComboBox.Text = If(query.Select(Function(d) d.DeptName).FirstOrDefault(), "")
        Else
            ' With no saved department, the instrument list holds only the blank entry.
            LoadBirthInstruments(0)
        End If

        value = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.DeathDepartment)
        If Not String.IsNullOrEmpty(value) Then
            Dim query = _departments.Where(Function(i) (i.DeptID = Val(value)))
            DeathDepartmentComboBox.Text = If(query.Select(Function(d) d.DeptName).FirstOrDefault(), "")
        Else
            LoadDeathInstruments(0)
        End If

        value = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument)
        If Not String.IsNullOrWhiteSpace(value) Then
            ' The stored text must convert to an integer. It selects the instrument with that
            ' InstrumentID from the list loaded above.
            BirthInstrumentComboBox.SelectedValue = CInt(value)
        End If

        value = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument)
        If Not String.IsNullOrWhiteSpace(value) Then
            DeathInstrumentComboBox.SelectedValue = CInt(value)
        End If

        value = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.LifetimeBirthCopies)
        ' A missing or empty lifetime limit is shown as 10.
        BirthLifetimeLimitTextBox.Text = If(value = "", "10", value)
        BirthNumberFormatTextBox.Text = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.SecurityPaperNumberFormat)
        BirthNextAvailableTextBox.Text = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.NextBirthNumber)
        BirthLastInBatchTextBox.Text = AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.LastInCurrentBatch)

    End Sub

    Public Sub Save()
        ' The blank department's value 0 is stored as "0", which LoadSavedValues matches back to
        ' the blank entry.
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.BirthDepartment, CStr(BirthDepartmentComboBox.SelectedValue), Nothing, Nothing)
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.DeathDepartment, CStr(DeathDepartmentComboBox.SelectedValue), Nothing, Nothing)
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument, CStr(BirthInstrumentComboBox.SelectedValue), Nothing, Nothing)
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument, CStr(DeathInstrumentComboBox.SelectedValue), Nothing, Nothing)
        ' Val keeps leading digits only, so "12 copies" is saved as 12 and "abc" as 0.
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.LifetimeBirthCopies, CStr(Val(BirthLifetimeLimitTextBox.Text)), Nothing, Nothing)

        'birth copies
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.SecurityPaperNumberFormat, BirthNumberFormatTextBox.Text, Nothing, Nothing)
        ' The next birth number is written only after the user has edited it since loading.
        If BirthApplyNumberCheckBox.Checked Then
            AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.NextBirthNumber, CStr(Val(BirthNextAvailableTextBox.Text)), Nothing, Nothing)
        End If
        AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.LastInCurrentBatch, CStr(Val(BirthLastInBatchTextBox.Text)), Nothing, Nothing)
    End Sub

    Private Sub LoadDepartments()
        BirthDepartmentComboBox.DisplayMember = "DeptName"
        BirthDepartmentComboBox.ValueMember = "DeptID"
        ' Each combo gets its own copy of the list, so choosing a department in one does not move
        ' the other's selection.
        BirthDepartmentComboBox.DataSource = _departments.ToList()

        DeathDepartmentComboBox.DisplayMember = "DeptName"
        DeathDepartmentComboBox.ValueMember = "DeptID"
        DeathDepartmentComboBox.DataSource = _departments.ToList()
    End Sub

    Private Sub BirthDepartmentComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles BirthDepartmentComboBox.SelectedValueChanged
        If _loadingFields Then
            Exit Sub
        End If
        ' Reloads instruments for the chosen department and resets the instrument choice to the
        ' blank entry (ID 0).
        Dim departmentId = CInt(BirthDepartmentComboBox.SelectedValue)
        LoadBirthInstruments(departmentId)
        BirthInstrumentComboBox.SelectedValue = 0
    End Sub

    Private Sub DeathDepartmentComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles DeathDepartmentComboBox.SelectedValueChanged
        If _loadingFields Then
            Exit Sub
        End If
        Dim departmentId = CInt(DeathDepartmentComboBox.SelectedValue)
        LoadDeathInstruments(departmentId)
        DeathInstrumentComboBox.SelectedValue = 0
    End Sub

    Private Sub BirthPaperFormatPictureBox_MouseHover(sender As Object, e As EventArgs) Handles BirthPaperFormatPictureBox.MouseHover
        ' Empty or non-numeric text gives 0, which is previewed as 999. For a format such as
        ' "B-[inc]", ReplaceTag receives the tag and "999".
        Dim num As Integer = CInt(Val(BirthNextAvailableTextBox.Text))
        If num = 0 Then
            num = 999
        End If
        Dim i As String = ReplaceTag(BirthNumberFormatTextBox.Text, "[inc]", CStr(num))
        toolTipNumber.SetToolTip(BirthPaperFormatPictureBox, i)
    End Sub

    Private Sub BirthPaperFormatPictureBox_MouseLeave(sender As Object, e As EventArgs) Handles BirthPaperFormatPictureBox.MouseLeave
        ' Hides the preview when the pointer leaves the picture.
        toolTipNumber.Hide(Me)
    End Sub

    Private Sub BirthNextAvailableTextBox_TextChanged(sender As Object, e As EventArgs) Handles BirthNextAvailableTextBox.TextChanged
        ' Any edit of the next number marks it to be written by Save.
        BirthApplyNumberCheckBox.Checked = True
    End Sub
End Class
End Namespace
