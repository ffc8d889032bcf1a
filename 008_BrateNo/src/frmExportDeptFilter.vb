Namespace BrateNo
''' <summary>
''' The export window's department filter: the departments ticked here are left out of the
''' export. FilterList holds their ids, comma separated.
''' </summary>
Public Class frmExportDeptFilter
    Inherits BratenoFormTemplate

    Public FilterList As String
    Friend WithEvents lstDepartments As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({btnCancel, btnOK})
        Controls.Add(lstDepartments)
        Controls.Add(buttons)
        Text = "Exclude Departments"
        ClientSize = New Size(300, 320)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>Lists the departments by name, those in FilterList ticked.</summary>
    Public Sub LoadFilterSet()
        Dim ids As String() = (FilterList & "").Split(","c).Select(Function(id) id.Trim()).ToArray()
        Dim dt As New DataTable
        Using da As New OleDb.OleDbDataAdapter("SELECT DeptID, DeptName FROM Departments ORDER BY DeptName", DBConStr)
            da.Fill(dt)
        End Using
        lstDepartments.Items.Clear()
        For Each row As DataRow In dt.Rows
            Dim item As New ListItem(row("DeptName") & "", row("DeptID") & "")
            lstDepartments.Items.Add(item, ids.Contains(item.Value))
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        FilterList = String.Join(",", lstDepartments.CheckedItems.Cast(Of ListItem).Select(Function(item) item.Value))
    End Sub

    ''' <summary>A name shown in the list and the id it stands for.</summary>
    Private Class ListItem
        Public ReadOnly Text As String
        Public ReadOnly Value As String
        Public Sub New(text As String, value As String)
            Me.Text = text
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Class
End Namespace
