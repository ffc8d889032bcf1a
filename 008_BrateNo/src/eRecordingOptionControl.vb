' Lets a user view and edit eRecording settings: cash drawer, default department, party-name
' casing, blank-page position, page margins, tax formulas and descriptions, name format, and a
' table that maps numeric values to departments. LoadOptions fills the combo boxes from database
' lists that are cached on first read, rebuilds the mapping list, and then copies the stored
' option strings into the controls, so it must run before any control is read. Save writes the
' control values back as strings through AppOptions.SetOption and normalizes the margins on the
' way. The mapping Add and Remove buttons do not wait for Save; they write to the database through
' ServerDataDC at once and then refresh the list.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace BrateNo
Public Class eRecordingOptionControl
	''' <summary>
	''' Cached cash drawer list, filled on the first read of CashDrawers and kept until the setter
	''' replaces it.
	''' </summary>
	Private _cashdrawers As List(Of CashDrawer)

	Private _departments As List(Of Department)

	''' <summary>
	''' Hidden from the property grid and from designer code generation, so the getter's database
	''' query is not run through those paths.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property Departments As List(Of Department)
		Get
			' On the first read, loads active departments sorted by name. Later reads return the
			' same cached list even if the database changes.
			If _departments Is Nothing Then

				Using context As New ServerDataDC()
					_departments = (From d In context.Departments
									Where d.Active
									Order By d.DeptName
									Select d).ToList()
					' Placeholder with DeptID -1 at index 0 gives an empty choice. The Add button
					' relies on it staying first, because it rejects SelectedIndex below 1.
					Dim dept = New Department With {.DeptID = -1, .DeptName = ""}
					_departments.Insert(0, dept)
				End Using
			End If
			Return _departments
		End Get
		Set
			_departments = Value
		End Set
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property CashDrawers As List(Of CashDrawer)
		Get
			If _cashdrawers Is Nothing Then
				Using context As New ServerDataDC
					' Active is nullable here, so a null value counts as inactive.
					_cashdrawers = (From cd In context.CashDrawers
									Where If(cd.Active, False)
									Order By cd.Name
									Select cd).ToList()
					' The empty entry is appended last here, whereas the department placeholder
					' goes first.
					_cashdrawers.Add(New CashDrawer() With {.Name = "", .cashDrawerID = -1})
				End Using

			End If
			Return _cashdrawers
		End Get
		Set
			_cashdrawers = Value
		End Set
	End Property


	''' <summary>
	''' The lists must be bound before LoadSavedValues selects items in them. LoadPackageDepartments
	''' runs after LoadDepartments and replaces the add combo's source with a filtered list.
	''' </summary>
	Public Sub LoadOptions()
		LoadCashDrawers()
		LoadDepartments()
		LoadPackageDepartments()
		LoadSavedValues()
	End Sub

	''' <summary>
	''' Adds a single non-critical warning when package mode is chosen but no mappings exist. In
	''' every other case the list comes back empty.
	''' </summary>
	Public Function Validation() As List(Of frmOptions.ValidationWarning)
		Dim validationWarnings As New List(Of frmOptions.ValidationWarning)

		If eRecordingDepartmentFromPackageRadioButton.Checked And eRecordingDepartmentLookupListView.Items.Count = 0 Then
			validationWarnings.Add(New frmOptions.ValidationWarning With {.IsCritical = False, .Message = "No package departments have been identified for eRecording."})
		End If
		Return validationWarnings
	End Function

	Private Sub LoadSavedValues()

		' The saved ID is compared as text with each item's ID. If nothing matches, the combo
		' keeps its default selection; for example, "-1" selects the empty entry.
		Dim selectedCashDrawerID = AppOptions.GetOption("erecording_cash_drawer")

		If Not String.IsNullOrEmpty(selectedCashDrawerID) Then
			For Each drawer As CashDrawer In cboCashDrawers.Items
				If drawer.cashDrawerID.ToString() = selectedCashDrawerID Then
					cboCashDrawers.SelectedItem = drawer
				End If
			Next
		End If

		Dim selectedDepartmentID = AppOptions.GetOption("erecording_department")
		If Not String.IsNullOrEmpty(selectedDepartmentID) Then
			For Each dept As Department In cboDepartments.Items
				If dept.DeptID.ToString() = selectedDepartmentID Then
					cboDepartments.SelectedItem = dept
				End If
			Next
		End If

		' Any value other than "yes", including a missing option, means preserve case. The next
		' line keeps the two radios exclusive.
		If AppOptions.GetOption("erecording_partyname_casing") = "yes" Then
			radErecConvertCase.Checked = True
		Else
			radErecConvertCase.Checked = False
		End If
		radErecPreserveCase.Checked = Not radErecConvertCase.Checked

		If AppOptions.GetOption("eRecording_BlankPageInFrontOrBack") = "front" Then
			AddPageOnTopRadio.Checked = True
		Else
			AddPageOnBottomRadio.Checked = False
		End If

		' Only an exact "no" clears the box; a missing or any other value checks it.
		DefaultPackageTimeCheckBox.Checked = If(AppOptions.GetOption(Utilities.Keys.eRecording.UseDefaultPackageTime) = "no", False, True)

		' Margins are stored as "left,top,right,bottom", so "0.5,1,0.5,1" fills all four boxes. A
		' shorter list leaves the later boxes unchanged.
		Dim firstMargins = Split(AppOptions.GetOption("erecording_first_page_margins"), ",")
		If firstMargins.Length > 0 Then ERecFirstPageLeftMarginTextBox.Text = firstMargins(0)
		If firstMargins.Length > 1 Then ERecFirstPageTopMarginTextBox.Text = firstMargins(1)
		If firstMargins.Length > 2 Then ERecFirstPageRightMarginTextBox.Text = firstMargins(2)
		If firstMargins.Length > 3 Then ERecFirstPageBottomMarginTextBox.Text = firstMargins(3)

		Dim otherMargins = Split(AppOptions.GetOption("erecording_other_page_margins"), ",")
		If otherMargins.Length > 0 Then ERecOtherPageLeftMarginTextBox.Text = otherMargins(0)
		If otherMargins.Length > 1 Then ERecOtherPageTopMarginTextBox.Text = otherMargins(1)
		If otherMargins.Length > 2 Then ERecOtherPageRightMarginTextBox.Text = otherMargins(2)
		If otherMargins.Length > 3 Then ERecOtherPageBottomMarginTextBox.Text = otherMargins(3)

		' Any value but "yes" selects the default department. Setting Checked raises
		' eRecordingDepartment_CheckedChanged, which enables or disables the mapping group.
		If AppOptions.GetOption("eRecording_UsePackageDepartment") = "yes" Then
			eRecordingDepartmentFromPackageRadioButton.Checked = True
		Else
			eRecordingDefaultDepartmentRadioButton.Checked = True
		End If

		GrantorGranteeNameFormatControl.CurrentFormat = AppOptions.GetOption(Utilities.Keys.Formatting.eRecordingNameFormat)

		'Tax Options
		txtDeedTaxFormula.Text = AppOptions.GetOption(Utilities.Keys.eRecording.DeedTaxFormula)
		txtDeedTaxDescription.Text = AppOptions.GetOption(Utilities.Keys.eRecording.DeedTaxPRIADescription)
		txtMortgageTaxFormula.Text = AppOptions.GetOption(Utilities.Keys.eRecording.MortgageTaxFormula)
		txtMortgageTaxDescription.Text = AppOptions.GetOption(Utilities.Keys.eRecording.MortgageTaxPRIADescription)
		PublicTrusteeTaxFormulaTextBox.Text = AppOptions.GetOption(Utilities.Keys.eRecording.PublicTrustTaxFormula)
		PublicTrusteeTaxDescriptionTextBox.Text = AppOptions.GetOption(Utilities.Keys.eRecording.PublicTrustTaxPRIADescription)

		' Blank page options
		If AppOptions.GetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack) = "front" Then
			AddPageOnTopRadio.Checked = True
		Else
			AddPageOnBottomRadio.Checked = True
		End If

	End Sub

	Public Sub Save()

		' No ValueMember is set, so SelectedValue is the bound CashDrawer itself. With no
		' selection, nothing is written and the stored value stays as it was.
		Dim selectedCashdrawer As CashDrawer = cboCashDrawers.SelectedValue
		If Not selectedCashdrawer Is Nothing Then
			AppOptions.SetOption("erecording_cash_drawer", selectedCashdrawer.cashDrawerID.ToString)
		End If

		Dim selectedDepartment As Department = cboDepartments.SelectedValue
		If Not selectedDepartment Is Nothing Then
			AppOptions.SetOption("erecording_department", selectedDepartment.DeptID.ToString)
		End If

		' If neither radio is checked, the stored casing is left as it was.
		If radErecConvertCase.Checked = True Then
			AppOptions.SetOption("erecording_partyname_casing", "yes")
		ElseIf radErecPreserveCase.Checked = True Then
			AppOptions.SetOption("erecording_partyname_casing", "no")
		End If

		' Stores "yes" whenever the default radio is not checked.
		AppOptions.SetOption("eRecording_UsePackageDepartment", If(eRecordingDefaultDepartmentRadioButton.Checked, "no", "yes"))

		AppOptions.SetOption(Utilities.Keys.Formatting.eRecordingNameFormat, GrantorGranteeNameFormatControl.CurrentFormat)

		'tax options
		AppOptions.SetOption(Utilities.Keys.eRecording.DeedTaxFormula, txtDeedTaxFormula.Text)
		AppOptions.SetOption(Utilities.Keys.eRecording.DeedTaxPRIADescription, txtDeedTaxDescription.Text)
		AppOptions.SetOption(Utilities.Keys.eRecording.MortgageTaxFormula, txtMortgageTaxFormula.Text)
		AppOptions.SetOption(Utilities.Keys.eRecording.MortgageTaxPRIADescription, txtMortgageTaxDescription.Text)

		' Blank page options
		AppOptions.SetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack, If(AddPageOnTopRadio.Checked, "front", "back"))

		'public trustee
		AppOptions.SetOption(Utilities.Keys.eRecording.PublicTrustTaxFormula, PublicTrusteeTaxFormulaTextBox.Text)
		AppOptions.SetOption(Utilities.Keys.eRecording.PublicTrustTaxPRIADescription, PublicTrusteeTaxDescriptionTextBox.Text)

		AppOptions.SetOption(Utilities.Keys.eRecording.UseDefaultPackageTime, If(DefaultPackageTimeCheckBox.Checked, "yes", "no"))

		' Each box passes through ERecMarginValueAfterRegex and the values are joined in the order
		' LoadSavedValues splits them. For example, ".5", "abc", "1.25" and "2" are stored as
		' "0.5,1,1.25,2".
		AppOptions.SetOption("erecording_first_page_margins", ERecMarginValueAfterRegex(ERecFirstPageLeftMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecFirstPageTopMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecFirstPageRightMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecFirstPageBottomMarginTextBox.Text))
		AppOptions.SetOption("erecording_other_page_margins", ERecMarginValueAfterRegex(ERecOtherPageLeftMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecOtherPageTopMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecOtherPageRightMarginTextBox.Text) & "," & ERecMarginValueAfterRegex(ERecOtherPageBottomMarginTextBox.Text))
	End Sub

	Private Sub LoadCashDrawers()
		cboCashDrawers.DataSource = CashDrawers.ToList()
		cboCashDrawers.DisplayMember = "Name"
	End Sub

	Private Sub LoadDepartments()
		cboDepartments.DataSource = Departments.ToList()
		cboDepartments.DisplayMember = "DeptName"
		eRecordingAddDepartmentComboBox.DisplayMember = "DeptName"
		eRecordingAddDepartmentComboBox.ValueMember = "DeptID"
		eRecordingAddDepartmentComboBox.DataSource = Departments.ToList()
	End Sub

	''' <summary>
	''' Any of the eight boxes triggers a check of all eight, so both group labels reflect every
	''' box, not only the sender.
	''' </summary>
	Private Sub ERecMargin_TextChanged(sender As Object, e As EventArgs) Handles ERecOtherPageRightMarginTextBox.TextChanged,
																				ERecOtherPageLeftMarginTextBox.TextChanged, ERecOtherPageBottomMarginTextBox.TextChanged,
																				ERecOtherPageTopMarginTextBox.TextChanged, ERecFirstPageLeftMarginTextBox.TextChanged, ERecFirstPageBottomMarginTextBox.TextChanged, ERecFirstPageRightMarginTextBox.TextChanged, ERecFirstPageTopMarginTextBox.TextChanged

		' Accepts digits with an optional one or two decimal places: "1" and "0.75" pass, while
		' ".5", "1.", "1.234" and an empty box fail and show a warning. Save still turns ".5" into
		' "0.5".
		Dim ERecRegEx As New Regex("^[0-9]+(\.[0-9]{1,2})?$")
		eRecFirstMarginLeftWarning.Visible = Not ERecRegEx.IsMatch(ERecFirstPageLeftMarginTextBox.Text)
		eRecFirstMarginTopWarning.Visible = Not ERecRegEx.IsMatch(ERecFirstPageTopMarginTextBox.Text)
		eRecFirstMarginRightWarning.Visible = Not ERecRegEx.IsMatch(ERecFirstPageRightMarginTextBox.Text)
		eRecFirstMarginBottomWarning.Visible = Not ERecRegEx.IsMatch(ERecFirstPageBottomMarginTextBox.Text)
		eRecOtherMarginLeftWarning.Visible = Not ERecRegEx.IsMatch(ERecOtherPageLeftMarginTextBox.Text)
		eRecOtherMarginTopWarning.Visible = Not ERecRegEx.IsMatch(ERecOtherPageTopMarginTextBox.Text)
		eRecOtherMarginRightWarning.Visible = Not ERecRegEx.IsMatch(ERecOtherPageRightMarginTextBox.Text)
		eRecOtherMarginBottomWarning.Visible = Not ERecRegEx.IsMatch(ERecOtherPageBottomMarginTextBox.Text)

		' A group label shows when any of its four boxes fails.
		ERecFirstPageMarginsWarningLabel.Visible = eRecFirstMarginLeftWarning.Visible Or eRecFirstMarginTopWarning.Visible Or eRecFirstMarginRightWarning.Visible Or eRecFirstMarginBottomWarning.Visible
		ERecOtherPageMarginsWarningLabel.Visible = eRecOtherMarginLeftWarning.Visible Or eRecOtherMarginTopWarning.Visible Or eRecOtherMarginRightWarning.Visible Or eRecOtherMarginBottomWarning.Visible

	End Sub

	''' <summary>
	''' Prefixes a leading dot with "0" and then applies the same pattern as the TextChanged
	''' handler. Anything that still fails becomes "1", so every stored margin matches the pattern:
	''' ".5" gives "0.5", and "" gives "1".
	''' </summary>
	Private Function ERecMarginValueAfterRegex(value As String) As String
		If value.StartsWith(".") Then
			value = "0" & value
		End If

		Dim ERecRegEx As New Regex("^[0-9]+(\.[0-9]{1,2})?$")
		If ERecRegEx.IsMatch(value) = False Then
			Return "1"
		Else
			Return value
		End If
	End Function

	''' <summary>
	''' The Remove button is enabled only while a row is selected.
	''' </summary>
	Private Sub eRecordingDepartmentLookupListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles eRecordingDepartmentLookupListView.SelectedIndexChanged
		ToggleERecordingRemoveButton()
	End Sub

	Private Sub ToggleERecordingRemoveButton()
		If eRecordingDepartmentLookupListView.SelectedItems.Count > 0 Then
			eRecordingDepartmentRemoveButton.Enabled = True
		Else
			eRecordingDepartmentRemoveButton.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Finds the department whose mapping value equals the first selected row's value column,
	''' clears that value, commits, and rebuilds the list. If no department matches, it returns
	''' without changing anything.
	''' </summary>
	Private Sub eRecordingDepartmentRemoveButton_Click(sender As System.Object, e As System.EventArgs) Handles eRecordingDepartmentRemoveButton.Click
		Using dc As New ServerDataDC()
		With dc
			If eRecordingDepartmentLookupListView.SelectedItems.Count > 0 Then
				Dim department = (From d In .Departments
								  Where d.PriaTranslationValue = Double.Parse(eRecordingDepartmentLookupListView.SelectedItems(0).Text)).FirstOrDefault

				If department Is Nothing Then
					Return
				End If
				department.PriaTranslationValue = Nothing
				.SubmitChanges()
				LoadPackageDepartments()
			Else
				eRecordingDepartmentRemoveButton.Enabled = False
			End If
		End With
		End Using
	End Sub

	''' <summary>
	''' Both radios share this handler, so the mapping group is enabled only in package mode.
	''' </summary>
	Private Sub eRecordingDepartment_CheckedChanged(sender As Object, e As EventArgs) Handles eRecordingDefaultDepartmentRadioButton.CheckedChanged, eRecordingDepartmentFromPackageRadioButton.CheckedChanged
		' enable or disable package department configuration options
		eRecordingDepartmentTranslationGroupBox.Enabled = eRecordingDepartmentFromPackageRadioButton.Checked
	End Sub

	Private Sub eRecordingDepartmentAddButton_Click(sender As System.Object, e As System.EventArgs) Handles eRecordingDepartmentAddButton.Click
		' SelectedIndex below 1 rejects both no selection (-1) and the placeholder at index 0.
		If eRecordingAddDepartmentValueTextBox.Text = "" Or eRecordingAddDepartmentComboBox.SelectedIndex < 1 Then
			MessageBox.Show("You must select both a value and a department.", "Missing Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else

			Using dc As New ServerDataDC()
			With dc

				' A department that already holds the entered value loses it before the chosen
				' department takes it. Both changes are committed in one SubmitChanges, so the
				' value moves instead of being shared.
				Dim existingDepartment = (From d In .Departments
										  Where d.PriaTranslationValue = Double.Parse(eRecordingAddDepartmentValueTextBox.Text)).FirstOrDefault

				If Not existingDepartment Is Nothing Then
					existingDepartment.PriaTranslationValue = Nothing

				End If

				Dim newDepartment = (From d In .Departments
								  Where d.DeptID = CInt(eRecordingAddDepartmentComboBox.SelectedValue)).FirstOrDefault

				newDepartment.PriaTranslationValue = Integer.Parse(eRecordingAddDepartmentValueTextBox.Text)
				.SubmitChanges()

				' Clears the inputs; index 0 is the empty placeholder.
				eRecordingAddDepartmentValueTextBox.Text = ""
				eRecordingAddDepartmentComboBox.SelectedIndex = 0

				LoadPackageDepartments()

			End With
			End Using

		End If


	End Sub

	''' <summary>
	''' Rebuilds the mapping list from the database: departments that have a value, sorted by that
	''' value, shown as "value, name". Mapped departments are removed from the add combo's choices,
	''' so it offers only unmapped ones plus the placeholder. The rebuild drops any selection, so
	''' Remove is disabled afterwards.
	''' </summary>
	Private Sub LoadPackageDepartments()
		Using dc As New ServerDataDC
		With dc
			Dim departments = (From d In .Departments
							   Where d.PriaTranslationValue IsNot Nothing
							   Order By d.PriaTranslationValue
							   Select d).ToList

			eRecordingDepartmentLookupListView.Items.Clear()
			' ToList gives a copy, so RemoveAll leaves the cached Departments list, which is also
			' bound to cboDepartments, unchanged.
			Dim available = Me.Departments.ToList()

			For Each d In departments
				eRecordingDepartmentLookupListView.Items.Add(New ListViewItem({CStr(d.PriaTranslationValue), d.DeptName}))

				' remove department from add popup.
				available.RemoveAll(Function(x) x.DeptID = d.DeptID)
			Next
			eRecordingAddDepartmentComboBox.DataSource = available

			eRecordingDepartmentLookupListView.SelectedIndices.Clear()
			eRecordingDepartmentRemoveButton.Enabled = False
		End With
		End Using
	End Sub

	''' <summary>
	''' Marks every keystroke except a digit or backspace (character 8) as handled, so typed input
	''' stays a whole number for the parse in the Add handler.
	''' </summary>
	Private Sub eRecordingAddDepartmentValueTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles eRecordingAddDepartmentValueTextBox.KeyPress
		' Only allow digits (0-9) in addValueTextBox.
		e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(8))
	End Sub

End Class
End Namespace
