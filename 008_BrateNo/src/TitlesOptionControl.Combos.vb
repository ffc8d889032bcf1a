' Fills the title-option combo boxes on this user control: prior states, title and lien
' departments, cash drawers, and document types for the chosen title department. The department
' and cash drawer lists are read from the database on first use and kept in backing fields for
' later reads. LoadOptions runs the loaders in a fixed order, so the document types are read only
' after the department combo is bound, and saved values are loaded last.
Namespace BrateNo
Partial Public Class TitlesOptionControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The designer neither shows nor serializes this list, so it is only filled at run time.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
  <ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Departments() As List(Of Department)
        Get

            ' The list is queried once and reused; assigning Nothing through the setter makes the
            ' next read query again.
            If (_departments Is Nothing) Then
                Using db As New ServerDataDC
                    _departments = (From d In db.Departments _
                                    Where d.Active = True _
                                    Order By d.DeptName).ToList
                    ' The blank entry with DeptID -1 sits first, so a new binding starts on "no
                    ' department", which LoadTitlesCombos treats as having no instruments.
                    _departments.Insert(0, New Department With {.DeptID = -1, .DeptName = ""})
                End Using
            End If
            Return _departments

        End Get
        Set(ByVal value As List(Of Department))
            _departments = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property CashDrawers() As List(Of CashDrawer)
        Get
            If _cashdrawers Is Nothing Then
                Using db As New ServerDataDC
                    _cashdrawers = (From c In db.CashDrawers Where c.Active = True Order By c.Name).ToList
                    ' Unlike departments, the blank drawer is appended, so it shows last and the
                    ' first real drawer starts selected.
                    _cashdrawers.Add(New CashDrawer With {.Name = "", .cashDrawerID = -1})
                End Using
            End If
            Return _cashdrawers
        End Get
        Set(ByVal value As List(Of CashDrawer))
            _cashdrawers = value
        End Set
    End Property

    ''' <summary>
    ''' LoadDepartments must run before LoadTitlesCombos, which reads the title department's
    ''' selected value.
    ''' </summary>
    Sub LoadOptions()

        LoadStates()
        LoadDepartments()
        LoadCashDrawers()
        LoadTitlesCombos()
        LoadLiensCombos()
        LoadSavedValues()
    End Sub

    Private Sub LoadCashDrawers()
        ' ToList hands each combo its own list, so combos bound to the same data don't share a
        ' selection.
        TitlesCashDrawerCombo.DataSource = CashDrawers.ToList
        TitlesCashDrawerCombo.DisplayMember = "Name"
        TitlesCashDrawerCombo.ValueMember = "CashDrawerID"
    End Sub


    Private Sub LoadDepartments()
        TitlesTitleDepartmentCombo.DisplayMember = "DeptName"
        TitlesTitleDepartmentCombo.ValueMember = "DeptID"
        TitlesTitleDepartmentCombo.DataSource = Departments.ToList

        TitlesLienDepartmentCombo.DisplayMember = "DeptName"
        TitlesLienDepartmentCombo.ValueMember = "DeptID"
        TitlesLienDepartmentCombo.DataSource = Departments.ToList

    End Sub


    Private Sub LoadStates()
        Using dataDB As New ServerDataDC

        'states
        Dim stateAbbreviations As List(Of String) = (From s In dataDB.States Where s.StateID <= 52 Order By s.Abbreviation Select s.Abbreviation).ToList

        ' "US" is added after sorting, so it comes after every state abbreviation.
        stateAbbreviations.Add("US")

        TitlesPriorStateComboBox.DataSource = stateAbbreviations
        End Using

    End Sub


    Private Sub LoadTitlesCombos()

        ' With the blank department selected this is -1, the Where clause is False, and only the
        ' blank instrument below reaches the combo.
        Dim selectedDepartment As Integer? = TitlesTitleDepartmentCombo.SelectedValue

        Using db As New ServerDataDC

            ' Grab the instruments joined with DeptInstruments on InstrumentID for the selected department. No department (0 or -1) gives no instruments.

            Dim availableDocuments As List(Of Instrument) = (From i In db.Instruments _
                         Join di In db.DeptInstruments _
                             On i.InstrumentID Equals di.InstrumentID _
                             Where If(selectedDepartment = 0 OrElse selectedDepartment = -1, False, di.DeptID = selectedDepartment) _
                             Order By i.Name Select i).ToList

            ' InstrumentID 0 marks the empty choice at the top.
            availableDocuments.Insert(0, New Instrument With {.InstrumentID = 0, .Name = ""})

            TitleDocTypeCombo.DataSource = availableDocuments.ToList
            TitleDocTypeCombo.DisplayMember = "Name"
            TitleDocTypeCombo.ValueMember = "InstrumentID"

        End Using


    End Sub

End Class
End Namespace
