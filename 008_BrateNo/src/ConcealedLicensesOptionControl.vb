' Lets the user choose a department and an instrument for concealed licenses, and stores both
' choices as application options. LoadOptions binds departments first, then fills instruments for
' the selected department, then applies the saved values. That order matters because the
' instrument list depends on DepartmentComboBox.SelectedValue. Each department change rebuilds the
' instrument list through the SelectedIndexChanged handler.
Namespace BrateNo
Public Class ConcealedLicensesOptionControl
#Region " Properties "

    Private _departments As List(Of Department)

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <System.ComponentModel.Browsable(False)> _
    Public Property Departments() As List(Of Department)
        Get
            ' Built once and cached, so later reads return the same list, and the blank entry is
            ' inserted only once.
            If _departments Is Nothing Then
                Using dm As New ServerDataDC()
                    ' A null Active flag counts as inactive.
                    _departments = (From d In dm.Departments Where If(d.Active, False) Order By d.DeptName).ToList

                    ' The blank entry with DeptID 0 sits at index 0, so the combo can show no
                    ' department.
                    Dim dummy = New Department()
                    dummy.DeptID = 0
                    dummy.DeptName = ""

                    _departments.Insert(0, dummy)
                End Using
            End If

            Return _departments
        End Get
        Set(value As List(Of Department))
            _departments = value
        End Set
    End Property


#End Region

#Region " Public Methods "

    Public Sub LoadOptions()
        LoadDepartments()
        LoadInstruments()
        LoadSavedValues()
    End Sub

#End Region

#Region " Private Methods "

    Private Sub LoadDepartments()

        DepartmentComboBox.DisplayMember = "DeptName"
        DepartmentComboBox.ValueMember = "DeptID"
        DepartmentComboBox.DataSource = Departments

    End Sub

    Private Sub LoadInstruments()

        Dim deptId = CType(DepartmentComboBox.SelectedValue, Integer?)
        Dim instruments As List(Of Instrument)
        Using dm As New ServerDataDC()
            instruments = (From i In dm.Instruments
                           Join di In dm.DeptInstruments On i.InstrumentID Equals di.InstrumentID
                           Where If(If(deptId = 0, False) OrElse If(deptId = -1, False), False, di.DeptID = deptId)
                           Order By i.Name
                           Select i).ToList

            Dim dummy = New Instrument()

            dummy.InstrumentID = 0
            dummy.Name = ""
            instruments.Insert(0, dummy)

            InstrumentComboBox.DisplayMember = "Name"
            InstrumentComboBox.ValueMember = "InstrumentID"
            InstrumentComboBox.DataSource = instruments

        End Using

    End Sub

    Private Sub LoadSavedValues()

        Dim deptId = AppOptions.GetOption("concealed_license_deptid")
        ' Val turns an empty or non-numeric saved value into 0, which matches the blank entry.
        Dim matchedDepartment = Departments.Where(Function(d) d.DeptID = Val(deptId))
        If matchedDepartment.Any() = False Then
            ' Setting Text changes the selection, which reloads instruments before the saved
            ' instrument is applied.
            DepartmentComboBox.Text = ""
        Else
            DepartmentComboBox.Text = matchedDepartment.FirstOrDefault().DeptName
        End If

        Dim instrumentId = AppOptions.GetOption("concealed_license_instrumentid")
        If String.IsNullOrWhiteSpace(instrumentId) = False Then
            ' A non-numeric saved value makes CType throw here.
            InstrumentComboBox.SelectedValue = CType(instrumentId, Integer)
        End If

    End Sub

    Public Sub Save()
        ' When the blank entries are selected, the saved IDs are "0".
        AppOptions.SetOption("concealed_license_deptid", CStr(DepartmentComboBox.SelectedValue), Nothing, Nothing)
        AppOptions.SetOption("concealed_license_instrumentid", CStr(InstrumentComboBox.SelectedValue), Nothing, Nothing)
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub DepartmentComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles DepartmentComboBox.SelectedIndexChanged
        LoadInstruments()
    End Sub

#End Region
End Class
End Namespace
