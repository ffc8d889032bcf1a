Imports BrateNo.Common.Criteria

Namespace BrateNo
''' <summary>
''' The document window's Change Department...: the departments the user works in, the document's
''' own chosen; DepartmentID is the one picked.
''' </summary>
Public Class frmChangeDepartment
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' The list is DropDownList, so the user can only pick a listed department and cannot type one.
    ''' </summary>
    Friend WithEvents cboDepartments As New ComboBox With {.Name = "cboDepartments", .Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
    ''' <summary>
    ''' Its DialogResult closes the modal dialog with OK. AcceptButton below lets Enter do the same.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal departmentId As Integer)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({btnCancel, btnOK})
        Controls.Add(cboDepartments)
        Controls.Add(buttons)
        Text = "Change Department"
        ClientSize = New Size(280, 70)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        CancelButton = btnCancel
        cboDepartments.DisplayMember = "DisplayText"
        cboDepartments.ValueMember = "Value"
        ' Lists the departments returned for the current user's id. Each entry shows its
        ' DisplayText and carries its Value, the department id that DepartmentID reads back.
        cboDepartments.DataSource = New Services.DepartmentService(SqlConnectionString).GetDepartmentsForSelection(New DepartmentCriteria With {.UserId = CurrentUser.UserID})
        ' This must follow DataSource, since SelectedValue is matched against the Value of the
        ' bound entries.
        cboDepartments.SelectedValue = departmentId
    End Sub

    Public ReadOnly Property DepartmentID As Integer
        Get
            ' Returns the Value of the selected entry. With nothing selected, SelectedValue is
            ' Nothing and CInt gives 0.
            Return CInt(cboDepartments.SelectedValue)
        End Get
    End Property
End Class
End Namespace
