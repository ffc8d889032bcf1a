' Backs an options panel where the user picks a default department and instrument for business
' registrations. LoadOptions binds the department combo box from a cached list, fills the
' instrument combo box with instruments linked to the selected department, then restores the two
' saved option values. Save writes the current selections back. Changing the department rebuilds
' the instrument list, so the instrument choices follow the department selection.
Imports System.ComponentModel

Namespace BrateNo
Public Class BusinessRegistrationsOptionControl

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Departments As List(Of Department)
        Get
            ' The list is built once and cached in _departments; later reads, and any list
            ' assigned through the setter, skip the database.
            If _departments Is Nothing Then
                Using db As New ServerDataDC
                    _departments = (From d In db.Departments
                                   Where d.Active
                                   Select d).OrderBy(Function(d) d.DeptName).ToList

                    Dim _emptyDepartment As New Department
                    With _emptyDepartment
                        .DeptID = 0
                        .DeptName = ""
                    End With

                    ' A blank entry with DeptID 0 goes first so the combo box can show no
                    ' department; LoadInstruments matches no instruments for ID 0.
                    _departments.Insert(0, _emptyDepartment)
                End Using
            End If
            Return _departments
        End Get
        Set(value As List(Of Department))
            _departments = value
        End Set
    End Property

    Private _departments As List(Of Department)

    ''' <summary>
    ''' Order matters: instruments are filtered by the department already bound, and saved values
    ''' need both lists in place.
    ''' </summary>
    Public Sub LoadOptions()
        LoadDepartments()
        LoadInstruments()
        LoadSavedValues()
    End Sub

    Private Sub LoadDepartments()
        Me.DepartmentComboBox.DisplayMember = "DeptName"
        Me.DepartmentComboBox.ValueMember = "DeptID"
        Me.DepartmentComboBox.DataSource = Me.Departments
    End Sub
    Private Sub LoadInstruments()
        Dim _departmentID As Integer? = CType(Me.DepartmentComboBox.SelectedValue, Integer?)

        Using db As New ServerDataDC


            ' For department ID 0 (the blank entry) or -1 the condition is False, so only the
            ' blank instrument remains; for ID 7, only instruments joined to department 7 through
            ' DeptInstruments are returned.
            Dim _instruments = (From i In db.Instruments
                                       Join di In db.DeptInstruments
                                       On i.InstrumentID Equals di.InstrumentID
                                       Where If(_departmentID = 0 OrElse _departmentID = -1, False, di.DeptID = _departmentID)
                                       Order By i.Name
                                       Select i).ToList

            Dim _emptyInstrument As New Instrument
            With _emptyInstrument
                .InstrumentID = 0
                .Name = ""
            End With

            _instruments.Insert(0, _emptyInstrument)

            Me.InstrumentComboBox.DisplayMember = "Name"
            Me.InstrumentComboBox.ValueMember = "InstrumentID"
            Me.InstrumentComboBox.DataSource = _instruments
        End Using
    End Sub

    Private Sub LoadSavedValues()
        Dim _departmentID = AppOptions.GetOption("business_registration_deptid")

        ' Val turns the stored text into a number; a missing or non-numeric value gives 0, which
        ' matches the blank department.
        Dim _matchingDepartments = Me.Departments.Where(Function(d) d.DeptID = Val(_departmentID))

        If Not _matchingDepartments.Any Then
            Me.DepartmentComboBox.Text = ""
        Else
            Me.DepartmentComboBox.Text = _matchingDepartments.FirstOrDefault.DeptName
        End If

        Dim _instrumentID = AppOptions.GetOption("business_registration_instrumentid")

        ' The saved instrument is applied after the department is restored, since the instrument
        ' list depends on the department.
        If Not String.IsNullOrWhiteSpace(_instrumentID) Then
            Me.InstrumentComboBox.SelectedValue = CInt(_instrumentID)
        End If
    End Sub

    Public Sub Save()
        ' A blank selection is saved as "0", which LoadSavedValues maps back to the blank
        ' department.
        AppOptions.SetOption("business_registration_deptid", CStr(Me.DepartmentComboBox.SelectedValue), Nothing, Nothing)

        AppOptions.SetOption("business_registration_instrumentid", CStr(Me.InstrumentComboBox.SelectedValue), Nothing, Nothing)
    End Sub

    Private Sub DepartmentComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DepartmentComboBox.SelectedIndexChanged
        ' Rebinds the instrument box to the instruments of the newly selected department.
        LoadInstruments()
    End Sub
End Class
End Namespace
