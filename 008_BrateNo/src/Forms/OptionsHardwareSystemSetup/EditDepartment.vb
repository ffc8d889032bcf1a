Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Services

Namespace BrateNo.Forms.OptionsHardwareSystemSetup
''' <summary>
''' Adds or edits one department (DepartmentsList): its name, code, exports, document numbering
''' and the instruments it records. Model holds the department as saved when the dialog returns OK.
''' </summary>
Public Class EditDepartment

    ''' <summary>
    ''' Set once in the constructor; ButtonOK_Click fills this same object from the boxes and saves
    ''' it.
    ''' </summary>
    Public ReadOnly Property Model As Common.POCO.Department

    Public Sub New(ByVal isNew As Boolean, ByVal departmentId As Integer)
        InitializeComponent()

        ' One service call gives both the department and the instruments to offer.
        Dim initializationInfo = New DepartmentService(SqlConnectionString).GetEditDepartmentInitializationInfo(departmentId)
        ' A new department is used when adding, or when no saved department is found for the ID;
        ' the boxes are then filled from its defaults.
        Model = If(isNew OrElse initializationInfo.Department Is Nothing, New Common.POCO.Department, initializationInfo.Department)

        CheckedListBoxInstruments.DisplayMember = "DisplayText"
        For Each instrument As StandardComboBoxItem In initializationInfo.Instruments
            CheckedListBoxInstruments.Items.Add(instrument, Model.Instruments.Any(Function(item) item.InstrumentId = instrument.Value))
        Next

        If isNew Then
            Text = "Add Department"
        Else
            Text = "Edit Department"
            TextBoxName.Text = Model.Name
            TextBoxCode.Text = Model.Code
            CheckBoxExportToiDoc.Checked = Model.ExportToiDoc
            CheckBoxExportToDALDADEX.Checked = Model.ExportToDALDADEX
            CheckBoxUseAutoNumbering.Checked = Model.UseAutoNumbering
            CheckBoxUseAutoNumberingForDirectIndexing.Checked = Model.UseAutoNumberingForDirectIndexing
            TextBoxFormat.Text = Model.AutoDocumentNumberingFormat
            ' The box is empty when the department has no next number.
            TextBoxNextIncremental.Text = If(Model.NextIncremental.HasValue, Model.NextIncremental.Value.ToString, String.Empty)
            CheckBoxResetIncrementalAtStartOfYear.Checked = Model.ResetIncrementalAtStartOfYear
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Model.Name = TextBoxName.Text.Trim()
        Model.Code = TextBoxCode.Text.Trim()
        Model.ExportToiDoc = CheckBoxExportToiDoc.Checked
        Model.ExportToDALDADEX = CheckBoxExportToDALDADEX.Checked
        Model.UseAutoNumbering = CheckBoxUseAutoNumbering.Checked
        Model.UseAutoNumberingForDirectIndexing = CheckBoxUseAutoNumberingForDirectIndexing.Checked
        Model.AutoDocumentNumberingFormat = TextBoxFormat.Text.Trim()
        ' Text that is not numeric, or is empty, stores Nothing: "12" gives 12, "" gives Nothing.
        Model.NextIncremental = If(IsNumeric(TextBoxNextIncremental.Text), CInt(TextBoxNextIncremental.Text), CType(Nothing, Integer?))
        Model.ResetIncrementalAtStartOfYear = CheckBoxResetIncrementalAtStartOfYear.Checked
        ' The instrument list is rebuilt from the ticked items only, so unticking an instrument
        ' removes it.
        Model.Instruments = CheckedListBoxInstruments.CheckedItems.Cast(Of StandardComboBoxItem).
            Select(Function(item) New InstrumentLite With {.InstrumentId = item.Value.Value, .InstrumentName = item.DisplayText}).ToList()

        Dim service = New DepartmentService(SqlConnectionString)

        ' The save with False runs only when validation returns items and the user accepts them.
        Dim items = service.SaveDepartment(Model, True)
        ' Starting at OK makes a save that returns no validation items count as accepted.
        Dim result = DialogResult.OK
        If items.Any() Then
            ' The results form returns OK only when every item is passable and the user chose to
            ' continue.
            result = New DisplayValidationResultsForm(items).ShowDialog(Me)
            If result = DialogResult.OK Then
                service.SaveDepartment(Model, False)
            End If
        End If

        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If result = DialogResult.OK Then DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
